' Stand-in for the part of System.DirectoryServices that the Setup calls on IIS's ADSI provider.
' The metabase is one XML file, named by the IIS_METABASE environment variable: nested Key elements
' (Name, Class as IIS gives it) under the root element, each holding Property elements (Name, one
' element per value). "IIS://localhost/W3SVC/1/ROOT" names the Key W3SVC, its Key 1, and its Key ROOT.
Imports System.Runtime.InteropServices
Imports System.Xml

Namespace System.DirectoryServices

    Friend Module Metabase
        Function load() As XmlDocument
            Dim doc As New XmlDocument
            doc.Load(Environment.GetEnvironmentVariable("IIS_METABASE"))
            Return doc
        End Function

        ''' <summary>The Key element that an IIS:// path names, or Nothing.</summary>
        Function find(ByVal doc As XmlDocument, ByVal adsiPath As String) As XmlElement
            Dim keyNames() As String = adsiPath.Substring(adsiPath.IndexOf("//") + 2).Split("/"c)
            Dim element As XmlElement = doc.DocumentElement
            ' keyNames(0) is the host.
            For i As Integer = 1 To keyNames.Length - 1
                Dim child As XmlElement = Nothing
                For Each key As XmlElement In element.SelectNodes("Key")
                    If String.Equals(key.GetAttribute("Name"), keyNames(i), StringComparison.OrdinalIgnoreCase) Then child = key
                Next
                If child Is Nothing Then Return Nothing
                element = child
            Next
            Return element
        End Function
    End Module

    ''' <summary>
    ''' One metabase key. Entries reached from one another (Children, CopyTo) share one loaded copy
    ''' of the metabase; CommitChanges writes that copy back to the file. Like the real one it is a
    ''' Component, so callers can dispose of it; it holds no handle.
    ''' </summary>
    Public Class DirectoryEntry
        Inherits ComponentModel.Component
        Private _path As String
        Friend element As XmlElement

        Public Sub New(ByVal path As String)
            Me.New(path, Metabase.find(Metabase.load(), path))
            If element Is Nothing Then Throw New COMException("The metabase holds no " & path)
        End Sub

        Friend Sub New(ByVal path As String, ByVal element As XmlElement)
            _path = path
            Me.element = element
        End Sub

        Public Shared Function Exists(ByVal path As String) As Boolean
            Return Metabase.find(Metabase.load(), path) IsNot Nothing
        End Function

        Public ReadOnly Property Name() As String
            Get
                Return element.GetAttribute("Name")
            End Get
        End Property

        Public ReadOnly Property Path() As String
            Get
                Return _path
            End Get
        End Property

        Public ReadOnly Property SchemaClassName() As String
            Get
                Return element.GetAttribute("Class")
            End Get
        End Property

        Public ReadOnly Property Properties(ByVal propertyName As String) As PropertyValueCollection
            Get
                Return New PropertyValueCollection(element, propertyName)
            End Get
        End Property

        Public ReadOnly Property Children() As DirectoryEntries
            Get
                Return New DirectoryEntries(Me)
            End Get
        End Property

        ''' <summary>Copies this key with all it holds under newParent as newName.</summary>
        Public Function CopyTo(ByVal newParent As DirectoryEntry, ByVal newName As String) As DirectoryEntry
            Dim copy As XmlElement = newParent.element.OwnerDocument.ImportNode(element, True)
            copy.SetAttribute("Name", newName)
            newParent.element.AppendChild(copy)
            Return New DirectoryEntry(newParent.Path & "/" & newName, copy)
        End Function

        Public Sub CommitChanges()
            element.OwnerDocument.Save(Environment.GetEnvironmentVariable("IIS_METABASE"))
        End Sub
    End Class

    Public Class DirectoryEntries
        Implements IEnumerable

        Private _parent As DirectoryEntry

        Friend Sub New(ByVal parent As DirectoryEntry)
            _parent = parent
        End Sub

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Dim entries As New List(Of DirectoryEntry)
            For Each key As XmlElement In _parent.element.SelectNodes("Key")
                entries.Add(New DirectoryEntry(_parent.Path & "/" & key.GetAttribute("Name"), key))
            Next
            Return entries.GetEnumerator()
        End Function
    End Class

    ''' <summary>
    ''' The values of one property, its name matched without regard to case as ADSI does. Value is
    ''' Nothing, the one value, or an Object array of them all.
    ''' </summary>
    Public Class PropertyValueCollection
        Private _key As XmlElement
        Private _name As String

        Friend Sub New(ByVal key As XmlElement, ByVal name As String)
            _key = key
            _name = name
        End Sub

        Private Function valueElements() As List(Of XmlElement)
            Dim found As New List(Of XmlElement)
            For Each prop As XmlElement In _key.SelectNodes("Property")
                If String.Equals(prop.GetAttribute("Name"), _name, StringComparison.OrdinalIgnoreCase) Then found.Add(prop)
            Next
            Return found
        End Function

        Private Sub addValue(ByVal value As Object)
            Dim prop As XmlElement = _key.OwnerDocument.CreateElement("Property")
            prop.SetAttribute("Name", _name)
            prop.InnerText = value.ToString()
            ' Values stay before the child keys.
            _key.InsertBefore(prop, _key.SelectSingleNode("Key"))
        End Sub

        Public Property Value() As Object
            Get
                Dim values As List(Of XmlElement) = valueElements()
                If values.Count = 0 Then Return Nothing
                If values.Count = 1 Then Return values(0).InnerText
                Return values.ConvertAll(Function(v) CObj(v.InnerText)).ToArray()
            End Get
            Set(ByVal newValue As Object)
                For Each prop As XmlElement In valueElements()
                    _key.RemoveChild(prop)
                Next
                If TypeOf newValue Is Array Then
                    For Each item As Object In CType(newValue, Array)
                        addValue(item)
                    Next
                Else
                    addValue(newValue)
                End If
            End Set
        End Property

        Default Public Property Item(ByVal index As Integer) As Object
            Get
                Return valueElements()(index).InnerText
            End Get
            Set(ByVal newValue As Object)
                Dim values As List(Of XmlElement) = valueElements()
                If index < values.Count Then
                    values(index).InnerText = newValue.ToString()
                Else
                    addValue(newValue)
                End If
            End Set
        End Property
    End Class

End Namespace
