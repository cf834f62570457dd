''' <summary>
''' Lists the websites returned by IISSetup.getWebsites as radio buttons when the dialog loads, and
''' stores the WebsiteItem of whichever button gets checked in selectedWeb; OK or Cancel closes the
''' dialog with the matching DialogResult.
''' </summary>
Public Class selectWebsite
    ''' <summary>
    ''' Stays Nothing until a radio button is checked.
    ''' </summary>
    Public selectedWeb As IISSetup.WebsiteItem

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

 
    Private Sub setSelection(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' CheckedChanged fires for both the button losing and the one gaining the check, so only
        ' the newly checked one sets the selection.
        If DirectCast(sender, System.Windows.Forms.RadioButton).Checked Then
            Me.selectedWeb = DirectCast(sender, System.Windows.Forms.RadioButton).Tag
        End If

    End Sub

    Private Sub selectWebsite_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim webSetup As New IISSetup()
        Try
            Dim items As System.Collections.Generic.List(Of IISSetup.WebsiteItem) = webSetup.getWebsites
            Dim counter As Integer = 0
            Dim w As IISSetup.WebsiteItem
            For Each w In items
                Dim r As New System.Windows.Forms.RadioButton
                r.Text = w.Name
                r.Name = w.ID
                r.Visible = True

                r.Width = Me.Width
                r.Tag = w


                ' Buttons stack 30 pixels apart, e.g. the third (counter 2) sits at Top 70.
                r.Top = 10 + (30 * counter)
                r.Left = 20

                AddHandler r.CheckedChanged, AddressOf setSelection
                Me.Controls.Add(r)
                counter = counter + 1

            Next
            Me.Update()

        Catch ex As Exception
            ' A failure while listing keeps any buttons already added.
            MsgBox(ex.ToString)
        End Try
    End Sub
End Class
