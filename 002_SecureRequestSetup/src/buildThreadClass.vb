Imports System.IO

''' <summary>
''' Builds the secured copy of selectedWebsite on its own thread (configureIIS), then hands the new
''' site to ownerForm and moves the wizard on.
''' </summary>
Public Class buildThreadClass
    Public selectedWebsite As IISSetup.WebsiteItem
    Public doFilePathReplace As Boolean
    Public testPort As String
    Public ownerForm As mainForm

    Public Sub configureIIS()
        Try
            Dim securedPath As String = selectedWebsite.copyWebsite()

            ' The old folder path is replaced without regard to case, in .asp and .inc files only.
            If doFilePathReplace Then
                For Each filePath As String In Directory.GetFiles(securedPath, "*.*", SearchOption.AllDirectories)
                    If filePath.ToLower.EndsWith(".asp") Or filePath.ToLower.EndsWith(".inc") Then
                        Dim sReader As New StreamReader(filePath, Text.Encoding.Default, True)
                        Dim fileText As String = sReader.ReadToEnd
                        Dim fileEncoding As Text.Encoding = sReader.CurrentEncoding
                        sReader.Close()
                        File.WriteAllText(filePath, Replace(fileText, selectedWebsite.localPath, securedPath, Compare:=CompareMethod.Text), fileEncoding)
                    End If
                Next
            End If

            Dim securedWebsite As IISSetup.WebsiteItem = IISSetup.createWebsite("secured_" & selectedWebsite.Name, securedPath, selectedWebsite.ID, selectedWebsite)
            ' createWebsite has shown why the site could not be created.
            If securedWebsite Is Nothing Then Exit Sub
            securedWebsite.setPort(testPort)
            securedWebsite.start()
            ownerForm.setSecuredSite(securedWebsite)
            ownerForm.nextPage()
        Catch ex As Exception
            MsgBox("Could not build the secured website: " & ex.ToString)
        End Try
    End Sub
End Class
