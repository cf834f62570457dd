' Turns the protection rules and license keys held in XML into VBScript, and writes it into a
' site's global.asa and SecureRequest.inc. It also scans the site's ASP files through an include
' map to show which pages are protected, and handles the license-key entry boxes. settingsXml
' (licenses), _currDefinition (rules) and _currFileXml (the scan result) are shared by these
' methods, and saveXml writes the first two to disk after every edit. _currRootPath is set by
' rootPathChanged before the scan runs, and the include-file writer, the scan and the save dialog
' all read it afterwards. Option Compare Text makes = and <> on strings case-insensitive, so
' txt_key1.Text = "eval" also accepts "EVAL".
Option Compare Text
Imports System.Xml
Imports System.Windows.Forms
Imports System.IO

Partial Public Class mainFrm
    Inherits System.Windows.Forms.Form

#Region "Create Content"

    ''' <summary>
    ''' Builds the VBScript block that injectCodeIntoGlobalAsa places in Application_OnStart: a
    ''' start marker, six Application(...) assignments and an end marker. The block has no trailing
    ''' line break, so when it replaces an old block the line break that followed the old end marker
    ''' ends it.
    ''' </summary>
    Private Function genereateAspCode() As String
        Dim ASPCode As String = String.Empty
        ASPCode &= "'<!--SECURE REQUEST SETTINGS START -->" & vbCrLf
        ASPCode &= "' THIS CODE SHOULD BE PLACED IN THE ""Application_OnStart"" MEATHOD IN GLOBAL.ASA" & vbCrLf
        ASPCode &= "' (AUTOMATED CHANGES BELLOW, PLEASE DON'T CHANGE ANYTHING BELOW UNLESS YOU KNOW WHAT YOU ARE DOING!)" & vbCrLf

        Dim line_licenseKey, line_keys_toReplace, line_keys_ReplaceWith, line_bannedKeys, line_bannedPatterns, line_keysToDistort As String

        '// LICENSE KEY
        line_licenseKey = "Application(""licenseKey"")="""
        ' License keys come from settingsXml, not from the rule definitions. Two keys, K1 and K2,
        ' give licenseKey="K1,K2" once the last comma is cut. With no KEY element the value is
        ' EVALUATION.
        Dim keyNodes As XmlNodeList = settingsXml.SelectNodes("//KEY")
        If keyNodes.Count = 0 Then
            line_licenseKey &= "EVALUATION"""
        Else
            For Each KeyEl As XmlElement In keyNodes
                line_licenseKey &= KeyEl.InnerText & ","
            Next
            ' Drops the trailing comma that the loop left after the last key, then closes the
            ' string literal.
            line_licenseKey = line_licenseKey.Remove(line_licenseKey.Length - 1) & """"
        End If
        '// OVERIDE KEYS
        line_keys_toReplace = "Application(""keys_toReplace"")=Array("""
        line_keys_ReplaceWith = "Application(""keys_ReplaceWith"")=Array("""
        ' Only rules whose Enabled attribute is exactly 'True', and whose values are not empty, are
        ' exported.
        Dim ReplaceOverides As XmlNodeList = _currDefinition.SelectNodes("//RULEITEM[@type='Replace' and @Enabled='True' and FIND!='' and REPLACE_WITH!='']")
        If ReplaceOverides.Count = 0 Then
            ' With no such rules the line is emitted as a VBScript comment, so the truncation
            ' below cannot produce live code.
            line_keys_toReplace = "' " & line_keys_toReplace
            line_keys_ReplaceWith = "' " & line_keys_ReplaceWith
        End If

        ' Every pair adds "find"," to one line and "replace"," to the other, so both arrays keep
        ' the same order and the same length.
        For Each el As XmlElement In ReplaceOverides
            If el.SelectSingleNode("./FIND").InnerText <> String.Empty And el.SelectSingleNode("./REPLACE_WITH").InnerText <> String.Empty Then
                line_keys_toReplace &= el.SelectSingleNode("./FIND").InnerText & """,""" : line_keys_ReplaceWith &= el.SelectSingleNode("./REPLACE_WITH").InnerText & ""","""
            End If
        Next
        ' Cutting two characters removes the trailing ," that follows the last closing quote. For
        ' FIND values a and b the text Array("a","b"," becomes Array("a","b") once ) is added.
        ' With no rules only Array( remains before the cut, which leaves the commented-out text
        ' Array).
        line_keys_toReplace = line_keys_toReplace.Remove(line_keys_toReplace.Length - 2) & ")"
        line_keys_ReplaceWith = line_keys_ReplaceWith.Remove(line_keys_ReplaceWith.Length - 2) & ")"

        '// BAN VALUE
        line_bannedKeys = "Application(""bannedKeys"")=Array("""
        ' Ban values follow the same pattern as the replace rules: each value is wrapped in quotes
        ' with a trailing comma, and the line is commented out when no enabled, non-empty rule
        ' exists.
        Dim BanValues As XmlNodeList = _currDefinition.SelectNodes("//RULEITEM[@type='Ban Value' and @Enabled='True' and BAN!='']")
        If BanValues.Count = 0 Then
            line_bannedKeys = "' " & line_bannedKeys
        Else
            For Each el As XmlElement In BanValues
                If el.SelectSingleNode("./BAN").InnerText <> String.Empty Then
                    line_bannedKeys &= el.SelectSingleNode("./BAN").InnerText & ""","""
                End If
            Next
        End If
        ' Runs in both branches. When the line is commented out, the cut turns Array(" into Array
        ' and the result is Array).
        line_bannedKeys = line_bannedKeys.Remove(line_bannedKeys.Length - 2) & ")"


        '// BAN PATTERN
        line_bannedPatterns = "Application(""bannedPatterns"")=Array("""
        ' Patterns are copied into the VBScript string literal unchanged, between the quotes.
        Dim BanPatterns As XmlNodeList = _currDefinition.SelectNodes("//RULEITEM[@type='Ban Pattern' and @Enabled='True' and PATTERN!='']")
        If BanPatterns.Count = 0 Then
            line_bannedPatterns = "' " & line_bannedPatterns
        Else
            For Each el As XmlElement In BanPatterns
                If el.SelectSingleNode("./PATTERN").InnerText <> String.Empty Then
                    line_bannedPatterns &= el.SelectSingleNode("./PATTERN").InnerText & ""","""
                End If
            Next
        End If
        line_bannedPatterns = line_bannedPatterns.Remove(line_bannedPatterns.Length - 2) & ")"

        '// DISTORT KEYS
        line_keysToDistort = "Application(""keysToDistort"")=Array("""
        ' The Distort Word rules fill keysToDistort in the same way.
        Dim DistortRules As XmlNodeList = _currDefinition.SelectNodes("//RULEITEM[@type='Distort Word' and @Enabled='True' and DISTORT!='']")
        If DistortRules.Count = 0 Then
            line_keysToDistort = "' " & line_keysToDistort
        Else
            For Each el As XmlElement In DistortRules
                If el.SelectSingleNode("./DISTORT").InnerText <> String.Empty Then
                    line_keysToDistort &= el.SelectSingleNode("./DISTORT").InnerText & ""","""
                End If
            Next
        End If
        line_keysToDistort = line_keysToDistort.Remove(line_keysToDistort.Length - 2) & ")"


        '// BUILD ASP CODE:
        ASPCode &= line_licenseKey & vbCrLf
        ASPCode &= line_keys_toReplace & vbCrLf
        ASPCode &= line_keys_ReplaceWith & vbCrLf
        ASPCode &= line_bannedKeys & vbCrLf
        ASPCode &= line_bannedPatterns & vbCrLf
        ASPCode &= line_keysToDistort & vbCrLf
        ASPCode &= "'<!--SECURE REQUEST SETTINGS END -->"

        Return ASPCode
    End Function
#End Region
#Region "Save Files"
    ''' <summary>
    ''' Rebuilds the RULES node from genereateRuleXml before saving, then writes both documents next
    ''' to the executable. An existing file is overwritten.
    ''' </summary>
    Private Sub saveXml()
        _currDefinition.SelectSingleNode("//RULES").InnerXml = genereateRuleXml()

        _currDefinition.Save(Application.StartupPath & "\ProtectionDefinitions.xml")
        settingsXml.Save(Application.StartupPath & "\Settings.xml")
    End Sub
    ''' <summary>
    ''' Removes the selected rule from the list, then saves at once so the rule files on disk are
    ''' rewritten.
    ''' </summary>
    Private Sub del_rule_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles del_rule.Click
        LV_Rules.Items.Remove(selectedRule)
        Me.saveXml()
    End Sub

    ''' <summary>
    ''' With WithHeader True, returns the marked include text and also writes it to
    ''' SecureRequest.inc under the site root. If the file exists, only the marked block is
    ''' replaced. With WithHeader False it only returns the unmarked text and touches no file.
    ''' </summary>
    Public Function genereateIncFileText(Optional ByVal WithHeader As Boolean = True) As String
        Dim IncFile As String = String.Empty

        IncFile &= "<%" & vbCrLf
        If WithHeader = True Then
            IncFile &= "'<!-- SECURE REQUEST INCLUDEFILE START -->" & vbCrLf
        End If
        IncFile &= "'This code will replace the built-in ""Request"" Object with the SecureRequest Object" & vbCrLf
        IncFile &= "dim Request" & vbCrLf
        IncFile &= "set Request = server.createObject(""RENNEVIK.SecureRequest"")" & vbCrLf

        If WithHeader = True Then
            ' No line break follows the end marker, so the "%>" added next lands on the same line.
            ' That gives the exact text the search for the end marker below expects.
            IncFile &= "'<!-- SECURE REQUEST INCLUDEFILE END -->"
            'Autoinject into file if exists:
            IncFile &= "%>" & vbCrLf
            Dim headerPath = _currRootPath & "\SecureRequest.inc"
            If File.Exists(headerPath) Then
                Dim existingHeaderStr = String.Empty
                Dim sReader As StreamReader, s_startPoint As Integer, s_endPoint As Integer
                sReader = File.OpenText(headerPath)
                existingHeaderStr = sReader.ReadToEnd
                sReader.Close() : sReader = Nothing

                ' The start search needs "<%", a line break and the marker in sequence, which is
                ' how this method itself begins the block. A hand-edited block that is laid out
                ' differently is not found.
                s_startPoint = existingHeaderStr.IndexOf("<%" & vbCrLf & "'<!-- SECURE REQUEST INCLUDEFILE START -->", StringComparison.OrdinalIgnoreCase)
                s_endPoint = existingHeaderStr.IndexOf("<!-- SECURE REQUEST INCLUDEFILE END -->%>", StringComparison.OrdinalIgnoreCase)

                If s_startPoint >= 0 And s_endPoint >= 0 Then
                    ' Moves the end point to the line break after the end marker, or to the end of
                    ' the file if there is none. The old block, including its "%>", is then
                    ' dropped, and everything after it is kept.
                    s_endPoint = existingHeaderStr.IndexOf(vbCrLf, s_endPoint)
                    If s_endPoint = -1 Then s_endPoint = existingHeaderStr.Length
                    existingHeaderStr = existingHeaderStr.Substring(0, s_startPoint) & IncFile & existingHeaderStr.Substring(s_endPoint)

                    Dim SW As StreamWriter
                    SW = New StreamWriter(headerPath)
                    ' Writes with StreamWriter's default UTF-8 encoding and adds a line break
                    ' after the spliced text.
                    SW.Write(existingHeaderStr & vbCrLf)
                    SW.Close() : SW = Nothing
                Else
                    ' When either marker is missing the file is left unchanged, but the generated
                    ' text is still returned.
                    MsgBox("Found error in existing headerfile!")
                End If

            Else
                Dim SW As StreamWriter
                ' File.CreateText creates the include file as UTF-8 without a byte order mark.
                SW = File.CreateText(headerPath)
                SW.Write(IncFile)
                SW.Close()
            End If
        Else
            IncFile &= "%>" & vbCrLf
        End If
        Return IncFile
    End Function

    ''' <summary>
    ''' Puts the settings block into global.asa in one of three ways. If both markers exist, it
    ''' replaces the old marked block. If not, it inserts the block after the Sub
    ''' Application_OnStart line. If that line is also missing, it wraps the block in a new
    ''' Application_OnStart sub right after the &lt;SCRIPT line.
    ''' </summary>
    Private Sub injectCodeIntoGlobalAsa(ByVal filePath As String)
        Dim SettingsCode As String = Me.genereateAspCode
        Dim existingAsa As String = String.Empty
        Dim s_startPoint As Integer, s_endPoint As Integer
        Dim orgFileEncoding As System.Text.Encoding

        Dim sReader As StreamReader
        ' Passing True lets a byte order mark override Encoding.Default; without one the file is
        ' read in the system ANSI code page.
        sReader = New StreamReader(filePath, System.Text.Encoding.Default, True)
        existingAsa = sReader.ReadToEnd
        ' The encoding found while reading (a byte order mark's, else the system's ANSI code page)
        ' is reused for writing, so global.asa keeps its original encoding.
        orgFileEncoding = sReader.CurrentEncoding
        sReader.Close() : sReader = Nothing

        s_startPoint = existingAsa.IndexOf("'<!--SECURE REQUEST SETTINGS START -->", StringComparison.OrdinalIgnoreCase)
        s_endPoint = existingAsa.IndexOf("'<!--SECURE REQUEST SETTINGS END -->", StringComparison.OrdinalIgnoreCase)

        If s_startPoint >= 0 And s_endPoint >= 0 Then
            ' Cuts from the line break after the end marker, so the new block, which has no
            ' trailing line break, takes the old block's place line for line.
            s_endPoint = existingAsa.IndexOf(vbCrLf, s_endPoint)
            existingAsa = existingAsa.Substring(0, s_startPoint) & SettingsCode & existingAsa.Substring(s_endPoint)
        Else
            s_startPoint = existingAsa.IndexOf("Sub Application_OnStart", StringComparison.OrdinalIgnoreCase)
            ' A match at index 0 counts as not found and falls through to the <SCRIPT branch.
            If s_startPoint > 0 Then
                'Inject into OnStart:
                s_startPoint = existingAsa.IndexOf(vbCrLf, s_startPoint)
                ' Adding 2 steps past the CR and LF that end the Sub line, so the block starts on
                ' a new line inside the sub, with a blank line before and after it.
                existingAsa = existingAsa.Substring(0, s_startPoint + 2) & vbCrLf & SettingsCode & vbCrLf & existingAsa.Substring(s_startPoint + 2)
            Else
                'inject into <SCRIPT:
                s_startPoint = existingAsa.IndexOf("<SCRIPT", StringComparison.OrdinalIgnoreCase)
                If s_startPoint >= 0 Then s_startPoint = existingAsa.IndexOf(vbCrLf, s_startPoint)
                ' With no <SCRIPT tag, or no line break after it, the content stays as it was, but
                ' the file below is still rewritten.
                If s_startPoint > 0 Then
                    existingAsa = existingAsa.Substring(0, s_startPoint + 2) & vbCrLf & "Sub Application_OnStart" & vbCrLf & SettingsCode & vbCrLf & "End Sub" & vbCrLf & existingAsa.Substring(s_startPoint + 2)
                End If
            End If
        End If

        Dim SW As StreamWriter
        SW = New StreamWriter(filePath, False, orgFileEncoding)
        SW.Write(existingAsa)
        SW.Close() : SW = Nothing
    End Sub
    ''' <summary>
    ''' filePath is the site folder, and "\global.asa" is added here. The result is a server-side
    ''' VBScript block with four empty application and session event subs, which the injection code
    ''' can then find.
    ''' </summary>
    Private Sub createNewGlobalAsa(ByVal filePath As String)
        Dim basicGlobalAsa As String = String.Empty
        basicGlobalAsa &= "<script language=""vbscript"" runat=""server"">" & vbCrLf & vbCrLf
        basicGlobalAsa &= "sub Application_OnStart()" & vbCrLf & vbCrLf
        basicGlobalAsa &= "end sub" & vbCrLf & vbCrLf
        basicGlobalAsa &= "sub Application_OnEnd()" & vbCrLf & vbCrLf
        basicGlobalAsa &= "end sub" & vbCrLf & vbCrLf
        basicGlobalAsa &= "sub Session_OnStart()" & vbCrLf & vbCrLf
        basicGlobalAsa &= "end sub" & vbCrLf & vbCrLf
        basicGlobalAsa &= "sub Session_OnEnd()" & vbCrLf & vbCrLf
        basicGlobalAsa &= "end sub" & vbCrLf & vbCrLf
        basicGlobalAsa &= "</script>"

        Dim SW As StreamWriter
        ' File.CreateText overwrites any existing file and writes UTF-8 without a byte order mark.
        SW = File.CreateText(filePath & "\global.asa")
        SW.Write(basicGlobalAsa)
        SW.Close()
        SW.Dispose()
    End Sub

#End Region
#Region "File Scan"


    Private Delegate Sub findAspFilesAndHeadersDlg(ByVal rootPath As String)
    ''' <summary>
    ''' Rebuilds the ASP file list from the include map and sets each row's status text, check state
    ''' and styling. When called from another thread it re-runs itself on the UI thread through
    ''' Invoke and waits for it to finish.
    ''' </summary>
    Private Sub findAspFilesAndHeaders(ByVal rootPath As String)
        If LV_aspFiles.InvokeRequired Then
            Dim d As New findAspFilesAndHeadersDlg(AddressOf findAspFilesAndHeaders)
            Me.Invoke(d, New Object() {rootPath})
        Else

            LV_aspFiles.Items.Clear()
            ' The map is built for _currRootPath, while the display paths below are cut by the
            ' rootPath argument. The callers in this file pass the same value for both.
            Dim fileXml As String = SSIMapper.getSSIXMLStr(_currRootPath)
            Dim fileNodes As XmlNodeList
            ' Replaces the shared scan result, which the save dialog and the include-file browser
            ' read later.
            _currFileXml = New XmlDocument
            _currFileXml.LoadXml(fileXml)

            fileNodes = _currFileXml.SelectNodes("//FILE")
            For Each fileElement As XmlElement In fileNodes

                Dim fileItem As ListViewItem
                ' The shown text is the path relative to the root, for example c:\site\a\b.asp
                ' under c:\site shows as \a\b.asp. The full path is kept in Tag for the
                ' context-menu actions.
                fileItem = New ListViewItem(fileElement.Attributes("path").Value.Remove(0, rootPath.Length))
                fileItem.Tag = fileElement.Attributes("path").Value

                Dim FilePath As String = fileElement.Attributes("path").Value
                Dim statusItem As ListViewItem.ListViewSubItem

                ' A file counts as an include file when any INCLUDES node anywhere references its
                ' path. Paths are quoted with " in XPath: a path can hold an apostrophe, never a ".
                If _currFileXml.SelectNodes("//INCLUDES[@path=""" & FilePath & """]").Count > 0 Then
                    '//File is an includefile:
                    If findOwnProtection(fileElement, _currRootPath).Count >= 1 Then
                        ' An include file that carries its own protection stays checked but is
                        ' shown in red as a warning.
                        statusItem = fileItem.SubItems.Add("True! (WARNING: Secured includefiles might cause errors!)")
                        fileItem.Checked = True
                        fileItem.ForeColor = Drawing.Color.Red
                    Else
                        statusItem = fileItem.SubItems.Add("N/A (This file is an include file)")
                        fileItem.Font = New Drawing.Font(statusItem.Font, FontStyle.Italic)
                    End If
                Else
                    ' The .// axis also counts an include of SecureRequest.inc or CODE_SECURE
                    ' nested under included files, not only on the page itself. The root path is
                    ' lower-cased because XPath string equality is case-sensitive, so the map's
                    ' paths must be lower-case to match.
                    Dim headerNodes As XmlNodeList = fileElement.SelectNodes(".//INCLUDES[@path=""" & _currRootPath.ToLower & "\securerequest.inc""]" & " | .//CODE_SECURE")
                    If headerNodes.Count = 1 Then
                        '//File is the source
                        If findOwnProtection(fileElement, _currRootPath).Count = 1 Then
                            fileItem.SubItems.Add("True")
                            fileItem.Checked = True
                        Else
                            fileItem.SubItems.Add("True (by other includefile - might cause errors)")
                            fileItem.ForeColor = Drawing.Color.Red
                            fileItem.Font = New Drawing.Font(fileItem.Font, FontStyle.Italic)
                            fileItem.Checked = False
                        End If
                    ElseIf headerNodes.Count > 1 Then
                        fileItem.SubItems.Add("ERROR! Multiple instances!")
                        fileItem.ForeColor = Drawing.Color.Red
                        ' A page with several protections stays checked only if at least one of
                        ' them is its own.
                        If findOwnProtection(fileElement, _currRootPath).Count > 0 Then
                            fileItem.Checked = True
                        Else
                            fileItem.Checked = False
                        End If
                    Else 'count < 1 (file is unsecured)
                        ' An unsecured row's status text is False, which Button1_Click searches
                        ' for.
                        statusItem = fileItem.SubItems.Add("False")
                        fileItem.Font = New Drawing.Font(statusItem.Font, FontStyle.Bold)
                        fileItem.Checked = False
                    End If
                End If
                Me.LV_aspFiles.Items.Add(fileItem)
            Next
        End If
    End Sub
    ''' <summary>
    ''' The protection that sits on the scanned file itself: its include of the root's
    ''' SecureRequest.inc, or the code on the page.
    ''' </summary>
    Private Function findOwnProtection(ByVal fileNode As XmlElement, ByVal rootPath As String) As XmlNodeList
        ' Uses the ./ child axis, so unlike the scan's .// query it ignores protection reached
        ' through includes. The path comparison has the same lower-case requirement as the scan
        ' query.
        Return fileNode.SelectNodes("./INCLUDES[@path=""" & rootPath.ToLower & "\securerequest.inc""] | ./CODE_SECURE")
    End Function
    ''' <summary>
    ''' The spacing and quoting must match the text in a page exactly, because checkIfFileHasHeader
    ''' searches for this literal.
    ''' </summary>
    Private Const secureIncludeLine As String = "<!-- #include virtual =""/SecureRequest.inc"" -->"
    Private Function checkIfFileHasHeader(ByVal filePath As String) As Boolean
        Dim existingFile As String = String.Empty
        Dim sReader As StreamReader
        sReader = File.OpenText(filePath)
        existingFile = sReader.ReadToEnd
        sReader.Close() : sReader = Nothing

        ' InStr returns a 1-based position and 0 when the text is absent. CompareMethod.Text makes
        ' the search case-insensitive.
        If InStr(existingFile, secureIncludeLine, CompareMethod.Text) > 0 Then
            Return True
        End If
        Return False
    End Function
#End Region

    Private Sub cmb_injectIntoGlobalAsa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If dia_openGlobalAsa.ShowDialog = DialogResult.OK Then
            injectCodeIntoGlobalAsa(dia_openGlobalAsa.FileName)
        End If
    End Sub
    ''' <summary>
    ''' The parameters are untyped, so their calls are late-bound. currFile is ByRef, so the caller
    ''' gets the content with the tag inserted at startIndex.
    ''' </summary>
    Private Sub insertTag(ByRef currFile, ByVal tag, ByVal startIndex, ByVal filePath)
        currFile = currFile.Substring(0, startIndex) & tag & currFile.Substring(startIndex)

        ' Always writes in the system ANSI code page, whatever encoding the file had before.
        Dim orgFileEncoding As System.Text.Encoding = System.Text.Encoding.Default
        If (File.GetAttributes(filePath) And FileAttributes.ReadOnly) = FileAttributes.ReadOnly Then
            ' The message does not return, so the write below is still attempted on a read-only
            ' file.
            MsgBox(filePath & " is readonly!")
        End If

        Dim SW As StreamWriter
        SW = New StreamWriter(filePath, False, orgFileEncoding)
        SW.Write(currFile)
        SW.Close() : SW = Nothing

    End Sub
    Private Sub cmb_FindAspFiles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb_FindAspFiles.Click
        findAspFilesAndHeaders(_currRootPath)
    End Sub
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Sets the text box from the folder dialog, then runs the root-path handling.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        If selectRootFolder.ShowDialog = DialogResult.OK Then
            txt_webroot.Text = selectRootFolder.SelectedPath
            rootPathChanged()
        End If
    End Sub

    Private Sub txt_webroot_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_webroot.TextChanged
        rootPathChanged()
    End Sub
    ''' <summary>
    ''' Runs on every change of the root text box, so each keystroke that forms an existing folder
    ''' starts the global.asa check and a new scan.
    ''' </summary>
    Private Sub rootPathChanged()
        If Directory.Exists(txt_webroot.Text) Then
            RB_useCODE.Enabled = True

            If Not File.Exists(txt_webroot.Text & "\global.asa") Then
                If MsgBox("The file ""global.asa"" was not found in the specified directory." & vbCrLf & _
                "Are you sure this is the ROOT folder for the website?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    If MsgBox("Do you want a new ""global.asa"" file to be created?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                        ' Creates the skeleton global.asa and then continues with the scan.
                        createNewGlobalAsa(txt_webroot.Text)
                    Else
                        ' Without a global.asa the code option is switched off and disabled.
                        ' Protection falls back to SSI, with settings in the include file.
                        RB_useCODE.Checked = False : RB_useSSI.Checked = True
                        RB_useCODE.Enabled = False : RB_ConfigIncfile.Checked = True : RB_ConfigGlobalasa.Checked = False
                        _useGlobalAsa = False
                    End If
                Else
                    ' Declining leaves the root path, the list and the tabs as they were.
                    Exit Sub
                End If
            End If

            tbl_readme.Visible = False
            tab_export.Visible = True


            ' Must be set before the scan, which builds its map from _currRootPath.
            _currRootPath = txt_webroot.Text 'c:\inetpub\wwwroot\
            LV_aspFiles.Items.Clear()
            tab_export.Enabled = True
            findAspFilesAndHeaders(_currRootPath)
        Else
            tbl_readme.Visible = True
            tab_export.Visible = False
            tab_export.Enabled = False
        End If
    End Sub

    Private Sub LV_aspFiles_ItemChecked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ItemCheckedEventArgs) Handles LV_aspFiles.ItemChecked
        ' The Focused check limits the warning to checks the user makes in the list. Checks set in
        ' code while focus is elsewhere, as in the scan or Button1_Click, pass without a prompt.
        If LV_aspFiles.Focused And e.Item.Checked Then
            If e.Item.SubItems(1).Text.StartsWith("N/A") Then
                If MsgBox("Please note:" & vbCrLf & _
                "This file is included within another file. Since SecureRequest needs " & vbCrLf & _
                "to be at the top of each page - we truly recomend you to only secure " & vbCrLf & _
                "seperate files in order to meet this requirement. If you REALLY know " & vbCrLf & _
                "what you are doing you have the option to still secure the include file." & vbCrLf & vbCrLf & _
                "Are you sure you want to secure this included file?", MsgBoxStyle.YesNo, "This might not be a good idea...") <> _
                MsgBoxResult.Yes Then
                    ' Unchecking raises this event again, but Checked is then False, so the prompt
                    ' does not repeat.
                    e.Item.Checked = False
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Both radio buttons share this handler. Code mode forces the settings into global.asa and
    ''' disables the include-file option, and SSI mode only enables the option again.
    ''' </summary>
    Private Sub RB_useSSI_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RB_useCODE.CheckedChanged, RB_useSSI.CheckedChanged
        _dontUseSSI = RB_useCODE.Checked

        If _dontUseSSI Then
            RB_ConfigGlobalasa.Checked = True
            RB_ConfigIncfile.Checked = False
            RB_ConfigIncfile.Enabled = False
        Else
            RB_ConfigIncfile.Enabled = True
        End If
    End Sub
#Region "key_entry"


    Private Sub txt_key1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_key3.GotFocus, txt_key2.GotFocus, txt_key1.GotFocus
        CType(sender, TextBox).SelectAll()
    End Sub

    ''' <summary>
    ''' Backspace at the start of the second or third box moves the caret to the end of the box
    ''' before it. The first box is not wired to this handler, so prevText is always set.
    ''' </summary>
    Private Sub txt_key2_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txt_key3.KeyDown, txt_key2.KeyDown
        Dim sentTxt As TextBox = CType(sender, TextBox), prevText As TextBox = Nothing
        If sentTxt.SelectionStart = 0 And e.KeyCode = Windows.Forms.Keys.Back Then
            If sentTxt Is Me.txt_key2 Then
                prevText = txt_key1
            ElseIf sentTxt Is Me.txt_key3 Then
                prevText = txt_key2
            End If
            prevText.Focus()
            prevText.SelectionStart = prevText.TextLength
        End If
    End Sub

    Private Sub txt_key1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_key3.TextChanged, txt_key2.TextChanged, txt_key1.TextChanged, txt_domain.TextChanged
        ' Adding is enabled for three full 4-character groups, or for "eval" in the first box in
        ' any case.
        If (txt_key1.TextLength = 4 And txt_key2.TextLength = 4 And txt_key3.TextLength = 4) Or txt_key1.Text = "eval" Then
            btn_addKey.Enabled = True
        Else
            btn_addKey.Enabled = False
        End If

        Dim SentTxt As TextBox = CType(sender, TextBox), txtObj As TextBox = Nothing
        ' A paste is split across the boxes. With ABCD-EFGH-IJKL in the first box, the dashes go,
        ' the box keeps ABCD and the second box gets EFGHIJKL. That change runs this handler
        ' again, leaving EFGH there and IJKL in the third box. The domain box and the third box
        ' have no next box, so they are never split.
        If SentTxt.TextLength >= 4 Then
            If SentTxt Is Me.txt_key1 Then
                txtObj = txt_key2
            ElseIf SentTxt Is Me.txt_key2 Then
                txtObj = txt_key3
            End If

            Dim rawStr As String = Replace(SentTxt.Text, "-", "")
            If rawStr.Length > 4 And txtObj IsNot Nothing Then
                SentTxt.Text = rawStr.Substring(0, 4)
                txtObj.Focus()
                txtObj.Text = rawStr.Substring(4)
                txtObj.SelectionStart = txtObj.TextLength
            End If
        End If
    End Sub


    Private Sub btn_addKey_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_addKey.Click
        addLicense(txt_key1.Text & "-" & txt_key2.Text & "-" & txt_key3.Text, txt_domain.Text)
    End Sub

    Private Function getTopDomain(ByVal domainStr As String) As String
        Dim topDomain As String = domainStr
        If domainStr.Contains(".") Then
            Dim words() As String = domainStr.Split("."c)
            If words.Length > 2 And IsNumeric(words(UBound(words))) = False Then
                topDomain = "*." & words(UBound(words) - 1) & "." & words(UBound(words))
            End If
        End If
        Return topDomain
    End Function

    Private Sub addLicense(ByVal key As String, Optional ByVal domain As String = "")
        ' The message does not stop the method, so a key with another prefix is still stored.
        If Not (key.StartsWith("CCSR", StringComparison.OrdinalIgnoreCase) Or key.StartsWith("eval", StringComparison.OrdinalIgnoreCase)) Then
            MsgBox("The Key you've enterd is not valid")
        End If

        domain = getTopDomain(domain)

        ' An evaluation key built from the three boxes as eval-- loses its dashes and is stored as
        ' eval.
        If key.StartsWith("eval", StringComparison.OrdinalIgnoreCase) Then
            key = key.Replace("-", "")
        End If
        Dim KeyEl As XmlElement = Nothing
        ' The selected row is matched by domain and key text. If a matching KEY exists it is
        ' edited in place, so both its domain and its key can change.
        If LV_licenses.SelectedItems.Count > 0 Then
            Dim selectedItem As ListViewItem = Me.LV_licenses.SelectedItems(0)
            If settingsXml.SelectNodes("//KEY[@DOMAIN='" & selectedItem.Text & "' and text()='" & selectedItem.SubItems(1).Text & "']").Count > 0 Then
                KeyEl = settingsXml.SelectNodes("//KEY[@DOMAIN='" & selectedItem.Text & "' and text()='" & selectedItem.SubItems(1).Text & "']")(0)
            End If
        End If


        ' Without a selected match, a KEY with the same domain is overwritten. Otherwise a new KEY
        ' is added under LICENSES, so each domain keeps at most one key from this path.
        If KeyEl Is Nothing Then
            If settingsXml.SelectNodes("//KEY[@DOMAIN='" & domain & "']").Count > 0 Then
                KeyEl = settingsXml.SelectNodes("//KEY[@DOMAIN='" & domain & "']")(0)
            Else
                KeyEl = settingsXml.CreateElement("KEY")
                settingsXml.SelectSingleNode("//LICENSES").AppendChild(KeyEl)
            End If

        End If


        If domain <> String.Empty Then
            KeyEl.SetAttribute("DOMAIN", domain)
        Else
            If KeyEl.Attributes("DOMAIN") IsNot Nothing Then
                KeyEl.RemoveAttribute("DOMAIN")
            End If
        End If

        KeyEl.InnerText = key
        ' Removes every KEY whose domain is exactly *, after the edit has been applied.
        For Each VKEY As XmlElement In settingsXml.SelectNodes("//KEY[@DOMAIN='*']")
            VKEY.ParentNode.RemoveChild(VKEY)
        Next

        Me.saveXml()
        updateLicenseList()
    End Sub
#End Region
    ''' <summary>
    ''' The key goes into the first box without dashes, and the split in txt_key1_TextChanged
    ''' spreads it over the three boxes. CCSR-1234-ABCD becomes CCSR, 1234 and ABCD.
    ''' </summary>
    Private Sub LV_licenses_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LV_licenses.SelectedIndexChanged
        If Me.LV_licenses.SelectedItems.Count > 0 Then
            btn_DelKeyEntry.Enabled = True : txt_key1.Enabled = True : txt_key2.Enabled = True : txt_key3.Enabled = True : txt_domain.Enabled = True

            txt_key1.Text = Replace(LV_licenses.SelectedItems(0).SubItems(1).Text, "-", String.Empty)
            txt_domain.Text = LV_licenses.SelectedItems(0).Text
        Else
            btn_DelKeyEntry.Enabled = False : txt_key1.Enabled = False : txt_key2.Enabled = False : txt_key3.Enabled = False : txt_domain.Enabled = False
            txt_key1.Text = String.Empty : txt_key2.Text = String.Empty : txt_key3.Text = String.Empty : txt_domain.Text = String.Empty
        End If
    End Sub

    Private Sub btn_addKeyEntry_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_addKeyEntry.Click
        ' Clears the single placeholder row before the first real entry is added.
        If LV_licenses.Items.Count = 1 AndAlso LV_licenses.Items(0).Text.StartsWith("No license found") Then
            LV_licenses.Items.Clear()
        End If

        Dim newItem As ListViewItem = LV_licenses.Items.Add(String.Empty)
        newItem.SubItems.Add("")
        ' Selecting the new blank row raises SelectedIndexChanged, which enables the boxes with
        ' empty text, ready for a new key.
        newItem.Selected = True
        txt_domain.Focus()
    End Sub

    Private Sub btn_DelKeyEntry_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_DelKeyEntry.Click
        If Me.LV_licenses.SelectedItems.Count > 0 Then
            Dim selectedItem As ListViewItem = Me.LV_licenses.SelectedItems(0)

            ' Rows without a key column have no stored KEY, so only the boxes are cleared for
            ' them.
            If selectedItem.SubItems.Count > 1 Then
                For Each VKEY As XmlElement In settingsXml.SelectNodes("//KEY[@DOMAIN='" & selectedItem.Text & "' and text()='" & selectedItem.SubItems(1).Text & "']")
                    VKEY.ParentNode.RemoveChild(VKEY)
                Next
            End If

            txt_key1.Text = String.Empty : txt_key2.Text = String.Empty : txt_key3.Text = String.Empty : txt_domain.Text = String.Empty
            saveXml()
            btn_DelKeyEntry.Enabled = False
            updateLicenseList()
        End If
    End Sub

    Private Sub btn_save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_save.Click
        ' The dialog is shown and loaded with the current scan and root before the worker starts.
        ' One worker is kept and reused across clicks, and its events are routed to this dialog.
        Dim statusdlg = New dlg_status()
        statusdlg.Show()
        statusdlg.loadFiles(_currFileXml, _currRootPath)
        If _worker Is Nothing Then
            _worker = New workerClass
        End If
        _worker.start(Me)

        AddHandler _worker.fileStatus, AddressOf statusdlg.on_fileStatus
        AddHandler _worker.Work_Complete, AddressOf statusdlg.on_workComplete
        ' A closed dialog stops listening, so the reused worker reports to the open one only.
        AddHandler statusdlg.FormClosed, Sub()
                                             RemoveHandler _worker.fileStatus, AddressOf statusdlg.on_fileStatus
                                             RemoveHandler _worker.Work_Complete, AddressOf statusdlg.on_workComplete
                                         End Sub
    End Sub

    ''' <summary>
    ''' Checks every row whose status begins with False, meaning every unsecured page. Rows in other
    ''' states are left as they are.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        For Each i As ListViewItem In Me.LV_aspFiles.Items
            If i.SubItems(1).Text.StartsWith("false", StringComparison.OrdinalIgnoreCase) Then
                i.Checked = True
            End If
        Next
    End Sub

    Private Sub ListIncludeFilesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListIncludeFilesToolStripMenuItem.Click
        Dim dia As New dlg_incFileBrowser

        dia.webrootStr = _currRootPath
        If LV_aspFiles.SelectedItems.Count > 0 Then
            Dim currItem As ListViewItem = LV_aspFiles.SelectedItems(0)
            ' Looks up the FILE node by the full path kept in Tag, using the same double-quote
            ' XPath quoting as the scan.
            dia.loadFileInfo(currItem.Tag, _currFileXml.SelectSingleNode("//FILE[@path=""" & currItem.Tag & """]"))
            dia.Show()
        End If
    End Sub

    Private Sub OpenInNotepadToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenInNotepadToolStripMenuItem.Click
        If LV_aspFiles.SelectedItems.Count > 0 Then
            Dim currItem As ListViewItem = LV_aspFiles.SelectedItems(0)
            ' Opens the file by the full path stored in Tag.
            Process.Start("notepad.exe", currItem.Tag)
        End If
    End Sub

    Private Sub BrowseFolderToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BrowseFolderToolStripMenuItem.Click
        If LV_aspFiles.SelectedItems.Count > 0 Then
            Dim currItem As ListViewItem = LV_aspFiles.SelectedItems(0)
            ' /select, opens the folder that holds the file, with the file selected.
            Process.Start("explorer.exe", "/select,""" & currItem.Tag & """")
        End If
    End Sub

    Private Sub CheckEncodingToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckEncodingToolStripMenuItem.Click
        If LV_aspFiles.SelectedItems.Count > 0 Then
            Dim currItem As ListViewItem = LV_aspFiles.SelectedItems(0)
            ' CurrentEncoding holds what the reader detected only after the first read.
            Dim sReader As StreamReader = File.OpenText(currItem.Tag)
            sReader.ReadToEnd()
            MsgBox(currItem.Text & " is encoded as " & sReader.CurrentEncoding.EncodingName)
            sReader.Close()
        End If
    End Sub

End Class
