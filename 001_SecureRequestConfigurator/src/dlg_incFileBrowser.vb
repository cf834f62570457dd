Imports System.Windows.Forms

Public Class dlg_incFileBrowser
    Public webrootStr As String = "" ' webroot
    ''' <summary>
    ''' Counts the SecureRequest.inc includes and CODE_SECURE markers seen so far; zero means the
    ''' next one is the first.
    ''' </summary>
    Private _nrOfIncludes As Integer = 0

    Sub loadFileInfo(ByVal filePAth As String, ByRef fileNode As Xml.XmlElement)
        Dim fileRoot As TreeNode = TV_file.Nodes.Add(System.IO.Path.GetFileName(filePAth))
        addChildTVitems(fileRoot, fileNode)
        TV_file.ExpandAll()
    End Sub

    Private Sub addChildTVitems(ByRef parent As TreeNode, ByRef rootNode As Xml.XmlElement)
        For Each child As Xml.XmlElement In rootNode.ChildNodes
            If child.Name = "INCLUDES" Then
                ' Strips as many leading characters as webrootStr has, so every include path must
                ' be at least that long.
                Dim childItem As TreeNode = parent.Nodes.Add(child.Attributes("path").Value.Remove(0, webrootStr.Length))
                If childItem.Text.Contains("SecureRequest.inc") And _nrOfIncludes > 0 Then
                    childItem.ForeColor = Color.Red
                    _nrOfIncludes = _nrOfIncludes + 1
                ElseIf childItem.Text.Contains("SecureRequest.inc") And _nrOfIncludes = 0 Then
                    childItem.ForeColor = Color.Green
                    _nrOfIncludes = _nrOfIncludes + 1
                End If
                addChildTVitems(childItem, child)
            ElseIf child.Name = "CODE_SECURE" Then
                Dim childItem As TreeNode = parent.Nodes.Add("SECURED BY CODE")
                ' If one include was already counted (counter 1), this marker turns red and the
                ' counter becomes 2.
                If _nrOfIncludes > 0 Then
                    childItem.ForeColor = Color.Red
                Else
                    childItem.ForeColor = Color.Green
                End If
                _nrOfIncludes = _nrOfIncludes + 1

            End If

        Next
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
