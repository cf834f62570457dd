Public Class page_verifySite
    Public localPath As String
    Public url As String

    ''' <summary>
    ''' Puts url and localPath on the two buttons; they are set after the page is created.
    ''' </summary>
    Public Sub updateBtnText()
        btn_openUrl.Text = "Open " & url & " in the browser"
        btn_openFolder.Text = "Open the folder " & localPath
    End Sub

    Private Sub btn_openUrl_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_openUrl.Click
        ' explorer.exe hands a URL to the default browser.
        Process.Start("explorer.exe", url)
    End Sub

    Private Sub btn_openFolder_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_openFolder.Click
        Process.Start("explorer.exe", localPath)
    End Sub
End Class
