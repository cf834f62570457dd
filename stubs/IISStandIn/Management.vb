' Stand-in for the part of System.Management that the Setup calls on IIS's WMI provider
' (root\microsoftiisv2): it finds an IIsWebServer by its Name ("W3SVC/1") in the metabase file of
' the DirectoryServices stand-in, and start and stop set its ServerState (2 started, 4 stopped).
Imports System.DirectoryServices
Imports System.Text.RegularExpressions

Namespace System.Management

    Public Enum ImpersonationLevel
        Impersonate = 3
    End Enum

    Public Class ConnectionOptions
        Public Property Impersonation() As ImpersonationLevel
    End Class

    Public Class ManagementScope
        Public Sub New(ByVal path As String, ByVal options As ConnectionOptions)
        End Sub

        ''' <summary>Fails as a connection would when there is no metabase to serve.</summary>
        Public Sub Connect()
            Metabase.load()
        End Sub
    End Class

    ''' <summary>Takes queries of the form "Select * From Class Where Name = 'value'".</summary>
    Public Class SelectQuery
        Friend className As String
        Friend name As String

        Public Sub New(ByVal queryString As String)
            Dim query As Match = Regex.Match(queryString, "From\s+(\w+)\s+Where\s+Name\s*=\s*'([^']*)'", RegexOptions.IgnoreCase)
            className = query.Groups(1).Value
            name = query.Groups(2).Value
        End Sub
    End Class

    Public Class ManagementObjectSearcher
        Private _query As SelectQuery

        Public Sub New(ByVal scope As ManagementScope, ByVal query As SelectQuery)
            _query = query
        End Sub

        Public Function [Get]() As List(Of ManagementObject)
            Dim found As New List(Of ManagementObject)
            Dim adsiPath As String = "IIS://localhost/" & _query.name
            If DirectoryEntry.Exists(adsiPath) AndAlso String.Equals(New DirectoryEntry(adsiPath).SchemaClassName, _query.className, StringComparison.OrdinalIgnoreCase) Then
                found.Add(New ManagementObject(adsiPath))
            End If
            Return found
        End Function
    End Class

    Public Class ManagementObject
        Private _adsiPath As String

        Friend Sub New(ByVal adsiPath As String)
            _adsiPath = adsiPath
        End Sub

        Public Function InvokeMethod(ByVal methodName As String, ByVal args() As Object) As Object
            Dim site As New DirectoryEntry(_adsiPath)
            If methodName.ToLower = "start" Then
                site.Properties("ServerState").Value = 2
            ElseIf methodName.ToLower = "stop" Then
                site.Properties("ServerState").Value = 4
            Else
                Throw New NotSupportedException(methodName)
            End If
            site.CommitChanges()
            Return Nothing
        End Function
    End Class

End Namespace
