' Walks the user through a fixed sequence of wizard pages that clone an IIS website into a secured
' copy, hosting one page at a time in pnl_page. Before the first page appears, the load handler
' checks the registered SecureRequest COM module against the SecureRequest.dll in the current
' directory and offers to replace it. The enum setupSteps orders the pages; nextPage validates and
' saves the shown page, builds the next one and moves currentStep forward, and btn_previous_Click
' moves it back. The clone itself runs on a worker thread through buildThreadClass, which gets
' this form as its owner so the wizard can be advanced from off the UI thread.
Imports Microsoft.Win32
Imports Microsoft.Win32.Registry

Public Class mainForm
    Public selectedWebsite As IISSetup.WebsiteItem = Nothing
    Private page_components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Members are in page order, because nextPage and btn_previous_Click step with += 1 and -= 1,
    ''' and the member count (9) is used as the past-the-end value reached after Finish.
    ''' </summary>
    Private Enum setupSteps
        WelcomePage
        SelectWebsite
        SelectSecuredPath
        ChooseSettings
        VerifySettings
        CopyConfigureIIS
        OpenExplorer
        MakeTheSwitch
        Finish
    End Enum
    ''' <summary>
    ''' Each page is created once, on first use, and kept, so stepping back and forward shows the
    ''' values the user already entered.
    ''' </summary>
    Private Class setupPages
        Public welcomePage As page_welcome
        Public siteChooser As page_SelectWebsite
        Public securePathChooser As page_SelectSecurePath
        Public chooseSettings As page_ChooseSettings
        Public verifySettings As page_verifySettings
        Public buildStatus As page_working
        Public verifySite As page_verifySite
        Public makeTheSwitch As page_makeTheSwitch
        Public finishPage As page_finish
    End Class
    ''' <summary>
    ''' Names the step whose page is on display; nextPage reads the page of this step and then shows
    ''' the page of the next one.
    ''' </summary>
    Private currentStep As setupSteps = setupSteps.WelcomePage
    ''' <summary>
    ''' These defaults seed the settings page and are overwritten from it when the user leaves that
    ''' page.
    ''' </summary>
    Private doFilePathReplace As Boolean = True
    Private _pages As New setupPages
    Private securedWebsite As IISSetup.WebsiteItem
    Private testPort As String = "8080"
    ''' <summary>
    ''' Set when the welcome page's skip option jumps straight to the switch page, so Previous from
    ''' there returns to the welcome page.
    ''' </summary>
    Private itsASkipper As Boolean = False
    ''' <summary>
    ''' Reads the registered server path from the module's InprocServer32 default value and compares
    ''' its file version with the packaged DLL. If the package is newer and the user agrees, the
    ''' registered file is replaced by a copy in %SystemRoot%, and IIS is stopped around a retry
    ''' when the first attempt throws.
    ''' </summary>
    Private Sub checkCurrentInstalledCom()
        ' Check if there is a secureRequest installed:
        If isSecureRequestInstalled() = True Then
            Dim installedVersion As String
            Dim comName As String = String.Empty
            installedVersion = String.Empty
            Dim secureReqDesc As RegistryKey = ClassesRoot.OpenSubKey("CLSID\\{2DB574A8-203A-48E6-A75B-A38E60DBD09F}", False)
            Using inprocServer As RegistryKey = secureReqDesc.OpenSubKey("InprocServer32")
                If Not inprocServer Is Nothing Then
                    comName = CStr(inprocServer.GetValue(String.Empty, String.Empty))
                End If
            End Using
            secureReqDesc.Close()
            ' The comparison reads as (comName = String.Empty) = False, so the version check runs
            ' only for a non-empty registered path that exists on disk.
            If comName = String.Empty = False AndAlso IO.File.Exists(comName) = True Then
                installedVersion = FileVersionInfo.GetVersionInfo(comName).FileVersion

                ' Kolla om vi redan har en secureRequest installerad
                If IO.File.Exists(Environment.CurrentDirectory & "\SecureRequest.dll") = True AndAlso installedVersion <> FileVersionInfo.GetVersionInfo(Environment.CurrentDirectory & "\SecureRequest.dll").FileVersion Then
                    Dim versionInInstalled() As String = installedVersion.Split(".")
                    Dim versionInPackage() As String = FileVersionInfo.GetVersionInfo(Environment.CurrentDirectory & "\SecureRequest.dll").FileVersion.Split(".")
                    Dim packageIsNewerThanInstalled As Boolean = False
                    For index As Integer = 0 To UBound(versionInInstalled)
                        ' Det som är installerat är senare versionen
                        If Integer.Parse(versionInInstalled(index)) > Integer.Parse(versionInPackage(index)) Then
                            MsgBox("Please note! The currently installed version of SecureRequest is more recent that the one in this package!")
                            Exit For
                        ElseIf Integer.Parse(versionInInstalled(index)) < Integer.Parse(versionInPackage(index)) Then '! Här sätter vi flaggan för att paketet innehåller en nyar version..
                            packageIsNewerThanInstalled = True
                            Exit For
                        End If
                    Next
                    If packageIsNewerThanInstalled = True Then
                        If MsgBox("You are currently running an older version of the SecureRequest module. Would you like to update it now?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                            ' The files are diffrent, and the one in this package has a higher version number.
                            Try
                                IO.File.Delete(comName)
                                ' The copy goes to %SystemRoot%, whatever folder the old
                                ' registered file was in, and regsvr32 /s registers it without
                                ' dialogs.
                                IO.File.Copy(Environment.CurrentDirectory & "\SecureRequest.dll", Environment.GetEnvironmentVariable("SystemRoot") & "\SecureRequest.dll")
                                ' Process.Start returns without waiting for regsvr32 to finish.
                                Process.Start("regsvr32", """" & Environment.GetEnvironmentVariable("SystemRoot") & "\SecureRequest.dll"" /s")
                            Catch ex As Exception
                                If MsgBox("In order to update the module, the IIS server (web server) has to stop... is it ok to stop it? (it will start as soon as the old module has been replaced)", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                                    ' IIS is stopped and waited on, up to 60 seconds, before the
                                    ' locked file is deleted. It is started again after
                                    ' registering, or after a step that fails.
                                    Process.Start("iisreset", "/stop").WaitForExit("60000")
                                    Try
                                        IO.File.Delete(comName)
                                        IO.File.Copy(Environment.CurrentDirectory & "\SecureRequest.dll", Environment.GetEnvironmentVariable("SystemRoot") & "\SecureRequest.dll")
                                        Process.Start("regsvr32", """" & Environment.GetEnvironmentVariable("SystemRoot") & "\SecureRequest.dll"" /s")
                                    Finally
                                        Process.Start("iisreset", "/start").WaitForExit("60000")
                                    End Try
                                End If
                            End Try
                        End If
                    End If
                End If
            End If

        End If
    End Sub
    ''' <summary>
    ''' Advancing from the build step shows the verify page. That page reads securedWebsite, so it
    ''' must already be set through setSecuredSite.
    ''' </summary>
    Private Sub mainForm_buildComplete(ByVal securedWebsite As IISSetup.WebsiteItem)
        nextPage()
    End Sub
    ''' <summary>
    ''' The welcome page raises "start" or "skip"; any other command is ignored.
    ''' </summary>
    Public Sub onWelcomePageBtnClick(ByVal cmd As String)
        If cmd = "start" Then
            itsASkipper = False
            nextPage()
        ElseIf cmd = "skip" Then
            itsASkipper = True
            ' Setting the step to OpenExplorer makes nextPage run its OpenExplorer branch, which
            ' shows the switch page and skips cloning.
            currentStep = setupSteps.OpenExplorer
            nextPage()
        End If
    End Sub
    Private Sub mainForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' The installed module is checked and offered an update before any wizard page
            ' appears. A failing check or update is shown, and the wizard still opens.
            Try
                checkCurrentInstalledCom()
            Catch ex As Exception
                MsgBox(ex.ToString)
            End Try
            ' The welcome page drives navigation through its own BtnClicked event, so the shared
            ' Next and Previous buttons stay hidden while it is shown.
            _pages.welcomePage = New page_welcome
            AddHandler _pages.welcomePage.BtnClicked, AddressOf onWelcomePageBtnClick
            btn_next.Visible = False
            btn_previous.Visible = False
            pnl_page.Controls.Add(_pages.welcomePage)
            btn_previous.Enabled = False
            pnl_page.Controls(0).Dock = DockStyle.Fill
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Builds the text for the verify page from selectedWebsite and the saved settings. For a site
    ''' named shop, the clone is named secured_shop. The path-replacement line appears only when
    ''' doFilePathReplace is True.
    ''' </summary>
    Private Function genereateSummaryText() As String
        Dim returnText As New Text.StringBuilder
        returnText.AppendLine("The following will happend when you press the next-button: ")
        returnText.AppendLine()
        returnText.AppendLine()
        returnText.AppendLine("» Cloning of the website: " & selectedWebsite.Name)
        returnText.AppendLine("  To the new website: secured_" & selectedWebsite.Name)
        returnText.AppendLine()
        returnText.AppendLine()
        returnText.AppendLine("» Copying of all files in: " & selectedWebsite.localPath)
        returnText.AppendLine("  To: " & selectedWebsite.securedPath)
        returnText.AppendLine()
        returnText.AppendLine()
        If doFilePathReplace = True Then
            returnText.AppendLine("» Find and replace all pyscal paths to the new one (within .ASP and .INC files only)")
            returnText.AppendLine()
            returnText.AppendLine()
        End If
        returnText.AppendLine("» Change of all the ports in the new website (secured_" & selectedWebsite.Name & ") to port " & testPort)
        returnText.AppendLine()
        returnText.AppendLine()
        returnText.AppendLine("» Start the new website: secured_" & selectedWebsite.Name)
        returnText.AppendLine()
        Return returnText.ToString()
    End Function
    Private Sub Next_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_next.Click
        nextPage()
    End Sub
    Public Sub setSecuredSite(ByVal securedWebsite As IISSetup.WebsiteItem)
        Me.securedWebsite = securedWebsite
    End Sub
    Public Delegate Sub nextPageDelegate()
    ''' <summary>
    ''' Each branch checks or saves the page of currentStep, then adds the next page. A failed check
    ''' re-adds the same page and exits before currentStep changes, so the user stays put.
    ''' </summary>
    Public Sub nextPage()
        Try
            If pnl_page.InvokeRequired Then
                ' It's on a different thread, so use Invoke.
                Dim d As New nextPageDelegate(AddressOf nextPage)
                Invoke(d, New Object() {})
                Exit Sub
            End If

            ' Remove all controlls from panel.
            pnl_page.Controls.Clear()
            ' Leaving the welcome page needs no checks; the site chooser is shown.
            If currentStep = setupSteps.WelcomePage Then
                If _pages.siteChooser Is Nothing Then
                    _pages.siteChooser = New page_SelectWebsite
                End If
                pnl_page.Controls.Add(_pages.siteChooser)
            ElseIf currentStep = setupSteps.SelectWebsite Then
                ' selectedWebsite is taken from the chooser only after this check, and the
                ' secure-path page is pre-filled with that site's securedPath.
                If _pages.siteChooser.selectedWeb Is Nothing Then
                    MsgBox("You must select a website!")
                    pnl_page.Controls.Add(_pages.siteChooser)
                    Exit Sub
                End If
                selectedWebsite = _pages.siteChooser.selectedWeb
                If _pages.securePathChooser Is Nothing Then
                    _pages.securePathChooser = New page_SelectSecurePath
                End If
                _pages.securePathChooser.txt_securePath.Text = selectedWebsite.securedPath
                pnl_page.Controls.Add(_pages.securePathChooser)
            ElseIf currentStep = setupSteps.SelectSecuredPath Then
                ' Säkerställ att det secure ordnern inte är densamma som ursprungsmappen.
                If IO.Path.GetFullPath(_pages.securePathChooser.txt_securePath.Text).ToLower = IO.Path.GetFullPath(selectedWebsite.localPath).ToLower Then
                    MsgBox("You must choose a target directory that is not the same directory as the original!")
                    pnl_page.Controls.Add(_pages.securePathChooser)
                    Exit Sub
                End If
                ' Reached only when the two folders differ after GetFullPath and lower-casing.
                ' GetFullPath resolves relative text against the current directory before the
                ' compare.
                selectedWebsite.securedPath = _pages.securePathChooser.txt_securePath.Text
                If _pages.chooseSettings Is Nothing Then
                    _pages.chooseSettings = New page_ChooseSettings
                End If
                _pages.chooseSettings.txt_portNr.Text = testPort
                _pages.chooseSettings.chb_replacePaths.Checked = doFilePathReplace
                _pages.chooseSettings.chb_replacePaths.Text = "Update filepaths within ASP and INC files."
                pnl_page.Controls.Add(_pages.chooseSettings)
            ElseIf currentStep = setupSteps.ChooseSettings Then
                'Spara informationen många skriver in
                testPort = _pages.chooseSettings.txt_portNr.Text
                ' testPort is kept as the raw text from the box; nothing here checks that it is a
                ' number.
                doFilePathReplace = _pages.chooseSettings.chb_replacePaths.Checked
                ' Verifera med useman att allt ser bra ut!
                If _pages.verifySettings Is Nothing Then
                    _pages.verifySettings = New page_verifySettings
                End If
                _pages.verifySettings.txt_settings.Text = genereateSummaryText()
                pnl_page.Controls.Add(_pages.verifySettings)
            ElseIf currentStep = setupSteps.VerifySettings Then
                ' Starta en tråd som kopierar mappen
                ' Gör och spara ett siteitem av nya sidan
                If _pages.buildStatus Is Nothing Then
                    _pages.buildStatus = New page_working
                End If
                pnl_page.Controls.Add(_pages.buildStatus)
                ' The build gets copies of the chosen settings and this form as owner, then runs
                ' on its own thread. The build page stays up, and Next and Previous are turned
                ' off, until the wizard is advanced again.
                Dim buildStep As New buildThreadClass
                buildStep.selectedWebsite = selectedWebsite
                buildStep.doFilePathReplace = doFilePathReplace
                buildStep.testPort = testPort
                buildStep.ownerForm = Me
                Dim configureIISThread As New Threading.Thread(AddressOf buildStep.configureIIS)
                configureIISThread.Start()

            ElseIf currentStep = setupSteps.CopyConfigureIIS Then
                ' Testkör sidan
                If _pages.verifySite Is Nothing Then
                    _pages.verifySite = New page_verifySite
                End If
                ' securedWebsite comes from setSecuredSite, so this branch needs the build to have
                ' called it first.
                pnl_page.Controls.Add(_pages.verifySite)
                ' Verify website
                _pages.verifySite.localPath = securedWebsite.localPath
                _pages.verifySite.url = securedWebsite.url
                _pages.verifySite.updateBtnText()
            ElseIf currentStep = setupSteps.OpenExplorer Then
                ' Öppna explorer för att byta webbrot till nya mappen.
                If _pages.makeTheSwitch Is Nothing Then
                    _pages.makeTheSwitch = New page_makeTheSwitch
                End If
                ' Both sites are passed so the page can switch the root from the original to the
                ' secured copy. On the skip path, securedWebsite is whatever setSecuredSite last
                ' stored.
                _pages.makeTheSwitch.securedWebsite = securedWebsite
                _pages.makeTheSwitch.orginalWebsite = selectedWebsite
                pnl_page.Controls.Add(_pages.makeTheSwitch)
            ElseIf currentStep = setupSteps.MakeTheSwitch Then
                ' makeSwitch decides between showing the finish page and showing the switch page
                ' again.
                If _pages.makeTheSwitch.makeSwitch = True Then
                    _pages.finishPage = New page_finish
                    pnl_page.Controls.Add(_pages.finishPage)
                    btn_previous.Visible = False
                    btn_next.Text = "Close"
                    ' The step becomes Finish here, and the common button logic below is bypassed;
                    ' Next is relabelled Close and its next press reaches the Finish branch.
                    currentStep += 1
                    If pnl_page.Controls.Count > 0 Then
                        pnl_page.Controls(0).Dock = DockStyle.Fill
                    End If
                    Exit Sub
                Else
                    If pnl_page.Controls.Count > 0 Then
                        pnl_page.Controls(0).Dock = DockStyle.Fill
                    End If
                    pnl_page.Controls.Add(_pages.makeTheSwitch)
                    Exit Sub
                End If
            ElseIf currentStep = setupSteps.Finish Then
                ' Stäng av appen.
                Application.Exit()
            End If
            If pnl_page.Controls.Count > 0 Then
                pnl_page.Controls(0).Dock = DockStyle.Fill
            End If
            ' After the step moves forward, Next is disabled past the end and while the build runs
            ' (CopyConfigureIIS). Example: from VerifySettings the step becomes CopyConfigureIIS,
            ' so both buttons turn off until the build moves the wizard on.
            currentStep += 1
            If currentStep = System.Enum.GetValues(GetType(setupSteps)).Length Or currentStep = setupSteps.CopyConfigureIIS Or currentStep = setupSteps.WelcomePage Then
                btn_next.Enabled = False
            Else
                btn_next.Enabled = True
                btn_next.Visible = True
            End If
            ' Previous is disabled on the build page and on the verify page shown after it (step
            ' OpenExplorer), so the user cannot step back into a finished build.
            If currentStep = setupSteps.WelcomePage Or currentStep = setupSteps.CopyConfigureIIS Or currentStep = setupSteps.OpenExplorer Then
                btn_previous.Enabled = False
            Else
                btn_previous.Enabled = True
                btn_previous.Visible = True
            End If
        Catch ex As Exception
            MsgBox("error: " & ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Any exception while opening or closing the module's CLSID key gives False, so callers treat
    ''' the module as not installed.
    ''' </summary>
    Public Shared Function isSecureRequestInstalled() As Boolean
        ' Check if there is a secureRequest installed:
        Try
            Dim secureReqDesc As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey("CLSID\\{2DB574A8-203A-48E6-A75B-A38E60DBD09F}", False)
            If secureReqDesc Is Nothing = True Then
                secureReqDesc.Close()
                Return False
            End If
            secureReqDesc.Close()
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Moves currentStep back one and re-adds the stored page for that step. No page state is
    ''' checked or saved on the way back.
    ''' </summary>
    Private Sub btn_previous_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_previous.Click
        ' Remove all controlls from panel.
        pnl_page.Controls.Clear()
        currentStep -= 1
        If currentStep = setupSteps.WelcomePage Then
            pnl_page.Controls.Add(_pages.welcomePage)
        ElseIf currentStep = setupSteps.SelectWebsite Then
            pnl_page.Controls.Add(_pages.siteChooser)
        ElseIf currentStep = setupSteps.SelectSecuredPath Then
            pnl_page.Controls.Add(_pages.securePathChooser)
        ElseIf currentStep = setupSteps.ChooseSettings Then
            pnl_page.Controls.Add(_pages.chooseSettings)
        ElseIf currentStep = setupSteps.OpenExplorer Then
            ' On the skip path, no verify page exists, so the step jumps straight back to
            ' WelcomePage.
            If itsASkipper Then
                currentStep = setupSteps.WelcomePage
                pnl_page.Controls.Add(_pages.welcomePage)
            Else
                pnl_page.Controls.Add(_pages.verifySite)
            End If
        ElseIf currentStep = setupSteps.MakeTheSwitch Then
            btn_next.Text = "Next"
            btn_previous.Visible = True
        End If
        If currentStep = setupSteps.WelcomePage Then
            btn_next.Visible = False
            btn_previous.Visible = False
            btn_previous.Enabled = False
        Else
            btn_next.Visible = True
            btn_previous.Visible = True
            ' As in nextPage, the verify page reached after the build has no way back.
            btn_previous.Enabled = currentStep <> setupSteps.OpenExplorer
        End If
        ' Next is turned off only past the end or on the build page; every other step allows going
        ' forward again.
        If currentStep = System.Enum.GetValues(GetType(setupSteps)).Length Or currentStep = setupSteps.CopyConfigureIIS Then
            btn_next.Enabled = False
        Else
            btn_next.Enabled = True
        End If


    End Sub

End Class
