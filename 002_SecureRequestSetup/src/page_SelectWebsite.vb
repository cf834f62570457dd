''' <summary>
''' The selectWebsite dialog as a wizard page: a borderless form that is not top-level, so that
''' pnl_page can hold it. Its OK and Cancel buttons are hidden; Next and Previous move the wizard.
''' </summary>
Public Class page_SelectWebsite
    Inherits selectWebsite

    Public Sub New()
        MyBase.New()
        TopLevel = False
        FormBorderStyle = Windows.Forms.FormBorderStyle.None
        TableLayoutPanel1.Visible = False
        Visible = True
    End Sub
End Class
