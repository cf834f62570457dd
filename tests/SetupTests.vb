Imports System.Reflection
Imports Microsoft.Win32
Imports SecureRequest_Setup

''' <summary>
''' The Setup's jobs through mainForm as the program joins it, on the IIS stand-in. Each test has its
''' own metabase: two web sites and a web server without ROOT, the first on a sample site folder.
''' </summary>
Public Class SetupTests
    Implements IDisposable

    ''' <summary>
    ''' This per-test folder holds the site, the metabase and the installed module copy, and Dispose
    ''' deletes it.
    ''' </summary>
    Private folder As String = tempFolder()
    ''' <summary>
    ''' The suggested clone target is built from this folder name: folder\secured_Site One.
    ''' </summary>
    Private site As String = Path.Combine(folder, "Site One")
    Private metabase As String = Path.Combine(folder, "metabase.xml")
    ''' <summary>
    ''' The ClassesRoot key where the module's path is registered. startWithOlderModule creates it
    ''' and removes it in its Finally block.
    ''' </summary>
    Private Const moduleKey As String = "CLSID\{2DB574A8-203A-48E6-A75B-A38E60DBD09F}"
    Private installed As String = Path.Combine(folder, "SecureRequest.dll")
    ''' <summary>
    ''' An update that is accepted must leave these exact bytes in SystemRoot.
    ''' </summary>
    Private newerModule As String = GetType(System.Resources.Extensions.DeserializingResourceReader).Assembly.Location
    ''' <summary>
    ''' A separate folder made SystemRoot for the module tests, so the update copies land here.
    ''' </summary>
    Private systemRoot As String = tempFolder()

    Public Sub New()
        Directory.CreateDirectory(site)
        ' The page holds its own folder path in upper case, so the clone must replace the path
        ' whatever its case. notes.txt holds the path too but must come through unchanged.
        File.WriteAllText(Path.Combine(site, "default.asp"), "<% Const DATA = """ & site.ToUpper() & "\data"" %>")
        File.WriteAllText(Path.Combine(site, "notes.txt"), site)
        File.WriteAllText(Path.Combine(site, "global.asa"), "<script language=""vbscript"" runat=""server""></script>")
        File.WriteAllText(metabase, "<Metabase><Key Name=""W3SVC"" Class=""IIsWebService"">" &
            siteKey("1", "Default Web Site", ":80:", site) &
            siteKey("2", "Intranet", "10.0.0.1:81:</Property><Property Name=""ServerBindings"">:81:intra", Path.Combine(folder, "intranet")) &
            "<Key Name=""3"" Class=""IIsWebServer""><Property Name=""ServerComment"">No root</Property></Key></Key></Metabase>")
        ' The metabase file is found through IIS_METABASE, and calls to outside programs are
        ' logged through STUB_LOG.
        Environment.SetEnvironmentVariable("IIS_METABASE", metabase)
        Environment.SetEnvironmentVariable("STUB_LOG", Path.Combine(folder, "calls.log"))
        ' The program fills its site list once and shares it; each test starts from its own metabase.
        CType(GetType(IISSetup).GetField("_websites", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing), IList).Clear()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each openForm As Form In Application.OpenForms.Cast(Of Form).ToList()
            openForm.Dispose()
        Next
        Directory.Delete(folder, True)
    End Sub

    ''' <summary>
    ''' Builds an IIsWebServer key with its comment, its bindings and ServerState 2 (started). It
    ''' also adds a ROOT virtual directory whose Path is the site folder.
    ''' </summary>
    Private Shared Function siteKey(ByVal id As String, ByVal name As String, ByVal bindings As String, ByVal rootPath As String) As String
        Return "<Key Name=""" & id & """ Class=""IIsWebServer""><Property Name=""ServerComment"">" & name & "</Property>" &
            "<Property Name=""ServerBindings"">" & bindings & "</Property><Property Name=""ServerState"">2</Property>" &
            "<Key Name=""ROOT"" Class=""IIsWebVirtualDir""><Property Name=""Path"">" & rootPath & "</Property></Key></Key>"
    End Function

    ''' <summary>
    ''' Reloads the metabase from disk on each call, so values the program has just written show up.
    ''' It returns the text of every match in document order.
    ''' </summary>
    Private Function values(ByVal xpath As String) As String()
        Dim doc As New XmlDocument
        doc.Load(metabase)
        Return doc.SelectNodes(xpath).Cast(Of XmlNode).Select(Function(node) node.InnerText).ToArray()
    End Function

    ''' <summary>
    ''' The wizard shows one page at a time, as the first control of pnl_page.
    ''' </summary>
    Private Shared Function page(ByVal form As mainForm) As Control
        Return form.pnl_page.Controls(0)
    End Function

    ''' <summary>
    ''' Registers an older module and opens mainForm in a folder that holds a newer
    ''' SecureRequest.dll; the message boxes get the answers given, and check sees the open form.
    ''' Any two assemblies with rising file versions stand for the installed and the packaged module.
    ''' </summary>
    Private Sub startWithOlderModule(ByVal check As Action(Of mainForm, List(Of String)), ByVal ParamArray buttons() As String)
        ' The Setup's own assembly is copied into the folder and registered below as the installed
        ' module.
        File.Copy(GetType(IISSetup).Assembly.Location, installed)
        ' The packaged module sits alone in a new folder, which becomes the working folder while
        ' the form is open.
        Dim package As String = Path.Combine(tempFolder(), "SecureRequest.dll")
        File.Copy(newerModule, package)
        ' Pointing SystemRoot at the test folder keeps the update's copies inside it.
        Environment.SetEnvironmentVariable("SystemRoot", systemRoot)
        ' Closing the key writes it to Mono's registry store, where the program reads it.
        Using moduleEntry As RegistryKey = Registry.ClassesRoot.CreateSubKey(moduleKey & "\InprocServer32")
            moduleEntry.SetValue(String.Empty, installed)
        End Using
        ' The working folder is restored and the registry key removed in Finally, even when check
        ' fails.
        Dim startFolder As String = Environment.CurrentDirectory
        Environment.CurrentDirectory = Path.GetDirectoryName(package)
        Try
            ' Answers go to the message boxes in order, and check runs while the form is still
            ' open.
            Using answers As New MsgBoxAnswers(buttons), form As New mainForm
                form.Show()
                check(form, answers.Texts)
            End Using
        Finally
            Environment.CurrentDirectory = startFolder
            Registry.ClassesRoot.DeleteSubKeyTree(moduleKey)
        End Try
    End Sub

    <Fact>
    Public Sub Start_OffersTheNewerModuleAndInstallsIt()
        ' Answering Yes to the one prompt installs the update: the old file is removed, the new
        ' bytes land in SystemRoot, and regsvr32 registers them silently.
        startWithOlderModule(Sub(form, texts) Assert.StartsWith("You are currently running an older version", texts.Single()), "Yes")

        Assert.False(File.Exists(installed))
        Assert.Equal(File.ReadAllBytes(newerModule), File.ReadAllBytes(Path.Combine(systemRoot, "SecureRequest.dll")))
        ' regsvr32 runs as an outside program, so the test waits for its logged line.
        pumpUntil(Function() stubCalls().Length = 1)
        Assert.Matches("^regsvr32 .*SecureRequest.dll /s$", stubCalls().Single())
    End Sub

    <Fact>
    Public Sub Start_WhenTheUpdateFailsAfterStoppingIIS_StartsIISAgain_AndOpensTheWizard()
        ' A module already in SystemRoot makes the copy fail, first and after stopping IIS.
        File.WriteAllText(Path.Combine(systemRoot, "SecureRequest.dll"), "in use")
        ' texts(1) is the second prompt, asking to stop IIS. After the copy fails again, the
        ' welcome page opens anyway.
        startWithOlderModule(Sub(form, texts)
                                 Assert.StartsWith("In order to update the module", texts(1))
                                 Assert.IsType(Of page_welcome)(page(form))
                             End Sub, "Yes", "Yes")

        ' Only a stop and then a start may be logged, in that order.
        Assert.Equal({"iisreset /stop", "iisreset /start"}, stubCalls())
    End Sub

    <Fact>
    Public Sub Wizard_ClonesTheSiteToTheChosenFolder_ThenMakesTheSwitch()
        Dim target As String = Path.Combine(folder, "secured copy")
        Using answers As New MsgBoxAnswers(), form As New mainForm
            form.Show()
            CType(page(form), page_welcome).btn_start.PerformClick()
            Dim chooser As page_SelectWebsite = page(form)
            ' The wizard waits until both sites that have a ROOT show as radio buttons; key 3 has
            ' none.
            pumpUntil(Function() chooser.Controls.OfType(Of RadioButton).Count = 2)
            ' Pressing Next with no site chosen only warns and stays on the page.
            form.btn_next.PerformClick()
            Assert.Equal("You must select a website!", answers.Texts.Last())
            chooser.Controls.OfType(Of RadioButton).First(Function(r) r.Text = "Default Web Site").Checked = True
            form.btn_next.PerformClick()

            Dim pathPage As page_SelectSecurePath = page(form)
            ' The suggested target is the site folder's parent plus secured_ and the folder's
            ' name.
            Assert.Equal(folder & "\secured_Site One", pathPage.txt_securePath.Text)
            ' The site's own folder is refused as a target.
            pathPage.txt_securePath.Text = site
            form.btn_next.PerformClick()
            Assert.StartsWith("You must choose a target directory", answers.Texts.Last())
            pathPage.txt_securePath.Text = target
            form.btn_next.PerformClick()

            Dim settings As page_ChooseSettings = page(form)
            settings.txt_portNr.Text = "8081"
            ' Path replacement is on by default, and it is what rewrites the upper-case path in
            ' default.asp.
            Assert.True(settings.chb_replacePaths.Checked)
            form.btn_next.PerformClick()
            Dim summary As String = CType(page(form), page_verifySettings).txt_settings.Text
            Assert.Contains("To: " & target, summary)
            ' The copy is named secured_ plus the site's comment and is set to port 8081.
            Assert.Contains("secured_Default Web Site) to port 8081", summary)
            form.btn_next.PerformClick()

            ' Building runs until the verify page is shown.
            pumpUntil(Function() TypeOf page(form) Is page_verifySite)
            Assert.Equal("<% Const DATA = """ & target & "\data"" %>", File.ReadAllText(Path.Combine(target, "default.asp")))
            Assert.Equal(site, File.ReadAllText(Path.Combine(target, "notes.txt")))
            Dim copy As String = "//Key[Property='secured_Default Web Site']"
            ' The copy must have binding :8081:, be started (2), and have its ROOT pointing at the
            ' target.
            Assert.Equal({":8081:", "2", target}, {values(copy & "/Property[@Name='ServerBindings']").Single(), values(copy & "/Property[@Name='ServerState']").Single(), values(copy & "/Key/Property[@Name='Path']").Single()})
            ' The new site takes ID 4, after the existing 1 to 3.
            Assert.Equal({"4"}, values(copy & "/@Name"))
            Dim verify As page_verifySite = page(form)
            verify.btn_openUrl.PerformClick()
            verify.btn_openFolder.PerformClick()
            pumpUntil(Function() stubCalls().Length = 2)
            ' Sorting by length keeps the assertion independent of the order in which the two
            ' calls were logged.
            Assert.Equal({"explorer.exe http://localhost:8081/", "explorer.exe " & target}, stubCalls().OrderBy(Function(line) line.Length))

            form.btn_next.PerformClick()
            Assert.IsType(Of page_makeTheSwitch)(page(form))
            ' Going back from the switch page must return the same verify page object, with
            ' Previous disabled there.
            form.btn_previous.PerformClick()
            Assert.Same(verify, page(form))
            Assert.Equal({True, False}, {form.btn_next.Enabled, form.btn_previous.Enabled})
            form.btn_next.PerformClick()
            Dim switchPage As page_makeTheSwitch = page(form)
            ' The switch page preselects the original site and its copy.
            Assert.Equal({"Default Web Site", "secured_Default Web Site"}, {switchPage.CHB_1.CheckedItems(0), switchPage.CHB_2.CheckedItems(0)})
            form.btn_next.PerformClick()
            ' The switch stops the original (4) and moves the copy's binding to :80:.
            Assert.Equal({"4"}, values("//Key[@Name='1']/Property[@Name='ServerState']"))
            Assert.Equal({":80:"}, values(copy & "/Property[@Name='ServerBindings']"))
            Assert.IsType(Of page_finish)(page(form))
            Assert.Equal("Close", form.btn_next.Text)
            form.btn_next.PerformClick()
            ' Close hides the form.
            Assert.False(form.Visible)
            ' Application.Exit leaves a quit message that would end the next test's message box.
            Application.DoEvents()
            ' Only the two warnings were shown during the whole run.
            Assert.Equal(2, answers.Texts.Count)
        End Using
    End Sub

    <Fact>
    Public Sub Wizard_SkipGoesToTheSwitch_PreviousReturns_AndTheChosenSitesAreSwitched()
        Using form As New mainForm
            form.Show()
            ' Skip jumps from the welcome page straight to the switch page.
            CType(page(form), page_welcome).btn_skip.PerformClick()
            Assert.IsType(Of page_makeTheSwitch)(page(form))
            form.btn_previous.PerformClick()
            Dim welcome As page_welcome = page(form)
            ' Next is hidden on the welcome page, where the page's own buttons move on.
            Assert.False(form.btn_next.Visible)

            welcome.btn_skip.PerformClick()
            Dim switchPage As page_makeTheSwitch = page(form)
            ' After a skip, no site is preselected.
            Assert.Equal(0, switchPage.CHB_1.CheckedItems.Count)
            ' Index 0 is Default Web Site and index 1 is Intranet, in the order the sites are
            ' listed.
            switchPage.CHB_1.SelectedIndex = 0
            switchPage.CHB_1.SetItemChecked(0, True)
            switchPage.CHB_2.SelectedIndex = 1
            switchPage.CHB_2.SetItemChecked(1, True)
            form.btn_next.PerformClick()
        End Using

        ' Key 3 has no ServerState, so there are two values: site 1 is stopped and Intranet
        ' started.
        Assert.Equal({"4", "2"}, values("//Key[@Class='IIsWebServer']/Property[@Name='ServerState']"))
        ' Each of Intranet's bindings takes port 80 while keeping its address or host name.
        Assert.Equal({"10.0.0.1:80:", ":80:intra"}, values("//Key[@Name='2']/Property[@Name='ServerBindings']"))
    End Sub

    <Fact>
    Public Sub Sites_ComeFromTheMetabase_AndTheirBindingsGiveTheUrlAndTakeThePort()
        Dim sites As List(Of IISSetup.WebsiteItem) = New IISSetup().getWebsites

        ' Key 3, which has no ROOT, is not listed.
        Assert.Equal({"Default Web Site", "Intranet"}, sites.Select(Function(s) s.Name))
        Assert.Equal({"1", site}, {sites(0).ID, sites(0).localPath})
        ' The URL built from ":80:" uses localhost, the port and a trailing slash.
        Assert.Equal("http://localhost:80/", sites(0).url)
        ' Intranet's URL takes the host name intra and port 81 from its bindings, with no trailing
        ' slash.
        Assert.Equal("http://intra:81", sites(1).url)
        ' setPort rewrites only the port in every binding, writes it to the metabase at once, and
        ' the URL follows.
        sites(1).setPort("8082")
        Assert.Equal({"10.0.0.1:8082:", ":8082:intra"}, values("//Key[@Name='2']/Property[@Name='ServerBindings']"))
        Assert.Equal("http://intra:8082", sites(1).url)
    End Sub

    <Fact>
    Public Sub Build_WhenTheSiteCannotBeCloned_ShowsWhy_AndAddsNoSite()
        ' This item points at site 9, which the metabase does not contain.
        Dim missing As New IISSetup.WebsiteItem With {.ID = "9", .ADSIPath = "IIS://localhost/W3SVC/9", .Name = "Gone"}
        Using answers As New MsgBoxAnswers()
            ' createWebsite returns Nothing and shows a message box starting "Failed in
            ' CreateSite".
            Assert.Null(IISSetup.createWebsite("secured_Gone", folder, "9", missing))
            Assert.StartsWith("Failed in CreateSite", answers.Texts.Single())
        End Using

        ' Reading the sites again still gives only the two original sites.
        Assert.Equal({"Default Web Site", "Intranet"}, New IISSetup().getWebsites.Select(Function(s) s.Name))
    End Sub
End Class
