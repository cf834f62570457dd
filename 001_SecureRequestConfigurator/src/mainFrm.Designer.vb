Partial Class mainFrm
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(mainFrm))
        Me.GB_genereal = New System.Windows.Forms.GroupBox
        Me.TableLayoutPanel10 = New System.Windows.Forms.TableLayoutPanel
        Me.Button4 = New System.Windows.Forms.Button
        Me.Label6 = New System.Windows.Forms.Label
        Me.txt_webroot = New System.Windows.Forms.TextBox
        Me.tab_export = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.TableLayoutPanel11 = New System.Windows.Forms.TableLayoutPanel
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.TableLayoutPanel14 = New System.Windows.Forms.TableLayoutPanel
        Me.LV_licenses = New System.Windows.Forms.ListView
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.Label10 = New System.Windows.Forms.Label
        Me.TableLayoutPanel15 = New System.Windows.Forms.TableLayoutPanel
        Me.txt_key3 = New System.Windows.Forms.TextBox
        Me.txt_key2 = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.txt_key1 = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.TableLayoutPanel16 = New System.Windows.Forms.TableLayoutPanel
        Me.Label11 = New System.Windows.Forms.Label
        Me.txt_domain = New System.Windows.Forms.TextBox
        Me.btn_addKey = New System.Windows.Forms.Button
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip
        Me.btn_addKeyEntry = New System.Windows.Forms.ToolStripButton
        Me.btn_DelKeyEntry = New System.Windows.Forms.ToolStripButton
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.TableLayoutPanel12 = New System.Windows.Forms.TableLayoutPanel
        Me.TableLayoutPanel17 = New System.Windows.Forms.TableLayoutPanel
        Me.RB_ConfigIncfile = New System.Windows.Forms.RadioButton
        Me.RB_ConfigGlobalasa = New System.Windows.Forms.RadioButton
        Me.TableLayoutPanel13 = New System.Windows.Forms.TableLayoutPanel
        Me.RB_useCODE = New System.Windows.Forms.RadioButton
        Me.RB_useSSI = New System.Windows.Forms.RadioButton
        Me.lbl_ssiOptionDesc = New System.Windows.Forms.Label
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.LV_Rules = New System.Windows.Forms.ListView
        Me.cl_type = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.cl_Find = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.cl_replaceWith = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.add_rule = New System.Windows.Forms.ToolStripButton
        Me.del_rule = New System.Windows.Forms.ToolStripButton
        Me.GB_ruleConfig = New System.Windows.Forms.GroupBox
        Me.pnl_RuleVars = New System.Windows.Forms.Panel
        Me.pnl_DistortWord = New System.Windows.Forms.TableLayoutPanel
        Me.Label14 = New System.Windows.Forms.Label
        Me.txt_DistortWord = New System.Windows.Forms.TextBox
        Me.pnl_BanValue = New System.Windows.Forms.TableLayoutPanel
        Me.Label3 = New System.Windows.Forms.Label
        Me.txt_banValue = New System.Windows.Forms.TextBox
        Me.pnl_Replace = New System.Windows.Forms.TableLayoutPanel
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.txt_find = New System.Windows.Forms.TextBox
        Me.txt_replace = New System.Windows.Forms.TextBox
        Me.pnl_banPattern = New System.Windows.Forms.TableLayoutPanel
        Me.Label5 = New System.Windows.Forms.Label
        Me.txt_banPattern = New System.Windows.Forms.TextBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel
        Me.ruleType_DistortWord = New System.Windows.Forms.RadioButton
        Me.ruleType_BanPattern = New System.Windows.Forms.RadioButton
        Me.ruleType_BanKey = New System.Windows.Forms.RadioButton
        Me.ruleType_Replace = New System.Windows.Forms.RadioButton
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.TableLayoutPanel8 = New System.Windows.Forms.TableLayoutPanel
        Me.TableLayoutPanel9 = New System.Windows.Forms.TableLayoutPanel
        Me.cmb_FindAspFiles = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.LV_aspFiles = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.fileItemMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ListIncludeFilesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OpenInNotepadToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.Label4 = New System.Windows.Forms.Label
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.dia_openGlobalAsa = New System.Windows.Forms.OpenFileDialog
        Me.selectRootFolder = New System.Windows.Forms.FolderBrowserDialog
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton
        Me.tbl_readme = New System.Windows.Forms.TableLayoutPanel
        Me.Label12 = New System.Windows.Forms.Label
        Me.txt_readme = New System.Windows.Forms.TextBox
        Me.TableLayoutPanel18 = New System.Windows.Forms.TableLayoutPanel
        Me.TableLayoutPanel19 = New System.Windows.Forms.TableLayoutPanel
        Me.btn_save = New System.Windows.Forms.Button
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel
        Me.Label13 = New System.Windows.Forms.Label
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.BrowseFolderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CheckEncodingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GB_genereal.SuspendLayout()
        Me.TableLayoutPanel10.SuspendLayout()
        Me.tab_export.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TableLayoutPanel11.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.TableLayoutPanel14.SuspendLayout()
        Me.TableLayoutPanel15.SuspendLayout()
        Me.TableLayoutPanel16.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.TableLayoutPanel12.SuspendLayout()
        Me.TableLayoutPanel17.SuspendLayout()
        Me.TableLayoutPanel13.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.GB_ruleConfig.SuspendLayout()
        Me.pnl_RuleVars.SuspendLayout()
        Me.pnl_DistortWord.SuspendLayout()
        Me.pnl_BanValue.SuspendLayout()
        Me.pnl_Replace.SuspendLayout()
        Me.pnl_banPattern.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TableLayoutPanel8.SuspendLayout()
        Me.TableLayoutPanel9.SuspendLayout()
        Me.fileItemMenu.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.tbl_readme.SuspendLayout()
        Me.TableLayoutPanel18.SuspendLayout()
        Me.TableLayoutPanel19.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'GB_genereal
        '
        Me.GB_genereal.Controls.Add(Me.TableLayoutPanel10)
        Me.GB_genereal.Dock = System.Windows.Forms.DockStyle.Top
        Me.GB_genereal.Location = New System.Drawing.Point(0, 0)
        Me.GB_genereal.Name = "GB_genereal"
        Me.GB_genereal.Size = New System.Drawing.Size(687, 75)
        Me.GB_genereal.TabIndex = 0
        Me.GB_genereal.TabStop = False
        Me.GB_genereal.Text = "General"
        '
        'TableLayoutPanel10
        '
        Me.TableLayoutPanel10.ColumnCount = 2
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 79.88252!))
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.11747!))
        Me.TableLayoutPanel10.Controls.Add(Me.Button4, 1, 1)
        Me.TableLayoutPanel10.Controls.Add(Me.Label6, 0, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.txt_webroot, 0, 1)
        Me.TableLayoutPanel10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel10.Location = New System.Drawing.Point(3, 16)
        Me.TableLayoutPanel10.Name = "TableLayoutPanel10"
        Me.TableLayoutPanel10.RowCount = 2
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.92857!))
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 66.07143!))
        Me.TableLayoutPanel10.Size = New System.Drawing.Size(681, 56)
        Me.TableLayoutPanel10.TabIndex = 0
        '
        'Button4
        '
        Me.Button4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button4.Location = New System.Drawing.Point(547, 21)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(131, 32)
        Me.Button4.TabIndex = 0
        Me.Button4.Text = "Browse..."
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label6.Location = New System.Drawing.Point(3, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(538, 18)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = "Path to webroot folder:"
        '
        'txt_webroot
        '
        Me.txt_webroot.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_webroot.Location = New System.Drawing.Point(3, 27)
        Me.txt_webroot.Name = "txt_webroot"
        Me.txt_webroot.Size = New System.Drawing.Size(538, 20)
        Me.txt_webroot.TabIndex = 2
        '
        'tab_export
        '
        Me.tab_export.Controls.Add(Me.TabPage1)
        Me.tab_export.Controls.Add(Me.TabPage2)
        Me.tab_export.Controls.Add(Me.TabPage4)
        Me.tab_export.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tab_export.Enabled = False
        Me.tab_export.Location = New System.Drawing.Point(0, 75)
        Me.tab_export.Name = "tab_export"
        Me.tab_export.SelectedIndex = 0
        Me.tab_export.Size = New System.Drawing.Size(687, 402)
        Me.tab_export.TabIndex = 1
        Me.tab_export.Visible = False
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.TableLayoutPanel11)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(679, 376)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Settings"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel11
        '
        Me.TableLayoutPanel11.ColumnCount = 1
        Me.TableLayoutPanel11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 7.726597!))
        Me.TableLayoutPanel11.Controls.Add(Me.GroupBox3, 0, 0)
        Me.TableLayoutPanel11.Controls.Add(Me.GroupBox4, 0, 1)
        Me.TableLayoutPanel11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel11.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel11.Name = "TableLayoutPanel11"
        Me.TableLayoutPanel11.RowCount = 2
        Me.TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 57.14286!))
        Me.TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 42.85714!))
        Me.TableLayoutPanel11.Size = New System.Drawing.Size(673, 370)
        Me.TableLayoutPanel11.TabIndex = 0
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.TableLayoutPanel14)
        Me.GroupBox3.Controls.Add(Me.ToolStrip2)
        Me.GroupBox3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox3.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(667, 205)
        Me.GroupBox3.TabIndex = 0
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Licenses"
        '
        'TableLayoutPanel14
        '
        Me.TableLayoutPanel14.ColumnCount = 3
        Me.TableLayoutPanel14.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 52.3569!))
        Me.TableLayoutPanel14.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 47.6431!))
        Me.TableLayoutPanel14.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 75.0!))
        Me.TableLayoutPanel14.Controls.Add(Me.LV_licenses, 0, 0)
        Me.TableLayoutPanel14.Controls.Add(Me.Label10, 0, 1)
        Me.TableLayoutPanel14.Controls.Add(Me.TableLayoutPanel15, 1, 2)
        Me.TableLayoutPanel14.Controls.Add(Me.Label9, 1, 1)
        Me.TableLayoutPanel14.Controls.Add(Me.TableLayoutPanel16, 0, 2)
        Me.TableLayoutPanel14.Controls.Add(Me.btn_addKey, 2, 2)
        Me.TableLayoutPanel14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel14.Location = New System.Drawing.Point(3, 41)
        Me.TableLayoutPanel14.Name = "TableLayoutPanel14"
        Me.TableLayoutPanel14.RowCount = 3
        Me.TableLayoutPanel14.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 87.57764!))
        Me.TableLayoutPanel14.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.42236!))
        Me.TableLayoutPanel14.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel14.Size = New System.Drawing.Size(661, 161)
        Me.TableLayoutPanel14.TabIndex = 0
        '
        'LV_licenses
        '
        Me.LV_licenses.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader3, Me.ColumnHeader4})
        Me.TableLayoutPanel14.SetColumnSpan(Me.LV_licenses, 3)
        Me.LV_licenses.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LV_licenses.FullRowSelect = True
        Me.LV_licenses.HideSelection = False
        Me.LV_licenses.Location = New System.Drawing.Point(3, 3)
        Me.LV_licenses.MultiSelect = False
        Me.LV_licenses.Name = "LV_licenses"
        Me.LV_licenses.Size = New System.Drawing.Size(655, 104)
        Me.LV_licenses.TabIndex = 0
        Me.LV_licenses.TabStop = False
        Me.LV_licenses.UseCompatibleStateImageBehavior = False
        Me.LV_licenses.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Domain"
        Me.ColumnHeader3.Width = 250
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Licensekey"
        Me.ColumnHeader4.Width = 250
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label10.Location = New System.Drawing.Point(3, 110)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(300, 15)
        Me.Label10.TabIndex = 3
        Me.Label10.Text = "Domain name:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'TableLayoutPanel15
        '
        Me.TableLayoutPanel15.ColumnCount = 5
        Me.TableLayoutPanel15.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel15.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
        Me.TableLayoutPanel15.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33334!))
        Me.TableLayoutPanel15.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
        Me.TableLayoutPanel15.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel15.Controls.Add(Me.txt_key3, 4, 0)
        Me.TableLayoutPanel15.Controls.Add(Me.txt_key2, 2, 0)
        Me.TableLayoutPanel15.Controls.Add(Me.Label8, 3, 0)
        Me.TableLayoutPanel15.Controls.Add(Me.Label7, 1, 0)
        Me.TableLayoutPanel15.Controls.Add(Me.txt_key1, 0, 0)
        Me.TableLayoutPanel15.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel15.Location = New System.Drawing.Point(309, 128)
        Me.TableLayoutPanel15.Name = "TableLayoutPanel15"
        Me.TableLayoutPanel15.RowCount = 1
        Me.TableLayoutPanel15.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel15.Size = New System.Drawing.Size(273, 30)
        Me.TableLayoutPanel15.TabIndex = 1
        '
        'txt_key3
        '
        Me.txt_key3.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_key3.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txt_key3.Enabled = False
        Me.txt_key3.Location = New System.Drawing.Point(191, 5)
        Me.txt_key3.MaxLength = 4
        Me.txt_key3.Name = "txt_key3"
        Me.txt_key3.Size = New System.Drawing.Size(79, 20)
        Me.txt_key3.TabIndex = 4
        '
        'txt_key2
        '
        Me.txt_key2.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_key2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txt_key2.Enabled = False
        Me.txt_key2.Location = New System.Drawing.Point(97, 5)
        Me.txt_key2.Name = "txt_key2"
        Me.txt_key2.Size = New System.Drawing.Size(78, 20)
        Me.txt_key2.TabIndex = 3
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(178, 0)
        Me.Label8.Margin = New System.Windows.Forms.Padding(0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(10, 30)
        Me.Label8.TabIndex = 1
        Me.Label8.Text = "-"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(84, 0)
        Me.Label7.Margin = New System.Windows.Forms.Padding(0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(10, 30)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "-"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txt_key1
        '
        Me.txt_key1.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_key1.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txt_key1.Enabled = False
        Me.txt_key1.Location = New System.Drawing.Point(3, 5)
        Me.txt_key1.Name = "txt_key1"
        Me.txt_key1.Size = New System.Drawing.Size(78, 20)
        Me.txt_key1.TabIndex = 2
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label9.Location = New System.Drawing.Point(309, 110)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(273, 15)
        Me.Label9.TabIndex = 2
        Me.Label9.Text = "License key:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'TableLayoutPanel16
        '
        Me.TableLayoutPanel16.ColumnCount = 2
        Me.TableLayoutPanel16.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.96751!))
        Me.TableLayoutPanel16.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 83.03249!))
        Me.TableLayoutPanel16.Controls.Add(Me.Label11, 0, 0)
        Me.TableLayoutPanel16.Controls.Add(Me.txt_domain, 1, 0)
        Me.TableLayoutPanel16.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel16.Location = New System.Drawing.Point(3, 128)
        Me.TableLayoutPanel16.Name = "TableLayoutPanel16"
        Me.TableLayoutPanel16.RowCount = 1
        Me.TableLayoutPanel16.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel16.Size = New System.Drawing.Size(300, 30)
        Me.TableLayoutPanel16.TabIndex = 0
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label11.Location = New System.Drawing.Point(3, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(44, 30)
        Me.Label11.TabIndex = 0
        Me.Label11.Text = "http://"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_domain
        '
        Me.txt_domain.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_domain.Enabled = False
        Me.txt_domain.Location = New System.Drawing.Point(53, 5)
        Me.txt_domain.Name = "txt_domain"
        Me.txt_domain.Size = New System.Drawing.Size(244, 20)
        Me.txt_domain.TabIndex = 1
        '
        'btn_addKey
        '
        Me.btn_addKey.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btn_addKey.Enabled = False
        Me.btn_addKey.Location = New System.Drawing.Point(588, 128)
        Me.btn_addKey.Name = "btn_addKey"
        Me.btn_addKey.Size = New System.Drawing.Size(70, 30)
        Me.btn_addKey.TabIndex = 5
        Me.btn_addKey.Text = "Save"
        Me.btn_addKey.UseVisualStyleBackColor = True
        '
        'ToolStrip2
        '
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btn_addKeyEntry, Me.btn_DelKeyEntry})
        Me.ToolStrip2.Location = New System.Drawing.Point(3, 16)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(661, 25)
        Me.ToolStrip2.TabIndex = 3
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'btn_addKeyEntry
        '
        Me.btn_addKeyEntry.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_addKeyEntry.Image = CType(resources.GetObject("btn_addKeyEntry.Image"), System.Drawing.Image)
        Me.btn_addKeyEntry.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_addKeyEntry.Name = "btn_addKeyEntry"
        Me.btn_addKeyEntry.Size = New System.Drawing.Size(23, 22)
        Me.btn_addKeyEntry.Text = "ToolStripButton1"
        '
        'btn_DelKeyEntry
        '
        Me.btn_DelKeyEntry.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_DelKeyEntry.Enabled = False
        Me.btn_DelKeyEntry.Image = CType(resources.GetObject("btn_DelKeyEntry.Image"), System.Drawing.Image)
        Me.btn_DelKeyEntry.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_DelKeyEntry.Name = "btn_DelKeyEntry"
        Me.btn_DelKeyEntry.Size = New System.Drawing.Size(23, 22)
        Me.btn_DelKeyEntry.Text = "ToolStripButton1"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.TableLayoutPanel12)
        Me.GroupBox4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox4.Location = New System.Drawing.Point(3, 214)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(667, 153)
        Me.GroupBox4.TabIndex = 1
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "General settings"
        '
        'TableLayoutPanel12
        '
        Me.TableLayoutPanel12.ColumnCount = 2
        Me.TableLayoutPanel12.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 44.32678!))
        Me.TableLayoutPanel12.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 55.67322!))
        Me.TableLayoutPanel12.Controls.Add(Me.TableLayoutPanel17, 0, 1)
        Me.TableLayoutPanel12.Controls.Add(Me.TableLayoutPanel13, 0, 0)
        Me.TableLayoutPanel12.Controls.Add(Me.lbl_ssiOptionDesc, 1, 0)
        Me.TableLayoutPanel12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel12.Location = New System.Drawing.Point(3, 16)
        Me.TableLayoutPanel12.Name = "TableLayoutPanel12"
        Me.TableLayoutPanel12.RowCount = 2
        Me.TableLayoutPanel12.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 47.61905!))
        Me.TableLayoutPanel12.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 52.38095!))
        Me.TableLayoutPanel12.Size = New System.Drawing.Size(661, 134)
        Me.TableLayoutPanel12.TabIndex = 0
        '
        'TableLayoutPanel17
        '
        Me.TableLayoutPanel17.ColumnCount = 1
        Me.TableLayoutPanel17.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel17.Controls.Add(Me.RB_ConfigIncfile, 0, 1)
        Me.TableLayoutPanel17.Controls.Add(Me.RB_ConfigGlobalasa, 0, 0)
        Me.TableLayoutPanel17.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel17.Location = New System.Drawing.Point(3, 66)
        Me.TableLayoutPanel17.Name = "TableLayoutPanel17"
        Me.TableLayoutPanel17.RowCount = 2
        Me.TableLayoutPanel17.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel17.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel17.Size = New System.Drawing.Size(287, 65)
        Me.TableLayoutPanel17.TabIndex = 2
        '
        'RB_ConfigIncfile
        '
        Me.RB_ConfigIncfile.AutoSize = True
        Me.RB_ConfigIncfile.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RB_ConfigIncfile.Location = New System.Drawing.Point(3, 35)
        Me.RB_ConfigIncfile.Name = "RB_ConfigIncfile"
        Me.RB_ConfigIncfile.Size = New System.Drawing.Size(281, 27)
        Me.RB_ConfigIncfile.TabIndex = 1
        Me.RB_ConfigIncfile.Text = "Store settings in headerfile"
        Me.RB_ConfigIncfile.UseVisualStyleBackColor = True
        Me.RB_ConfigIncfile.Visible = False
        '
        'RB_ConfigGlobalasa
        '
        Me.RB_ConfigGlobalasa.AutoSize = True
        Me.RB_ConfigGlobalasa.Checked = True
        Me.RB_ConfigGlobalasa.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RB_ConfigGlobalasa.Enabled = False
        Me.RB_ConfigGlobalasa.Location = New System.Drawing.Point(3, 3)
        Me.RB_ConfigGlobalasa.Name = "RB_ConfigGlobalasa"
        Me.RB_ConfigGlobalasa.Size = New System.Drawing.Size(281, 26)
        Me.RB_ConfigGlobalasa.TabIndex = 0
        Me.RB_ConfigGlobalasa.TabStop = True
        Me.RB_ConfigGlobalasa.Text = "Store settings in global.asa (recomended)"
        Me.RB_ConfigGlobalasa.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel13
        '
        Me.TableLayoutPanel13.ColumnCount = 1
        Me.TableLayoutPanel13.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel13.Controls.Add(Me.RB_useCODE, 0, 1)
        Me.TableLayoutPanel13.Controls.Add(Me.RB_useSSI, 0, 0)
        Me.TableLayoutPanel13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel13.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel13.Name = "TableLayoutPanel13"
        Me.TableLayoutPanel13.RowCount = 2
        Me.TableLayoutPanel13.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel13.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel13.Size = New System.Drawing.Size(287, 57)
        Me.TableLayoutPanel13.TabIndex = 0
        '
        'RB_useCODE
        '
        Me.RB_useCODE.AutoSize = True
        Me.RB_useCODE.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RB_useCODE.Location = New System.Drawing.Point(3, 31)
        Me.RB_useCODE.Name = "RB_useCODE"
        Me.RB_useCODE.Size = New System.Drawing.Size(281, 23)
        Me.RB_useCODE.TabIndex = 1
        Me.RB_useCODE.Text = "Use code on each page"
        Me.RB_useCODE.UseVisualStyleBackColor = True
        '
        'RB_useSSI
        '
        Me.RB_useSSI.AutoSize = True
        Me.RB_useSSI.Checked = True
        Me.RB_useSSI.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RB_useSSI.Location = New System.Drawing.Point(3, 3)
        Me.RB_useSSI.Name = "RB_useSSI"
        Me.RB_useSSI.Size = New System.Drawing.Size(281, 22)
        Me.RB_useSSI.TabIndex = 0
        Me.RB_useSSI.TabStop = True
        Me.RB_useSSI.Text = "Use a headerfile (SSI)"
        Me.RB_useSSI.UseVisualStyleBackColor = True
        '
        'lbl_ssiOptionDesc
        '
        Me.lbl_ssiOptionDesc.AutoSize = True
        Me.lbl_ssiOptionDesc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl_ssiOptionDesc.Location = New System.Drawing.Point(296, 0)
        Me.lbl_ssiOptionDesc.Name = "lbl_ssiOptionDesc"
        Me.lbl_ssiOptionDesc.Size = New System.Drawing.Size(362, 63)
        Me.lbl_ssiOptionDesc.TabIndex = 1
        Me.lbl_ssiOptionDesc.Text = resources.GetString("lbl_ssiOptionDesc.Text")
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.LV_Rules)
        Me.TabPage2.Controls.Add(Me.ToolStrip1)
        Me.TabPage2.Controls.Add(Me.GB_ruleConfig)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(679, 376)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Filter Settings"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'LV_Rules
        '
        Me.LV_Rules.CheckBoxes = True
        Me.LV_Rules.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.cl_type, Me.cl_Find, Me.cl_replaceWith})
        Me.LV_Rules.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LV_Rules.FullRowSelect = True
        Me.LV_Rules.GridLines = True
        Me.LV_Rules.HideSelection = False
        Me.LV_Rules.Location = New System.Drawing.Point(3, 28)
        Me.LV_Rules.MultiSelect = False
        Me.LV_Rules.Name = "LV_Rules"
        Me.LV_Rules.Size = New System.Drawing.Size(673, 212)
        Me.LV_Rules.TabIndex = 0
        Me.LV_Rules.UseCompatibleStateImageBehavior = False
        Me.LV_Rules.View = System.Windows.Forms.View.Details
        '
        'cl_type
        '
        Me.cl_type.Text = "Type"
        Me.cl_type.Width = 120
        '
        'cl_Find
        '
        Me.cl_Find.Text = "Find/Ban/Pattern"
        Me.cl_Find.Width = 120
        '
        'cl_replaceWith
        '
        Me.cl_replaceWith.Text = "Replace With"
        Me.cl_replaceWith.Width = 120
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.add_rule, Me.del_rule})
        Me.ToolStrip1.Location = New System.Drawing.Point(3, 3)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(673, 25)
        Me.ToolStrip1.TabIndex = 2
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'add_rule
        '
        Me.add_rule.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.add_rule.Image = CType(resources.GetObject("add_rule.Image"), System.Drawing.Image)
        Me.add_rule.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.add_rule.Name = "add_rule"
        Me.add_rule.Size = New System.Drawing.Size(23, 22)
        Me.add_rule.Text = "ToolStripButton1"
        '
        'del_rule
        '
        Me.del_rule.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.del_rule.Enabled = False
        Me.del_rule.Image = CType(resources.GetObject("del_rule.Image"), System.Drawing.Image)
        Me.del_rule.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.del_rule.Name = "del_rule"
        Me.del_rule.Size = New System.Drawing.Size(23, 22)
        Me.del_rule.Text = "ToolStripButton1"
        '
        'GB_ruleConfig
        '
        Me.GB_ruleConfig.Controls.Add(Me.pnl_RuleVars)
        Me.GB_ruleConfig.Controls.Add(Me.Panel1)
        Me.GB_ruleConfig.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.GB_ruleConfig.Enabled = False
        Me.GB_ruleConfig.Location = New System.Drawing.Point(3, 240)
        Me.GB_ruleConfig.Name = "GB_ruleConfig"
        Me.GB_ruleConfig.Size = New System.Drawing.Size(673, 133)
        Me.GB_ruleConfig.TabIndex = 1
        Me.GB_ruleConfig.TabStop = False
        Me.GB_ruleConfig.Text = "Rule Settings"
        '
        'pnl_RuleVars
        '
        Me.pnl_RuleVars.Controls.Add(Me.pnl_DistortWord)
        Me.pnl_RuleVars.Controls.Add(Me.pnl_BanValue)
        Me.pnl_RuleVars.Controls.Add(Me.pnl_Replace)
        Me.pnl_RuleVars.Controls.Add(Me.pnl_banPattern)
        Me.pnl_RuleVars.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnl_RuleVars.Location = New System.Drawing.Point(143, 16)
        Me.pnl_RuleVars.Name = "pnl_RuleVars"
        Me.pnl_RuleVars.Size = New System.Drawing.Size(527, 114)
        Me.pnl_RuleVars.TabIndex = 2
        '
        'pnl_DistortWord
        '
        Me.pnl_DistortWord.ColumnCount = 2
        Me.pnl_DistortWord.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 19.95968!))
        Me.pnl_DistortWord.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 80.04032!))
        Me.pnl_DistortWord.Controls.Add(Me.Label14, 0, 0)
        Me.pnl_DistortWord.Controls.Add(Me.txt_DistortWord, 1, 0)
        Me.pnl_DistortWord.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnl_DistortWord.Location = New System.Drawing.Point(0, 0)
        Me.pnl_DistortWord.Name = "pnl_DistortWord"
        Me.pnl_DistortWord.RowCount = 1
        Me.pnl_DistortWord.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 45.61404!))
        Me.pnl_DistortWord.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 114.0!))
        Me.pnl_DistortWord.Size = New System.Drawing.Size(527, 114)
        Me.pnl_DistortWord.TabIndex = 1
        '
        'Label14
        '
        Me.Label14.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(3, 50)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(99, 13)
        Me.Label14.TabIndex = 0
        Me.Label14.Text = "Distort this word:"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_DistortWord
        '
        Me.txt_DistortWord.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_DistortWord.Location = New System.Drawing.Point(108, 47)
        Me.txt_DistortWord.Name = "txt_DistortWord"
        Me.txt_DistortWord.Size = New System.Drawing.Size(416, 20)
        Me.txt_DistortWord.TabIndex = 1
        '
        'pnl_BanValue
        '
        Me.pnl_BanValue.ColumnCount = 2
        Me.pnl_BanValue.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 19.95968!))
        Me.pnl_BanValue.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 80.04032!))
        Me.pnl_BanValue.Controls.Add(Me.Label3, 0, 0)
        Me.pnl_BanValue.Controls.Add(Me.txt_banValue, 1, 0)
        Me.pnl_BanValue.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnl_BanValue.Location = New System.Drawing.Point(0, 0)
        Me.pnl_BanValue.Name = "pnl_BanValue"
        Me.pnl_BanValue.RowCount = 1
        Me.pnl_BanValue.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 45.61404!))
        Me.pnl_BanValue.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 114.0!))
        Me.pnl_BanValue.Size = New System.Drawing.Size(527, 114)
        Me.pnl_BanValue.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(3, 50)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(99, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Ban this value:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_banValue
        '
        Me.txt_banValue.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_banValue.Location = New System.Drawing.Point(108, 47)
        Me.txt_banValue.Name = "txt_banValue"
        Me.txt_banValue.Size = New System.Drawing.Size(416, 20)
        Me.txt_banValue.TabIndex = 1
        '
        'pnl_Replace
        '
        Me.pnl_Replace.ColumnCount = 2
        Me.pnl_Replace.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 19.95968!))
        Me.pnl_Replace.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 80.04032!))
        Me.pnl_Replace.Controls.Add(Me.Label1, 0, 0)
        Me.pnl_Replace.Controls.Add(Me.Label2, 0, 1)
        Me.pnl_Replace.Controls.Add(Me.txt_find, 1, 0)
        Me.pnl_Replace.Controls.Add(Me.txt_replace, 1, 1)
        Me.pnl_Replace.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnl_Replace.Location = New System.Drawing.Point(0, 0)
        Me.pnl_Replace.Name = "pnl_Replace"
        Me.pnl_Replace.RowCount = 2
        Me.pnl_Replace.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 45.61404!))
        Me.pnl_Replace.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 54.38596!))
        Me.pnl_Replace.Size = New System.Drawing.Size(527, 114)
        Me.pnl_Replace.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(99, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Find:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(3, 76)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(99, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Replace with:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_find
        '
        Me.txt_find.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_find.Location = New System.Drawing.Point(108, 16)
        Me.txt_find.Name = "txt_find"
        Me.txt_find.Size = New System.Drawing.Size(416, 20)
        Me.txt_find.TabIndex = 1
        '
        'txt_replace
        '
        Me.txt_replace.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_replace.Location = New System.Drawing.Point(108, 73)
        Me.txt_replace.Name = "txt_replace"
        Me.txt_replace.Size = New System.Drawing.Size(416, 20)
        Me.txt_replace.TabIndex = 1
        '
        'pnl_banPattern
        '
        Me.pnl_banPattern.ColumnCount = 2
        Me.pnl_banPattern.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 23.52941!))
        Me.pnl_banPattern.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 76.47059!))
        Me.pnl_banPattern.Controls.Add(Me.Label5, 0, 0)
        Me.pnl_banPattern.Controls.Add(Me.txt_banPattern, 1, 0)
        Me.pnl_banPattern.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnl_banPattern.Location = New System.Drawing.Point(0, 0)
        Me.pnl_banPattern.Name = "pnl_banPattern"
        Me.pnl_banPattern.RowCount = 1
        Me.pnl_banPattern.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 45.61404!))
        Me.pnl_banPattern.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 114.0!))
        Me.pnl_banPattern.Size = New System.Drawing.Size(527, 114)
        Me.pnl_banPattern.TabIndex = 0
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(3, 37)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(117, 39)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Ban this pattern (VB Regular Explression 5.5):"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_banPattern
        '
        Me.txt_banPattern.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txt_banPattern.Location = New System.Drawing.Point(126, 3)
        Me.txt_banPattern.Multiline = True
        Me.txt_banPattern.Name = "txt_banPattern"
        Me.txt_banPattern.Size = New System.Drawing.Size(398, 108)
        Me.txt_banPattern.TabIndex = 1
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.TableLayoutPanel2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel1.Location = New System.Drawing.Point(3, 16)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(140, 114)
        Me.Panel1.TabIndex = 1
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.ruleType_DistortWord, 0, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.ruleType_BanPattern, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.ruleType_BanKey, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.ruleType_Replace, 0, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 4
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(140, 114)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'ruleType_DistortWord
        '
        Me.ruleType_DistortWord.AutoSize = True
        Me.ruleType_DistortWord.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ruleType_DistortWord.Location = New System.Drawing.Point(3, 87)
        Me.ruleType_DistortWord.Name = "ruleType_DistortWord"
        Me.ruleType_DistortWord.Size = New System.Drawing.Size(134, 24)
        Me.ruleType_DistortWord.TabIndex = 4
        Me.ruleType_DistortWord.TabStop = True
        Me.ruleType_DistortWord.Text = "Distort word"
        Me.ruleType_DistortWord.UseVisualStyleBackColor = True
        '
        'ruleType_BanPattern
        '
        Me.ruleType_BanPattern.AutoSize = True
        Me.ruleType_BanPattern.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ruleType_BanPattern.Location = New System.Drawing.Point(3, 31)
        Me.ruleType_BanPattern.Name = "ruleType_BanPattern"
        Me.ruleType_BanPattern.Size = New System.Drawing.Size(134, 22)
        Me.ruleType_BanPattern.TabIndex = 2
        Me.ruleType_BanPattern.TabStop = True
        Me.ruleType_BanPattern.Text = "Ban Value-Patterns"
        Me.ruleType_BanPattern.UseVisualStyleBackColor = True
        '
        'ruleType_BanKey
        '
        Me.ruleType_BanKey.AutoSize = True
        Me.ruleType_BanKey.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ruleType_BanKey.Location = New System.Drawing.Point(3, 59)
        Me.ruleType_BanKey.Name = "ruleType_BanKey"
        Me.ruleType_BanKey.Size = New System.Drawing.Size(134, 22)
        Me.ruleType_BanKey.TabIndex = 1
        Me.ruleType_BanKey.TabStop = True
        Me.ruleType_BanKey.Text = "Ban Values"
        Me.ruleType_BanKey.UseVisualStyleBackColor = True
        '
        'ruleType_Replace
        '
        Me.ruleType_Replace.AutoSize = True
        Me.ruleType_Replace.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ruleType_Replace.Location = New System.Drawing.Point(3, 3)
        Me.ruleType_Replace.Name = "ruleType_Replace"
        Me.ruleType_Replace.Size = New System.Drawing.Size(134, 22)
        Me.ruleType_Replace.TabIndex = 3
        Me.ruleType_Replace.TabStop = True
        Me.ruleType_Replace.Text = "Replace Values"
        Me.ruleType_Replace.UseVisualStyleBackColor = True
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.TableLayoutPanel8)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(679, 376)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "ASP pages"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel8
        '
        Me.TableLayoutPanel8.ColumnCount = 1
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel8.Controls.Add(Me.TableLayoutPanel9, 0, 1)
        Me.TableLayoutPanel8.Controls.Add(Me.LV_aspFiles, 0, 0)
        Me.TableLayoutPanel8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel8.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel8.Name = "TableLayoutPanel8"
        Me.TableLayoutPanel8.RowCount = 2
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 86.75676!))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 13.24324!))
        Me.TableLayoutPanel8.Size = New System.Drawing.Size(673, 370)
        Me.TableLayoutPanel8.TabIndex = 0
        '
        'TableLayoutPanel9
        '
        Me.TableLayoutPanel9.ColumnCount = 3
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.77605!))
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 49.22395!))
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 220.0!))
        Me.TableLayoutPanel9.Controls.Add(Me.cmb_FindAspFiles, 1, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.Button1, 0, 0)
        Me.TableLayoutPanel9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel9.Location = New System.Drawing.Point(3, 324)
        Me.TableLayoutPanel9.Name = "TableLayoutPanel9"
        Me.TableLayoutPanel9.RowCount = 1
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel9.Size = New System.Drawing.Size(667, 43)
        Me.TableLayoutPanel9.TabIndex = 2
        '
        'cmb_FindAspFiles
        '
        Me.cmb_FindAspFiles.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmb_FindAspFiles.Location = New System.Drawing.Point(229, 3)
        Me.cmb_FindAspFiles.Name = "cmb_FindAspFiles"
        Me.cmb_FindAspFiles.Size = New System.Drawing.Size(214, 37)
        Me.cmb_FindAspFiles.TabIndex = 0
        Me.cmb_FindAspFiles.Text = "Refresh"
        Me.cmb_FindAspFiles.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button1.Location = New System.Drawing.Point(3, 3)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(220, 37)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "Select all (not includefiles)"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'LV_aspFiles
        '
        Me.LV_aspFiles.CheckBoxes = True
        Me.LV_aspFiles.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2})
        Me.LV_aspFiles.ContextMenuStrip = Me.fileItemMenu
        Me.LV_aspFiles.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LV_aspFiles.FullRowSelect = True
        Me.LV_aspFiles.GridLines = True
        Me.LV_aspFiles.HideSelection = False
        Me.LV_aspFiles.Location = New System.Drawing.Point(3, 3)
        Me.LV_aspFiles.MultiSelect = False
        Me.LV_aspFiles.Name = "LV_aspFiles"
        Me.LV_aspFiles.Size = New System.Drawing.Size(667, 315)
        Me.LV_aspFiles.TabIndex = 1
        Me.LV_aspFiles.UseCompatibleStateImageBehavior = False
        Me.LV_aspFiles.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "File"
        Me.ColumnHeader1.Width = 400
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "is secured"
        Me.ColumnHeader2.Width = 200
        '
        'fileItemMenu
        '
        Me.fileItemMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ListIncludeFilesToolStripMenuItem, Me.OpenInNotepadToolStripMenuItem, Me.BrowseFolderToolStripMenuItem, Me.CheckEncodingToolStripMenuItem})
        Me.fileItemMenu.Name = "fileItemMenu"
        Me.fileItemMenu.Size = New System.Drawing.Size(164, 114)
        '
        'ListIncludeFilesToolStripMenuItem
        '
        Me.ListIncludeFilesToolStripMenuItem.Name = "ListIncludeFilesToolStripMenuItem"
        Me.ListIncludeFilesToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.ListIncludeFilesToolStripMenuItem.Text = "List include files"
        '
        'OpenInNotepadToolStripMenuItem
        '
        Me.OpenInNotepadToolStripMenuItem.Name = "OpenInNotepadToolStripMenuItem"
        Me.OpenInNotepadToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.OpenInNotepadToolStripMenuItem.Text = "Open in notepad"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 19.95968!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 80.04032!))
        Me.TableLayoutPanel1.Controls.Add(Me.Label4, 0, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(200, 100)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(3, 24)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(33, 52)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Ban this value:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBox2
        '
        Me.TextBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox2.Location = New System.Drawing.Point(42, 40)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(155, 20)
        Me.TextBox2.TabIndex = 1
        '
        'dia_openGlobalAsa
        '
        Me.dia_openGlobalAsa.FileName = "global.asa"
        Me.dia_openGlobalAsa.Filter = "Global.asa|global.asa"
        '
        'selectRootFolder
        '
        Me.selectRootFolder.RootFolder = System.Environment.SpecialFolder.MyComputer
        Me.selectRootFolder.ShowNewFolderButton = False
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton1.Text = "ToolStripButton1"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton2.Enabled = False
        Me.ToolStripButton2.Image = CType(resources.GetObject("ToolStripButton2.Image"), System.Drawing.Image)
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton2.Text = "ToolStripButton1"
        '
        'tbl_readme
        '
        Me.tbl_readme.ColumnCount = 1
        Me.tbl_readme.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tbl_readme.Controls.Add(Me.Label12, 0, 0)
        Me.tbl_readme.Controls.Add(Me.txt_readme, 0, 1)
        Me.tbl_readme.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbl_readme.Location = New System.Drawing.Point(0, 75)
        Me.tbl_readme.Name = "tbl_readme"
        Me.tbl_readme.RowCount = 2
        Me.tbl_readme.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.03125!))
        Me.tbl_readme.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 92.96875!))
        Me.tbl_readme.Size = New System.Drawing.Size(687, 402)
        Me.tbl_readme.TabIndex = 2
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(3, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(681, 28)
        Me.Label12.TabIndex = 0
        Me.Label12.Text = "Please read:"
        '
        'txt_readme
        '
        Me.txt_readme.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txt_readme.Location = New System.Drawing.Point(3, 31)
        Me.txt_readme.Multiline = True
        Me.txt_readme.Name = "txt_readme"
        Me.txt_readme.ReadOnly = True
        Me.txt_readme.Size = New System.Drawing.Size(681, 368)
        Me.txt_readme.TabIndex = 1
        '
        'TableLayoutPanel18
        '
        Me.TableLayoutPanel18.ColumnCount = 1
        Me.TableLayoutPanel18.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel18.Controls.Add(Me.TableLayoutPanel19, 0, 0)
        Me.TableLayoutPanel18.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.TableLayoutPanel18.Location = New System.Drawing.Point(0, 477)
        Me.TableLayoutPanel18.Name = "TableLayoutPanel18"
        Me.TableLayoutPanel18.RowCount = 1
        Me.TableLayoutPanel18.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel18.Size = New System.Drawing.Size(687, 49)
        Me.TableLayoutPanel18.TabIndex = 3
        '
        'TableLayoutPanel19
        '
        Me.TableLayoutPanel19.ColumnCount = 1
        Me.TableLayoutPanel19.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel19.Controls.Add(Me.btn_save, 0, 0)
        Me.TableLayoutPanel19.Dock = System.Windows.Forms.DockStyle.Right
        Me.TableLayoutPanel19.Location = New System.Drawing.Point(576, 6)
        Me.TableLayoutPanel19.Margin = New System.Windows.Forms.Padding(6)
        Me.TableLayoutPanel19.Name = "TableLayoutPanel19"
        Me.TableLayoutPanel19.RowCount = 1
        Me.TableLayoutPanel19.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel19.Size = New System.Drawing.Size(105, 37)
        Me.TableLayoutPanel19.TabIndex = 0
        '
        'btn_save
        '
        Me.btn_save.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btn_save.Location = New System.Drawing.Point(3, 3)
        Me.btn_save.Name = "btn_save"
        Me.btn_save.Size = New System.Drawing.Size(99, 31)
        Me.btn_save.TabIndex = 0
        Me.btn_save.Text = "Save changes"
        Me.btn_save.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 2
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 19.95968!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 80.04032!))
        Me.TableLayoutPanel3.Controls.Add(Me.Label13, 0, 0)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 1
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(200, 100)
        Me.TableLayoutPanel3.TabIndex = 0
        '
        'Label13
        '
        Me.Label13.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(3, 24)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(33, 52)
        Me.Label13.TabIndex = 0
        Me.Label13.Text = "Ban this value:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBox1
        '
        Me.TextBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox1.Location = New System.Drawing.Point(22, 24)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(74, 20)
        Me.TextBox1.TabIndex = 1
        '
        'BrowseFolderToolStripMenuItem
        '
        Me.BrowseFolderToolStripMenuItem.Name = "BrowseFolderToolStripMenuItem"
        Me.BrowseFolderToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.BrowseFolderToolStripMenuItem.Text = "Browse Folder"
        '
        'CheckEncodingToolStripMenuItem
        '
        Me.CheckEncodingToolStripMenuItem.Name = "CheckEncodingToolStripMenuItem"
        Me.CheckEncodingToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.CheckEncodingToolStripMenuItem.Text = "Check encoding"
        '
        'mainFrm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(687, 526)
        Me.Controls.Add(Me.tab_export)
        Me.Controls.Add(Me.tbl_readme)
        Me.Controls.Add(Me.GB_genereal)
        Me.Controls.Add(Me.TableLayoutPanel18)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "mainFrm"
        Me.Text = "SecureRequest Configurator"
        Me.GB_genereal.ResumeLayout(False)
        Me.TableLayoutPanel10.ResumeLayout(False)
        Me.TableLayoutPanel10.PerformLayout()
        Me.tab_export.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TableLayoutPanel11.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.TableLayoutPanel14.ResumeLayout(False)
        Me.TableLayoutPanel14.PerformLayout()
        Me.TableLayoutPanel15.ResumeLayout(False)
        Me.TableLayoutPanel15.PerformLayout()
        Me.TableLayoutPanel16.ResumeLayout(False)
        Me.TableLayoutPanel16.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.TableLayoutPanel12.ResumeLayout(False)
        Me.TableLayoutPanel12.PerformLayout()
        Me.TableLayoutPanel17.ResumeLayout(False)
        Me.TableLayoutPanel17.PerformLayout()
        Me.TableLayoutPanel13.ResumeLayout(False)
        Me.TableLayoutPanel13.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.GB_ruleConfig.ResumeLayout(False)
        Me.pnl_RuleVars.ResumeLayout(False)
        Me.pnl_DistortWord.ResumeLayout(False)
        Me.pnl_DistortWord.PerformLayout()
        Me.pnl_BanValue.ResumeLayout(False)
        Me.pnl_BanValue.PerformLayout()
        Me.pnl_Replace.ResumeLayout(False)
        Me.pnl_Replace.PerformLayout()
        Me.pnl_banPattern.ResumeLayout(False)
        Me.pnl_banPattern.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TableLayoutPanel8.ResumeLayout(False)
        Me.TableLayoutPanel9.ResumeLayout(False)
        Me.fileItemMenu.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.tbl_readme.ResumeLayout(False)
        Me.tbl_readme.PerformLayout()
        Me.TableLayoutPanel18.ResumeLayout(False)
        Me.TableLayoutPanel19.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
