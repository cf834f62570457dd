' Backs the rule editor on the main form. At load it reads a readme, settings.xml (whose KEY
' entries fill the license list) and ProtectionDefinitions.xml (whose RULEITEM entries fill
' LV_Rules). Selecting a rule copies its columns into the radio buttons and text boxes, and edits
' flow back into the item through the shared selectedRule field, with _preventTextUpdate blocking
' write-back while fields are cleared. genereateRuleXml turns the list back into RULEITEM markup,
' so loadSettingsXML must have run first. Option Compare Text makes every rule-type string
' comparison below case-insensitive.
Option Compare Text

Imports System.IO
Imports System.Xml
Imports System.Drawing

Partial Public Class mainFrm
    Inherits System.Windows.Forms.Form

    Private Sub ruleType_BanPattern_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ruleType_BanPattern.CheckedChanged, ruleType_BanKey.CheckedChanged, ruleType_Replace.CheckedChanged, ruleType_DistortWord.CheckedChanged
        ' Switching radios raises CheckedChanged on both the old and the new button, so the body
        ' runs only for the newly checked one.
        If Not CType(sender, RadioButton).Checked Then
            Exit Sub
        End If

        ' Clearing the other text boxes would otherwise fire txt_find_TextChanged and overwrite
        ' the selected item's columns with empty strings.
        _preventTextUpdate = True
        pnl_banPattern.Visible = ruleType_BanPattern.Checked
        pnl_BanValue.Visible = ruleType_BanKey.Checked
        pnl_Replace.Visible = ruleType_Replace.Checked
        pnl_DistortWord.Visible = ruleType_DistortWord.Checked

        ' Changing the radio rewrites the selected item's type text and blanks the boxes that
        ' belong to the other rule types.
        If Me.LV_Rules.SelectedItems.Count = 1 Then
            If sender.Equals(ruleType_Replace) Then
                selectedRule.Text = "Replace"
                txt_banValue.Text = String.Empty
                txt_banPattern.Text = String.Empty
                txt_DistortWord.Text = String.Empty
            End If

            If sender.Equals(ruleType_BanKey) Then
                selectedRule.Text = "Ban Value"
                txt_find.Text = String.Empty
                txt_replace.Text = String.Empty
                txt_banPattern.Text = String.Empty
                txt_DistortWord.Text = String.Empty
            End If

            If sender.Equals(ruleType_BanPattern) Then
                selectedRule.Text = "Ban Pattern"
                txt_find.Text = String.Empty
                txt_replace.Text = String.Empty
                txt_banValue.Text = String.Empty
                txt_DistortWord.Text = String.Empty
            End If

            If sender.Equals(ruleType_DistortWord) Then
                selectedRule.Text = "Distort Word"
                txt_find.Text = String.Empty
                txt_replace.Text = String.Empty
                txt_banValue.Text = String.Empty
            End If

        End If

        _preventTextUpdate = False
    End Sub

    Private Sub mainFrm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' File.OpenText throws if readme.txt is absent next to the executable, which stops the
        ' rest of the load.
        Dim readmeSr As StreamReader = File.OpenText(Application.StartupPath & "\readme.txt")

        Dim cmdLineArgs() As String = Environment.GetCommandLineArgs
        ' Index 0 is the program path, so index 1 is the first user argument, taken as the web
        ' root.
        If cmdLineArgs.Length >= 2 Then
            Me.txt_webroot.Text = cmdLineArgs(1)
        End If

        Me.txt_readme.Text = readmeSr.ReadToEnd()
        readmeSr.Close()
        readmeSr.Dispose()

        ' Must run before any rule XML is generated, since it builds _currDefinition and fills
        ' LV_Rules.
        loadSettingsXML()

        lbl_ssiOptionDesc.Text = "This setting applies to how the webpages will be alterd. If you choose ""Use a headerfile (SSI)"" - each page will include a webpage that secures it. If you choose ""Use code on each page"" - then every page you choose to secure will be injected with the code directly."
    End Sub

    Private Delegate Function genereateRuleXmlDlg() As String
    Private Function genereateRuleXml() As String
        ' When called from a worker thread, the call is marshalled to the UI thread and the
        ' returned Object is converted to String.
        If LV_Rules.InvokeRequired Then
            Dim d As New genereateRuleXmlDlg(AddressOf genereateRuleXml)
            Return Invoke(d)
        End If

        Dim xmlDoc As New XmlDocument
        Dim rulesRootElement As XmlElement = xmlDoc.CreateElement("RULES")

        xmlDoc.AppendChild(rulesRootElement)


        For Each item As ListViewItem In LV_Rules.Items()
            Dim ruleElement As XmlElement = xmlDoc.CreateElement("RULEITEM")
            ' Enabled is written as "True" or "False" via Boolean.ToString, the form Boolean.Parse
            ' reads back in loadSettingsXML.
            ruleElement.SetAttribute("type", item.Text)
            ruleElement.SetAttribute("Enabled", item.Checked.ToString)

            If item.Text = "Replace" Then
                Dim findElement As XmlElement = xmlDoc.CreateElement("FIND")
                Dim replaceElement As XmlElement = xmlDoc.CreateElement("REPLACE_WITH")

                findElement.InnerText = item.SubItems(1).Text
                replaceElement.InnerText = item.SubItems(2).Text

                ' REPLACE_WITH is appended before FIND; loading finds each child by name, so the
                ' order does not matter there.
                ruleElement.AppendChild(replaceElement)
                ruleElement.AppendChild(findElement)
            ElseIf item.Text = "Ban Value" Then
                Dim valueElement As XmlElement = xmlDoc.CreateElement("BAN")
                valueElement.InnerText = item.SubItems(1).Text
                ruleElement.AppendChild(valueElement)
            ElseIf item.Text = "Ban Pattern" Then
                Dim pattElement As XmlElement = xmlDoc.CreateElement("PATTERN")
                pattElement.InnerText = item.SubItems(1).Text
                ruleElement.AppendChild(pattElement)
            ElseIf item.Text = "Distort Word" Then
                Dim distElement As XmlElement = xmlDoc.CreateElement("DISTORT")
                distElement.InnerText = item.SubItems(1).Text
                ruleElement.AppendChild(distElement)
            End If


            rulesRootElement.AppendChild(ruleElement)
        Next

        ' InnerXml yields only the RULEITEM elements, without the RULES wrapper; an empty list
        ' gives an empty string.
        Return rulesRootElement.InnerXml

    End Function

    Private Sub updateLicenseList()
        LV_licenses.Items.Clear()
        ' Selects KEY elements anywhere in the document whose DOMAIN attribute exists and is not
        ' "*"; a KEY with no DOMAIN attribute is not matched.
        Dim licensedUsersXml = settingsXml.SelectNodes("//KEY[@DOMAIN != '*']")
        If licensedUsersXml.Count > 0 Then
            For Each node As XmlElement In licensedUsersXml
                Dim lvi As ListViewItem = LV_licenses.Items.Add(node.Attributes("DOMAIN").Value)
                lvi.SubItems.Add(node.InnerText)
            Next
        Else
            ' A single italic placeholder row stands in when no KEY matches.
            Dim emptyItem As ListViewItem = LV_licenses.Items.Add("No license found, using evaluation version")
            emptyItem.Font = New Font(emptyItem.Font, FontStyle.Italic)
        End If

    End Sub
    Private Sub loadSettingsXML()
        settingsXml = New XmlDocument
        ' Unlike the definitions file, settings.xml must exist or Load throws.
        settingsXml.Load(Application.StartupPath & "\settings.xml")
        Call updateLicenseList()

        _currDefinition = New XmlDocument
        If File.Exists(Application.StartupPath & "\ProtectionDefinitions.xml") Then
            _currDefinition.Load(Application.StartupPath & "\ProtectionDefinitions.xml")
        Else
            ' A missing definitions file yields an empty RULES root, so the rule list starts
            ' empty.
            Dim rootElement As XmlElement = _currDefinition.CreateElement("RULES")
            _currDefinition.AppendChild(rootElement)
        End If

        'load rules
        Dim ruleItems = _currDefinition.SelectNodes("//RULEITEM")
        ' Each rule type expects its own child element and the type and Enabled attributes; if one
        ' is missing, the lookup yields Nothing and the load stops with an exception.
        For Each node As XmlElement In ruleItems
            Dim item As New ListViewItem
            item.Text = node.Attributes("type").Value

            If item.Text = "Replace" Then
                item.SubItems.Add(node.SelectSingleNode("./FIND").InnerText)
                item.SubItems.Add(node.SelectSingleNode("./REPLACE_WITH").InnerText)
            ElseIf item.Text = "Ban Value" Then
                item.SubItems.Add(node.SelectSingleNode("./BAN").InnerText)
                ' Padding to two sub-items keeps SubItems(2) present for every known type, so
                ' later switching the rule to Replace can write column 2.
                item.SubItems.Add("")
            ElseIf item.Text = "Ban Pattern" Then
                item.SubItems.Add(node.SelectSingleNode("./PATTERN").InnerText)
                item.SubItems.Add("")
            ElseIf item.Text = "Distort Word" Then
                item.SubItems.Add(node.SelectSingleNode("./DISTORT").InnerText)
                item.SubItems.Add("")
            End If

            ' Boolean.Parse accepts "True"/"False" in any case and throws on other text.
            If Boolean.Parse(node.Attributes("Enabled").Value) Then
                item.Checked = True
            Else
                item.Checked = False
            End If

            LV_Rules.Items.Add(item)
        Next
    End Sub

    Private Sub LV_Rules_ItemChecked(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckedEventArgs) Handles LV_Rules.ItemChecked
        If e.Item.Checked Then
            e.Item.BackColor = Color.LightGreen
        Else
            e.Item.BackColor = Color.LightGray
        End If
    End Sub

    Private Sub LV_Rules_ItemSelectionChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ListViewItemSelectionChangedEventArgs) Handles LV_Rules.ItemSelectionChanged
        ' When the selection moves, the old item's deselect event clears selectedRule before the
        ' new item's select event sets it.
        If Not e.IsSelected Then
            selectedRule = Nothing
            Exit Sub
        End If

        Me.del_rule.Enabled = True
        selectedRule = e.Item

        If selectedRule IsNot Nothing Then
            If Not GB_ruleConfig.Enabled Then
                GB_ruleConfig.Enabled = True
            End If
        Else
            If GB_ruleConfig.Enabled Then
                GB_ruleConfig.Enabled = False
            End If
        End If

        ' Must come after selectedRule is assigned, since setupRuleControls reads it without a
        ' null check.
        setupRuleControls()
    End Sub
    Private Sub setupRuleControls()
        Select Case selectedRule.Text
            Case "Replace"
                ' Checking the radio first runs the CheckedChanged handler, which clears the other
                ' boxes; the matching box is filled afterwards. If the radio was already checked,
                ' no event fires.
                ruleType_Replace.Checked = True
                Me.txt_find.Text = selectedRule.SubItems(1).Text
                Me.txt_replace.Text = selectedRule.SubItems(2).Text
            Case "Ban Value"
                ruleType_BanKey.Checked = True
                Me.txt_banValue.Text = selectedRule.SubItems(1).Text
            Case "Ban Pattern"
                ruleType_BanPattern.Checked = True
                txt_banPattern.Text = selectedRule.SubItems(1).Text
            Case "Distort Word"
                ruleType_DistortWord.Checked = True
                Me.txt_DistortWord.Text = selectedRule.SubItems(1).Text
        End Select
    End Sub

    Private Sub txt_find_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_find.TextChanged, txt_replace.TextChanged, txt_banValue.TextChanged, txt_banPattern.TextChanged, txt_DistortWord.TextChanged
        ' For example, typing "abc" into txt_replace on a selected Replace rule sets column 2 to
        ' "abc"; every other box writes column 1.
        If selectedRule IsNot Nothing AndAlso selectedRule.Selected = True And _preventTextUpdate = False Then
            If LV_Rules.SelectedItems.Count > 0 Then
                If sender.Equals(txt_replace) Then
                    selectedRule.SubItems(2).Text = CType(sender, TextBox).Text
                Else
                    selectedRule.SubItems(1).Text = CType(sender, TextBox).Text
                End If
            End If
        End If
    End Sub

    Private Sub add_rule_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles add_rule.Click
        Dim item As New ListViewItem
        ' New rules start as enabled Replace rules with empty find and replace columns.
        item.Text = "Replace"
        item.SubItems.Add("")
        item.SubItems.Add("")
        item.Checked = True
        item.BackColor = Color.Green
        LV_Rules.Items.Add(item)
        ' Clearing then selecting raises ItemSelectionChanged, which loads the new item into the
        ' editor controls.
        LV_Rules.SelectedItems.Clear()
        item.Selected = True
    End Sub

End Class
