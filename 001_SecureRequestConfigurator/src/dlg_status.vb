Imports System.Xml

Public Class dlg_status

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Fills the list with one row per FILE element, in document order. The row text is the path
    ''' with the first rootPath.Length characters removed, and the Tag keeps the full path. The
    ''' progress bar maximum equals the row count, so the bar also serves as the row cursor for
    ''' on_fileStatus.
    ''' </summary>
    Public Sub loadFiles(ByVal fileXml As XmlDocument, ByVal rootPath As String)
        Dim fileNodes As XmlNodeList = fileXml.SelectNodes("//FILE")
        PB_files.Minimum = 0
        PB_files.Value = 0
        PB_files.Maximum = fileNodes.Count

        For Each fileNode As XmlElement In fileNodes
            Dim lvItem As New ListViewItem(fileNode.Attributes("path").Value.Remove(0, rootPath.Length))
            lvItem.ImageIndex = 0
            lvItem.Tag = fileNode.Attributes("path").Value
            Dim filename As String = fileNode.Attributes("path").Value

            Dim status As ListViewItem.ListViewSubItem = lvItem.SubItems.Add("...")
            ' The row font is built from the status subitem's font, so later style changes start
            ' from a regular face.
            lvItem.Font = New Drawing.Font(status.Font, FontStyle.Regular)
            lvItem.SubItems.Add(status)

            LV_status.Items.Add(lvItem)
        Next
    End Sub

    Public Delegate Sub on_workCompleteDlg()
    Public Sub on_workComplete()
        ' Calls from a non-UI thread are re-sent through Invoke, and only the UI thread enables
        ' OK.
        If OK_Button.InvokeRequired Then
            Dim d As New on_workCompleteDlg(AddressOf on_workComplete)
            Me.Invoke(d)
        Else
            OK_Button.Enabled = True

        End If

    End Sub

    ''' <summary>
    ''' Rows are matched by arrival order, not by filename: PB_files.Value indexes the next row.
    ''' After two calls, Value is 2, so the third call updates the third row.
    ''' </summary>
    Public Sub on_fileStatus(ByVal filename As String, ByVal msg As String, ByVal status As mainFrm.workerClass.resultStatus)
        If LV_status.Items.Count <= PB_files.Value Then Exit Sub
        If LV_status.Items(PB_files.Value) IsNot Nothing Then
            LV_status.Items(PB_files.Value).SubItems(1).Text = msg

            ' Fail rows get image 2 in bold. noActionRequired rows are italic with no image. Any
            ' other status gets image 1.
            If status = mainFrm.workerClass.resultStatus.Fail Then
                LV_status.Items(PB_files.Value).ImageIndex = 2
                LV_status.Items(PB_files.Value).Font = New Drawing.Font(LV_status.Items(PB_files.Value).Font, FontStyle.Bold)
            ElseIf status = mainFrm.workerClass.resultStatus.noActionRequired Then
                LV_status.Items(PB_files.Value).Font = New Drawing.Font(LV_status.Items(PB_files.Value).Font, FontStyle.Italic)
                LV_status.Items(PB_files.Value).ImageIndex = -1
            Else
                LV_status.Items(PB_files.Value).ImageIndex = 1
            End If
            LV_status.Update()
            ' Advancing the bar moves the cursor to the next row.
            PB_files.Value += 1

        End If

    End Sub

    ''' <summary>
    ''' Load resets only the value, so a maximum set by loadFiles stays.
    ''' </summary>
    Private Sub dlg_status_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        PB_files.Minimum = 0
        PB_files.Value = 0
    End Sub
End Class
