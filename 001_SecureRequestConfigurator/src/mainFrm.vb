' Declares the controls of the main window and the fields that hold its form-level state, such as
' the selected list item, several XML documents, a root path, flags and a worker object. The
' constructor builds the controls through InitializeComponent, and Dispose releases the component
' container before handing off to the base form.
Imports System.Xml
Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class mainFrm
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The WithEvents declarations let Handles clauses on this class attach to these controls'
    ''' events. Each field stays Nothing until InitializeComponent assigns it.
    ''' </summary>
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents TableLayoutPanel16 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txt_domain As System.Windows.Forms.TextBox
    Friend WithEvents btn_addKey As System.Windows.Forms.Button
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents btn_addKeyEntry As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_DelKeyEntry As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbl_readme As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txt_readme As System.Windows.Forms.TextBox
    Friend WithEvents TableLayoutPanel17 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents RB_ConfigIncfile As System.Windows.Forms.RadioButton
    Friend WithEvents RB_ConfigGlobalasa As System.Windows.Forms.RadioButton
    Friend WithEvents TableLayoutPanel18 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel19 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btn_save As System.Windows.Forms.Button
    Friend WithEvents cmb_FindAspFiles As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents pnl_DistortWord As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txt_DistortWord As System.Windows.Forms.TextBox
    Friend WithEvents ruleType_DistortWord As System.Windows.Forms.RadioButton
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents fileItemMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ListIncludeFilesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenInNotepadToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BrowseFolderToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CheckEncodingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' A class-level Dim is Private, so these fields are shared only by the form's own methods.
    ''' Fields without an initializer start as Nothing.
    ''' </summary>
    Dim selectedRule As ListViewItem
    Dim settingsXml As XmlDocument
    Dim _preventTextUpdate As Boolean = False
    Dim _currRootPath As String
    Dim _currFileXml As XmlDocument
    Dim _currDefinition As XmlDocument
    ''' <summary>
    ''' _useGlobalAsa starts True while the two other flags start False.
    ''' </summary>
    Dim _useGlobalAsa As Boolean = True
    ''' <summary>
    ''' Unlike its neighbours, _dontUseSSI is Public, so code outside the form can read and change
    ''' it.
    ''' </summary>
    Public _dontUseSSI As Boolean = False
    Dim _worker As workerClass

    ''' <summary>
    ''' InitializeComponent must run first, because before it every control field is Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base form's cleanup run even if disposing the container
        ' throws.
        Try
            ' When disposing is False, no managed objects are touched. components is checked
            ' because it can be Nothing.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
