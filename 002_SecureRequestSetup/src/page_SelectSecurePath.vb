''' <summary>
''' Picks a folder into txt_securePath through a dialog that opens at the typed path when that
''' folder exists; only an OK result overwrites the text.
''' </summary>
Public Class page_SelectSecurePath
    Private Sub btn_browse_Click(sender As Object, e As EventArgs) Handles btn_browse.Click
        If IO.Directory.Exists(txt_securePath.Text) Then
            dia_securePathFolder.SelectedPath = txt_securePath.Text
        End If

        If dia_securePathFolder.ShowDialog = Windows.Forms.DialogResult.OK Then
            txt_securePath.Text = dia_securePathFolder.SelectedPath
        End If
    End Sub
End Class
