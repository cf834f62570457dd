Public Class page_welcome
    ''' <summary>
    ''' Raised with "start" to begin the wizard, or with "skip" to go straight to the switch step.
    ''' </summary>
    Public Event BtnClicked(ByVal cmd As String)

    Private Sub btn_start_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_start.Click
        RaiseEvent BtnClicked("start")
    End Sub

    Private Sub btn_skip_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_skip.Click
        RaiseEvent BtnClicked("skip")
    End Sub
End Class
