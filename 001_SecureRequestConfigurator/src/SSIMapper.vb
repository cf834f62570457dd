Imports System.IO
Imports System.Text.RegularExpressions
Imports System.Xml

''' <summary>
''' Maps the server side includes of a site's ASP pages. Every path in the XML is the root as given,
''' lower-cased, then "\" and the path relative to the root with "\" separators, lower-cased, which
''' is the form mainFrm and the dialogs compare with.
''' </summary>
Public Class SSIMapper
    Private Shared includePattern As New Regex("<!--\s*#include\s+(virtual|file)\s*=\s*""([^""]*)""\s*-->", RegexOptions.IgnoreCase)

    ''' <summary>
    ''' One FILE element for each .asp page under rootPath. Each FILE and INCLUDES holds an INCLUDES
    ''' element for every include it has, nested in turn, and CODE_SECURE when its own text holds
    ''' the protection code.
    ''' </summary>
    Public Shared Function getSSIXMLStr(ByVal rootPath As String) As String
        Dim xmlDoc As New XmlDocument
        Dim filesElement As XmlElement = xmlDoc.AppendChild(xmlDoc.CreateElement("FILES"))
        Dim fullRoot As String = Path.GetFullPath(rootPath)
        Dim secureCode As String = My.Forms.mainFrm.genereateIncFileText(False)

        For Each page As String In Directory.GetFiles(fullRoot, "*.asp", SearchOption.AllDirectories)
            mapFile(filesElement.AppendChild(xmlDoc.CreateElement("FILE")), page, fullRoot, rootPath, secureCode, New List(Of String))
        Next
        Return xmlDoc.OuterXml
    End Function

    ''' <summary>
    ''' chain holds the files above this one, so an include loop stops at the first repeat.
    ''' SecureRequest.inc is the protection itself and is not expanded.
    ''' </summary>
    Private Shared Sub mapFile(ByVal fileElement As XmlElement, ByVal filePath As String, ByVal fullRoot As String, ByVal rootPath As String, ByVal secureCode As String, ByVal chain As List(Of String))
        Dim key As String = rootPath.ToLower & "\" & filePath.Substring(fullRoot.Length).TrimStart("/"c, "\"c).Replace("/"c, "\"c).ToLower
        fileElement.SetAttribute("path", key)
        If chain.Contains(key) Or Path.GetFileName(filePath).ToLower = "securerequest.inc" Or Not File.Exists(filePath) Then
            Exit Sub
        End If

        Dim fileText As String = File.ReadAllText(filePath)
        If fileText.IndexOf(secureCode, StringComparison.OrdinalIgnoreCase) >= 0 Then
            fileElement.AppendChild(fileElement.OwnerDocument.CreateElement("CODE_SECURE"))
        End If

        chain.Add(key)
        For Each include As Match In includePattern.Matches(fileText)
            ' virtual paths start at the root, file paths at the including file's folder.
            Dim baseFolder As String = Path.GetDirectoryName(filePath)
            If include.Groups(1).Value.ToLower = "virtual" Then
                baseFolder = fullRoot
            End If
            Dim includePath As String = Path.GetFullPath(Path.Combine(baseFolder, include.Groups(2).Value.Replace("\"c, "/"c).TrimStart("/"c)))
            mapFile(fileElement.AppendChild(fileElement.OwnerDocument.CreateElement("INCLUDES")), includePath, fullRoot, rootPath, secureCode, chain)
        Next
        chain.Remove(key)
    End Sub
End Class
