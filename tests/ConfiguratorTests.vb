Imports SecureRequest_Configurator

''' <summary>
''' The Configurator's jobs through mainFrm as the program joins it. Each test has its own web
''' root, and fresh Settings.xml and no ProtectionDefinitions.xml beside the runner.
''' </summary>
Public Class ConfiguratorTests
    Implements IDisposable

    ''' <summary>
    ''' Each instance makes its own folder to use as the web root. Dispose deletes it recursively,
    ''' so pages written by one test never show up in another test's scan.
    ''' </summary>
    Private root As String = tempFolder()
    Private form As mainFrm
    ''' <summary>
    ''' This is the exact line a secured page must carry. other.asp starts with it so it lists as
    ''' secured. The Save tests compare page starts against it character for character.
    ''' </summary>
    Private Shared includeLine As String = "<!-- #include virtual =""/SecureRequest.inc"" -->"

    Public Sub New()
        ' The inc subfolder holds header.inc, which default.asp pulls in with a file include. That
        ' gives the scan and the include browser a nested include to report.
        Directory.CreateDirectory(Path.Combine(root, "inc"))
        ' global.asa has an Application_OnStart sub and is present at start, so no creation prompt
        ' is expected. The tests without global.asa delete it before opening the form.
        File.WriteAllText(Path.Combine(root, "global.asa"), "<script language=""vbscript"" runat=""server"">" & vbCrLf & "sub Application_OnStart()" & vbCrLf & "end sub" & vbCrLf & "</script>" & vbCrLf)
        ' default.asp opens with an @ directive line and lacks the include line, so it lists as
        ' unsecured. The Save tests expect the include to land just after that directive line.
        File.WriteAllText(Path.Combine(root, "default.asp"), "<%@ LANGUAGE=""VBSCRIPT"" %>" & vbCrLf & "<!-- #include file=""inc/header.inc"" -->" & vbCrLf & "<html></html>")
        File.WriteAllText(Path.Combine(root, "inc", "header.inc"), "<% Response.Write ""header"" %>")
        ' Starting with the include line makes other.asp list as "True" and come up checked.
        File.WriteAllText(Path.Combine(root, "other.asp"), includeLine & vbCrLf & "<html></html>")
        ' Settings.xml and ProtectionDefinitions.xml sit beside the runner and are shared by every
        ' test. Each test therefore resets them: an empty LICENSES element, and no rules file
        ' unless writeRules writes one.
        File.WriteAllText(beside("Settings.xml"), "<SETTINGS><LICENSES /></SETTINGS>")
        File.Delete(beside("ProtectionDefinitions.xml"))
        ' STUB_LOG names the file that stubCalls reads the logged outside-program calls from.
        ' Pointing it into root gives each test an empty log that is removed with the folder.
        Environment.SetEnvironmentVariable("STUB_LOG", Path.Combine(root, "calls.log"))
    End Sub

    ''' <summary>
    ''' Every window left open, such as status dialogs or the include browser, is disposed before
    ''' the folder goes. Otherwise a leftover window could take the next test's clicks or message
    ''' boxes.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        If form IsNot Nothing Then form.Dispose()
        ' ToList copies OpenForms first, because disposing a form removes it from the collection
        ' being walked.
        For Each openForm As Form In Application.OpenForms.Cast(Of Form).ToList()
            openForm.Dispose()
        Next
        Directory.Delete(root, True)
    End Sub

    ''' <summary>
    ''' Resolves a file next to the running program, e.g. beside("Settings.xml") gives
    ''' StartupPath\Settings.xml.
    ''' </summary>
    Private Shared Function beside(ByVal fileName As String) As String
        Return Path.Combine(Application.StartupPath, fileName)
    End Function

    ''' <summary>
    ''' Opens the window, types the web root unless told not to, and shows the tab that the job is
    ''' on: controls on a hidden tab take no clicks.
    ''' </summary>
    Private Function start(Optional ByVal tabIndex As Integer = 2, Optional ByVal withRoot As Boolean = True) As mainFrm
        ' Kept in the field so Dispose can close it and the row and save helpers can reach its
        ' controls.
        form = New mainFrm()
        form.Show()
        ' Passing False leaves the web root box empty, for jobs on the licence or rules tabs that
        ' need no page list.
        If withRoot Then form.txt_webroot.Text = root
        ' The default 2 is the pages tab; the tests use 0 for licences and 1 for rules.
        form.tab_export.SelectedIndex = tabIndex
        Return form
    End Function

    ''' <summary>
    ''' Rows are matched by their text, which is the path under the web root with a leading
    ''' backslash, e.g. "\default.asp". First throws when the page is not listed, failing the test.
    ''' </summary>
    Private Function row(ByVal fileName As String) As ListViewItem
        Return form.LV_aspFiles.Items.Cast(Of ListViewItem).First(Function(item) item.Text = "\" & fileName)
    End Function

    ''' <summary>Presses Save changes and waits until the status dialog lets the user close it.</summary>
    Private Function save() As dlg_status
        form.btn_save.PerformClick()
        ' Last picks the dialog just opened by this click. An earlier save's dialog may still be
        ' open when a run saves twice.
        Dim status As dlg_status = Application.OpenForms.OfType(Of dlg_status)().Last()
        ' Callers check the status rows and the files on disk only after this returns.
        pumpUntil(Function() status.OK_Button.Enabled)
        Return status
    End Function

    ''' <summary>
    ''' Looks in the status dialog's list rather than the page list, using the same "\name" row
    ''' text.
    ''' </summary>
    Private Function statusOf(ByVal status As dlg_status, ByVal fileName As String) As ListViewItem
        Return status.LV_status.Items.Cast(Of ListViewItem).First(Function(item) item.Text = "\" & fileName)
    End Function

    Private Function pageText(ByVal fileName As String) As String
        Return File.ReadAllText(Path.Combine(root, fileName))
    End Function

    ''' <summary>
    ''' ruleItems is a run of RULEITEM elements, wrapped here in the RULES root element. It must be
    ''' written before start so the form reads it.
    ''' </summary>
    Private Shared Sub writeRules(ByVal ruleItems As String)
        File.WriteAllText(beside("ProtectionDefinitions.xml"), "<RULES>" & ruleItems & "</RULES>")
    End Sub

    <Fact>
    Public Sub Start_ShowsReadmeLicencesAndRules()
        ' A single disabled Ban Value rule is expected to show unchecked, with its value in the
        ' second column.
        writeRules("<RULEITEM type=""Ban Value"" Enabled=""False""><BAN>drop</BAN></RULEITEM>")
        start(0, False)

        ' The readme box must hold readme.txt from beside the runner, verbatim.
        Assert.Equal(File.ReadAllText(beside("readme.txt")), form.txt_readme.Text)
        ' With the empty LICENSES element written in New, the licence list shows a single
        ' placeholder row.
        Assert.StartsWith("No license found", form.LV_licenses.Items(0).Text)
        Dim rule As ListViewItem = form.LV_Rules.Items(0)
        Assert.Equal({"Ban Value", "drop"}, {rule.Text, rule.SubItems(1).Text})
        Assert.False(rule.Checked)
    End Sub

    <Fact>
    Public Sub WebRoot_ListsThePagesWithTheirStateAndRefreshes()
        start()

        ' Column 1 holds the secured state as the text of a Boolean.
        Assert.Equal("False", row("default.asp").SubItems(1).Text)
        Assert.Equal("True", row("other.asp").SubItems(1).Text)
        Assert.True(row("other.asp").Checked)

        ' new.asp is written after start, so it can only appear once the refresh button has
        ' rescanned the root.
        File.WriteAllText(Path.Combine(root, "new.asp"), "<html></html>")
        form.cmb_FindAspFiles.PerformClick()
        Assert.Equal("False", row("new.asp").SubItems(1).Text)
    End Sub

    <Fact>
    Public Sub WebRoot_WithoutGlobalAsa_CreatesOneWhenAsked()
        File.Delete(Path.Combine(root, "global.asa"))
        ' Both start-up prompts are answered Yes, and exactly two must be shown. With those
        ' answers a global.asa containing an Application_OnStart sub is written.
        Using answers As New MsgBoxAnswers("Yes", "Yes")
            start()
            Assert.Equal(2, answers.Texts.Count)
        End Using

        Assert.Contains("sub Application_OnStart()", pageText("global.asa"))
        ' The created global.asa is not listed as a page; only default.asp and other.asp are.
        Assert.Equal(2, form.LV_aspFiles.Items.Count)
    End Sub

    <Fact>
    Public Sub Licence_IsAddedAndDeleted()
        start(0)
        form.btn_addKeyEntry.PerformClick()
        ' The licence is saved and listed under "*.example.com", not the domain as typed, as the
        ' assertions below check.
        form.txt_domain.Text = "www.example.com"
        form.txt_key1.Text = "eval"
        ' Add must be enabled once a domain and a first key part are filled in.
        Assert.True(form.btn_addKey.Enabled)
        form.btn_addKey.PerformClick()

        Dim saved As New XmlDocument
        saved.Load(beside("Settings.xml"))
        Assert.Equal("eval", saved.SelectSingleNode("//KEY[@DOMAIN='*.example.com']").InnerText)
        Assert.Equal("*.example.com", form.LV_licenses.Items(0).Text)

        ' Delete acts on the selected row, so the row is selected first.
        form.LV_licenses.Items(0).Selected = True
        form.btn_DelKeyEntry.PerformClick()
        ' The file is reloaded to show the delete was written at once, not only removed from the
        ' list.
        saved.Load(beside("Settings.xml"))
        Assert.Equal(0, saved.SelectNodes("//KEY").Count)
        Assert.StartsWith("No license found", form.LV_licenses.Items(0).Text)
    End Sub

    <Fact>
    Public Sub Licence_PastedKeyIsSplitOverTheBoxes_AndAnUnknownPrefixIsOnlyWarnedOf()
        start(0)
        form.btn_addKeyEntry.PerformClick()
        form.txt_domain.Text = "localhost"
        ' A dashed key typed into the first box is spread over the three boxes: "ABCD-EFGH-IJKL"
        ' becomes ABCD, EFGH and IJKL.
        form.txt_key1.Text = "ABCD-EFGH-IJKL"
        Assert.Equal({"ABCD", "EFGH", "IJKL"}, {form.txt_key1.Text, form.txt_key2.Text, form.txt_key3.Text})

        ' No buttons are listed; the helper only collects the text of the one warning shown.
        Using answers As New MsgBoxAnswers()
            form.btn_addKey.PerformClick()
            Assert.Equal({"The Key you've enterd is not valid"}, answers.Texts)
        End Using
        Dim saved As New XmlDocument
        saved.Load(beside("Settings.xml"))
        ' Despite the warning, the key is saved with its parts joined back by dashes.
        Assert.Equal("ABCD-EFGH-IJKL", saved.SelectSingleNode("//KEY[@DOMAIN='localhost']").InnerText)
    End Sub

    <Fact>
    Public Sub Rules_AreAddedTypedDisabledAndDeleted()
        start(1)
        ' Each press adds a rule, and the fields typed afterwards fill in that newest rule. The
        ' first becomes Replace select/choose, and the second Ban Value drop, because
        ' ruleType_BanKey gives the type "Ban Value".
        form.add_rule.PerformClick()
        form.txt_find.Text = "select"
        form.txt_replace.Text = "choose"
        form.add_rule.PerformClick()
        form.ruleType_BanKey.Checked = True
        form.txt_banValue.Text = "drop"
        form.add_rule.PerformClick()
        form.ruleType_DistortWord.Checked = True
        form.txt_DistortWord.Text = "gone"
        ' Unchecking a row saves that rule with Enabled="False", as the second assertion checks.
        form.LV_Rules.Items(1).Checked = False
        ' After this only two rules remain, and the Distort rule is not among them.
        form.del_rule.PerformClick()

        Dim saved As New XmlDocument
        ' No save button is pressed, so every rule change must already be written to
        ' ProtectionDefinitions.xml.
        saved.Load(beside("ProtectionDefinitions.xml"))
        Dim rules As XmlNodeList = saved.SelectNodes("//RULEITEM")
        Assert.Equal(2, rules.Count)
        ' The attributes and child texts are joined with spaces, so one comparison covers a whole
        ' rule.
        Assert.Equal("Replace True select choose", rules(0).Attributes("type").Value & " " & rules(0).Attributes("Enabled").Value & " " & rules(0)("FIND").InnerText & " " & rules(0)("REPLACE_WITH").InnerText)
        Assert.Equal("Ban Value False drop", rules(1).Attributes("type").Value & " " & rules(1).Attributes("Enabled").Value & " " & rules(1)("BAN").InnerText)
    End Sub

    <Fact>
    Public Sub Save_SecuresTheCheckedPagesAndWritesTheSettings()
        ' There are three rules: an enabled Replace, a disabled Ban Value with text, and an
        ' enabled Ban Value with an empty value. The Replace word is expected in global.asa, and
        ' the bannedKeys line is expected commented out.
        writeRules("<RULEITEM type=""Replace"" Enabled=""True""><FIND>select</FIND><REPLACE_WITH>choose</REPLACE_WITH></RULEITEM><RULEITEM type=""Ban Value"" Enabled=""False""><BAN>drop</BAN></RULEITEM><RULEITEM type=""Ban Value"" Enabled=""True""><BAN></BAN></RULEITEM>")
        ' global.asa is rewritten as UTF-16 with its byte order mark, so the save can be checked
        ' to keep that encoding.
        File.WriteAllText(Path.Combine(root, "global.asa"), pageText("global.asa"), Text.Encoding.Unicode)
        start()
        row("default.asp").Checked = True
        ' other.asp stays checked from the scan and, already carrying the include, must report
        ' "Already secured" rather than be changed.
        Dim status As dlg_status = save()

        Assert.Contains("SECURE REQUEST INCLUDEFILE START", pageText("SecureRequest.inc"))
        Dim globalAsa As String = pageText("global.asa")
        Assert.Contains("Application(""keys_toReplace"")=Array(""select"")", globalAsa)
        Assert.Contains("' Application(""bannedKeys"")", globalAsa)
        ' The first two bytes must equal the UTF-16 little-endian preamble, FF FE.
        Assert.Equal(Text.Encoding.Unicode.GetPreamble(), File.ReadAllBytes(Path.Combine(root, "global.asa")).Take(2))
        ' The include goes right after the @ directive line and before the page's own file
        ' include.
        Assert.StartsWith("<%@ LANGUAGE=""VBSCRIPT"" %>" & vbCrLf & includeLine & vbCrLf & "<!-- #include file=", pageText("default.asp"))
        Assert.Equal("Secured", statusOf(status, "default.asp").SubItems(1).Text)
        Assert.Equal("Already secured", statusOf(status, "other.asp").SubItems(1).Text)
        ' After saving, the page list shows default.asp as secured.
        Assert.Equal("True", row("default.asp").SubItems(1).Text)
    End Sub

    <Fact>
    Public Sub Save_ReportsUncheckedAndFailingPages_AndSecuresAPageWithoutDirectiveAtItsTop()
        ' plain.asp has no @ directive, so its include must become its very first line.
        File.WriteAllText(Path.Combine(root, "plain.asp"), "<html></html>")
        File.WriteAllText(Path.Combine(root, "gone.asp"), "<html></html>")
        start()
        row("plain.asp").Checked = True
        row("gone.asp").Checked = True
        ' gone.asp is deleted after it was listed and checked, so saving it fails.
        File.Delete(Path.Combine(root, "gone.asp"))
        Dim status As dlg_status = save()

        Assert.Equal(includeLine & vbCrLf & "<html></html>", pageText("plain.asp"))
        Assert.Equal("Not selected", statusOf(status, "default.asp").SubItems(1).Text)
        ' The failing row's status text names the file, and its image index 2 marks the failure.
        Assert.Contains("gone.asp", statusOf(status, "gone.asp").SubItems(1).Text)
        Assert.Equal(2, statusOf(status, "gone.asp").ImageIndex)
    End Sub

    <Fact>
    Public Sub Save_InCodeMode_PutsTheCodeOnThePage()
        start()
        ' Choosing code mode must also select global.asa for the settings and disable the
        ' include-file option.
        form.RB_useCODE.Checked = True
        Assert.True(form.RB_ConfigGlobalasa.Checked)
        Assert.False(form.RB_ConfigIncfile.Enabled)
        row("default.asp").Checked = True
        save()

        ' The page gets the generated code (genereateIncFileText(False)) right after its directive
        ' line instead of an include line. No SecureRequest.inc is written.
        Assert.StartsWith("<%@ LANGUAGE=""VBSCRIPT"" %>" & vbCrLf & form.genereateIncFileText(False), pageText("default.asp"))
        Assert.False(File.Exists(Path.Combine(root, "SecureRequest.inc")))
        Assert.Equal("True", row("default.asp").SubItems(1).Text)
    End Sub

    <Fact>
    Public Sub Save_WithoutGlobalAsa_PutsTheSettingsIntoTheIncludeFileOnce()
        File.Delete(Path.Combine(root, "global.asa"))
        ' With Yes then No, the settings go to the include file, code mode is disabled, and
        ' global.asa stays absent.
        Using answers As New MsgBoxAnswers("Yes", "No")
            start()
        End Using
        Assert.True(form.RB_ConfigIncfile.Checked)
        Assert.False(form.RB_useCODE.Enabled)
        ' Saving twice checks that the settings block is added only once.
        save()
        save()

        Dim incFile As String = pageText("SecureRequest.inc")
        Assert.Contains("SECURE REQUEST INCLUDEFILE START", incFile)
        ' Splitting on the licence line gives one more piece than it has occurrences. One
        ' occurrence yields two pieces, so Length - 1 is 1.
        Assert.Equal(1, incFile.Split({"Application(""licenseKey"")=""EVALUATION"""}, StringSplitOptions.None).Length - 1)
        Assert.False(File.Exists(Path.Combine(root, "global.asa")))
    End Sub

    <Fact>
    Public Sub Save_TwiceInOneRun_AfterClosingTheFirstDialog_SecuresBothPages()
        File.WriteAllText(Path.Combine(root, "plain.asp"), "<html></html>")
        start()
        row("default.asp").Checked = True
        ' The first status dialog is closed before the second save, which must still secure the
        ' newly checked page.
        save().OK_Button.PerformClick()
        row("plain.asp").Checked = True
        Dim status As dlg_status = save()

        Assert.Equal("Secured", statusOf(status, "plain.asp").SubItems(1).Text)
        Assert.Equal({"True", "True"}, {row("default.asp").SubItems(1).Text, row("plain.asp").SubItems(1).Text})
    End Sub

    <Fact>
    Public Sub SelectAll_ChecksTheUnsecuredPagesButNotIncludedOnes()
        ' part.asp is reached only through page.asp's include, which is written upper-case and
        ' without spaces, so it counts as an included page.
        File.WriteAllText(Path.Combine(root, "part.asp"), "<p></p>")
        File.WriteAllText(Path.Combine(root, "page.asp"), "<!--#INCLUDE FILE=""part.asp""-->")
        start()
        form.Button1.PerformClick()

        Assert.True(row("default.asp").Checked)
        Assert.True(row("page.asp").Checked)
        ' An included page shows text starting "N/A" instead of True or False, and select-all
        ' leaves it unchecked.
        Assert.StartsWith("N/A", row("part.asp").SubItems(1).Text)
        Assert.False(row("part.asp").Checked)
    End Sub

    <Fact>
    Public Sub FileMenu_ListsIncludesAndReachesNotepadExplorerAndTheEncoding()
        start()
        row("default.asp").Selected = True
        ' Tag holds the page's full path, which the explorer call must carry after /select,.
        Dim page As String = row("default.asp").Tag

        form.ListIncludeFilesToolStripMenuItem.PerformClick()
        ' Exactly one include browser must be open. Its tree root is the page, and the child is
        ' the include's path from the root.
        Dim tree As TreeNode = Application.OpenForms.OfType(Of dlg_incFileBrowser)().Single().TV_file.Nodes(0)
        Assert.Equal("default.asp", tree.Text)
        Assert.Equal("\inc\header.inc", tree.Nodes(0).Text)

        form.OpenInNotepadToolStripMenuItem.PerformClick()
        form.BrowseFolderToolStripMenuItem.PerformClick()
        ' Notepad and Explorer are started as outside programs whose calls are logged. Two log
        ' lines mean both have been started.
        pumpUntil(Function() stubCalls().Length = 2)
        ' Mono's argument parsing drops the backslash of an unquoted path.
        Assert.Contains(stubCalls(), Function(called) called.StartsWith("notepad.exe " & root) And called.EndsWith("default.asp"))
        Assert.Contains("explorer.exe /select," & page, stubCalls())

        Using answers As New MsgBoxAnswers()
            ' The encoding check answers in a message box that starts with the page's row text.
            form.CheckEncodingToolStripMenuItem.PerformClick()
            Assert.StartsWith("\default.asp is encoded as ", answers.Texts.Single())
        End Using
    End Sub

    <Fact>
    Public Sub Scan_FollowsVirtualAndFileIncludesInAnySpacing_OnceAlongAChain()
        ' a.inc and b.inc include each other, one by a file include relative to inc and one by a
        ' virtual include from the root, in mixed case and spacing.
        File.WriteAllText(Path.Combine(root, "inc", "a.inc"), "<!--#include   FILE = ""b.inc"" -->")
        File.WriteAllText(Path.Combine(root, "inc", "b.inc"), "<!-- #INCLUDE virtual=""/inc/a.inc""-->")
        File.WriteAllText(Path.Combine(root, "loop.asp"), "<!-- #include virtual=""/inc/a.inc"" -->")
        ' SecureRequest.inc itself includes a.inc, yet under other.asp it must appear with no
        ' children.
        File.WriteAllText(Path.Combine(root, "SecureRequest.inc"), "<!-- #include file=""inc/a.inc"" -->")
        start(0, False)
        ' The form is needed here only for genereateIncFileText. A page starting with that text
        ' must get a CODE_SECURE node.
        File.WriteAllText(Path.Combine(root, "coded.asp"), form.genereateIncFileText(False) & "<html></html>")

        Dim scan As New XmlDocument
        ' The scan is run directly on the root, without going through the form.
        scan.LoadXml(SSIMapper.getSSIXMLStr(root))
        ' Paths in the scan are lower-cased full paths, e.g. the root in lower case followed by
        ' \inc\a.inc.
        Dim key As String = root.ToLower & "\"
        Dim loopPage As XmlNode = scan.SelectSingleNode("//FILE[@path='" & key & "loop.asp']")
        ' The chain loop.asp → a.inc → b.inc → a.inc must end at the second a.inc with no
        ' children, so the cycle is followed once.
        Assert.NotNull(loopPage.SelectSingleNode("INCLUDES[@path='" & key & "inc\a.inc']/INCLUDES[@path='" & key & "inc\b.inc']/INCLUDES[@path='" & key & "inc\a.inc'][not(*)]"))
        Assert.NotNull(scan.SelectSingleNode("//FILE[@path='" & key & "other.asp']/INCLUDES[@path='" & key & "securerequest.inc'][not(*)]"))
        Assert.NotNull(scan.SelectSingleNode("//FILE[@path='" & key & "coded.asp']/CODE_SECURE"))
        Assert.Null(scan.SelectSingleNode("//FILE[@path='" & key & "loop.asp']//CODE_SECURE"))
        ' Only the four .asp pages (default, other, loop and coded) are FILE nodes; include files
        ' appear only as INCLUDES.
        Assert.Equal(4, scan.SelectNodes("//FILE").Count)
    End Sub
End Class
