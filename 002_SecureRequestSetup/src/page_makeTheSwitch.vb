''' <summary>
''' Lets the user pair two IIS websites: CHB_1 picks the original site and CHB_2 the secured one,
''' both listing the sites from IISSetup.getWebsites in the same order. reloadList fills both lists
''' on Load. The shared ItemCheck handler keeps at most one row checked per list and stores the
''' matching site by row index. makeSwitch then acts on the two stored sites. The
''' dontTriggerItemCheck flag ties these together, muting the handler whenever code rather than the
''' user changes checks.
''' </summary>
Public Class page_makeTheSwitch
    Public securedWebsite As IISSetup.WebsiteItem = Nothing
    Public orginalWebsite As IISSetup.WebsiteItem = Nothing
    Public currentWebsites As List(Of IISSetup.WebsiteItem)

    ''' <summary>
    ''' Items follow currentWebsites order, so a list index indexes that list. The flag stops the
    ''' ItemCheck handler during filling.
    ''' </summary>
    Sub reloadList()
        Dim ISS As New IISSetup

        ' Set before any Items.Add so that adding pre-checked rows does not run the ItemCheck
        ' handler and overwrite the stored sites; it is cleared after the Try block even when an
        ' error was caught.
        dontTriggerItemCheck = True

        Try
            CHB_1.Tag = "1"
            CHB_2.Tag = "2"

            currentWebsites = ISS.getWebsites
            For Each s As IISSetup.WebsiteItem In currentWebsites
                If orginalWebsite IsNot Nothing Then
                    ' Reference comparison: a row is pre-checked only when it is the very object
                    ' already stored, not merely a site with the same name.
                    If orginalWebsite Is s Then
                        CHB_1.Items.Add(s.Name, True)
                    Else
                        CHB_1.Items.Add(s.Name, False)
                    End If
                Else
                    CHB_1.Items.Add(s.Name, False)
                End If

                If securedWebsite IsNot Nothing Then
                    If securedWebsite Is s Then
                        CHB_2.Items.Add(s.Name, True)
                    Else
                        CHB_2.Items.Add(s.Name, False)
                    End If
                Else
                    CHB_2.Items.Add(s.Name, False)
                End If
            Next
            Me.Update()
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
        dontTriggerItemCheck = False
    End Sub
    Public Function makeSwitch() As Boolean
        Try
            ' Both sites must be chosen; otherwise the user decides whether to go on, and Yes
            ' returns True without touching IIS.
            If orginalWebsite IsNot Nothing And securedWebsite IsNot Nothing Then
                ' The original site is stopped before the secured site moves to port 80; an
                ' exception at either step is shown and turns into False, possibly after the stop
                ' has already happened.
                orginalWebsite.stopWebsite()
                securedWebsite.setPort("80")
                Return True
            Else
                If MsgBox("You did not ""switch"" any websites.. are you sure you want to continue?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    Return True
                Else
                    Return False
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
            Return False
        End Try
    End Function


    Dim dontTriggerItemCheck As Boolean = False
    Private Sub CHB_1_ItemCheck(sender As Object, e As ItemCheckEventArgs) Handles CHB_1.ItemCheck, CHB_2.ItemCheck

        Dim c As CheckedListBox = sender


        If dontTriggerItemCheck = True Then
            Exit Sub
        End If

        ' ItemCheck fires before the new state applies, so CheckedItems still holds the old
        ' checks; clearing them all leaves the clicked row as the only checked one, radio-button
        ' style, with the flag stopping these unchecks from re-entering.
        If c.CheckedItems.Count > 0 Then
            dontTriggerItemCheck = True

            For i As Integer = 0 To c.Items.Count - 1
                c.SetItemChecked(i, False)
            Next

            dontTriggerItemCheck = False
        End If

        ' Unchecking keeps the stored site.
        If e.NewValue = CheckState.Checked Then
            If c Is CHB_1 Then
                ' e.Index maps straight into currentWebsites because both lists were filled in its
                ' order; checking the third row in CHB_1 stores currentWebsites(2) as the
                ' original.
                orginalWebsite = currentWebsites(e.Index)
            Else
                securedWebsite = currentWebsites(e.Index)
            End If
        End If

    End Sub

    Private Sub page_makeTheSwitch_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Filling on Load sets currentWebsites before any ItemCheck can index into it.
        reloadList()
    End Sub

End Class
