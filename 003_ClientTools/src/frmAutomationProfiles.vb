' Holds the designer-side declarations for a Windows Forms window that manages automation profiles
' through toolbars, context menus, list views, help links and panels. Each control field is
' declared WithEvents so event handlers elsewhere in the partial class can attach with Handles
' clauses. The constructor must call InitializeComponent before any control field is touched,
' because every field here starts as Nothing. Dispose releases the component container first and
' then hands off to the base form.
Imports CALSANEX.XIA.Automation
Imports CALSANEX.XIA.Automation.Tasks
Imports CALSANEX.XIA.Automation.Tasks.FileSystem
Imports CALSANEX.XIA.Automation.Tasks.Base
Imports System.Windows.Forms.TreeView
Imports System.DirectoryServices

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmAutomationProfiles
  Inherits System.Windows.Forms.Form

  'Required by the Windows Form Designer
  Private components As System.ComponentModel.IContainer

  ''' <summary>
  ''' WithEvents fields raise no events until an instance is assigned, so reassigning one of them
  ''' moves its Handles-bound handlers over to the new control.
  ''' </summary>
  Friend WithEvents tsCopyProfile As System.Windows.Forms.ToolStripButton
  Friend WithEvents toolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
  Friend WithEvents tsHelp As System.Windows.Forms.ToolStripButton
  Friend WithEvents ctxmTask_CreateOUTask As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents ctxmTask_GroupCreateTask As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents ctxm_ApplicationTask As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents ctxmTask_EmailTask As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents ctxmTask_CopyMoveDirectoryTask As System.Windows.Forms.ToolStripMenuItem
  ''' <summary>
  ''' These two column headers belong to this list view only if they are added to its Columns
  ''' collection during initialization; declaring them here does not attach them.
  ''' </summary>
  Friend WithEvents lstvAccessControls As System.Windows.Forms.ListView
  Friend WithEvents COLUserAccount As System.Windows.Forms.ColumnHeader
  Friend WithEvents COLPermission As System.Windows.Forms.ColumnHeader
  Friend WithEvents mnuHelp_Contents As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
  Friend WithEvents SplitterMaster As System.Windows.Forms.SplitContainer
  ''' <summary>
  ''' The three column headers declared after this list view are separate fields, so any code
  ''' reading item subitems depends on the order in which the columns are added.
  ''' </summary>
  Friend WithEvents lvVariables As System.Windows.Forms.ListView
  Friend WithEvents VariableName As System.Windows.Forms.ColumnHeader
  Friend WithEvents VariableDisplayName As System.Windows.Forms.ColumnHeader
  Friend WithEvents HiddenVariable As System.Windows.Forms.ColumnHeader
  ''' <summary>
  ''' The menu items that follow are fields in their own right, so handlers can reach them directly
  ''' without searching the menu's Items collection.
  ''' </summary>
  Friend WithEvents ctxmProfiles As System.Windows.Forms.ContextMenuStrip
  Friend WithEvents ctxmProfiles_New As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents ctxmProfiles_Copy As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents ctxmProfiles_Rename As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
  Friend WithEvents ctxmProfiles_Delete As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents ToolStripMenuItem15 As System.Windows.Forms.ToolStripSeparator
  Friend WithEvents ctxmProfiles_Properties As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents panelAutomationProfiles As System.Windows.Forms.Panel
  Friend WithEvents Panel1 As System.Windows.Forms.Panel
  Friend WithEvents Label4 As System.Windows.Forms.Label
  Friend WithEvents lnkHelpAutomationProfiles As System.Windows.Forms.LinkLabel
  Friend WithEvents pbHelpAutomationProfiles As System.Windows.Forms.PictureBox
  Friend WithEvents lnkCreateAutomationProfile As System.Windows.Forms.LinkLabel
  Friend WithEvents pbCreateAutomationProfile As System.Windows.Forms.PictureBox
  Friend WithEvents panelMasterTitle As System.Windows.Forms.Panel
  Friend WithEvents Label2 As System.Windows.Forms.Label
  Friend WithEvents Label1 As System.Windows.Forms.Label
  Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
  Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
  Friend WithEvents ctxmVariables_FindReferences As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents ToolStripMenuItem8 As System.Windows.Forms.ToolStripSeparator
  Friend WithEvents panelAutomationProfile As System.Windows.Forms.Panel
  Friend WithEvents Panel3 As System.Windows.Forms.Panel
  Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
  Friend WithEvents Label3 As System.Windows.Forms.Label
  Friend WithEvents lnkHelpAutomationProfile As System.Windows.Forms.LinkLabel
  Friend WithEvents pbHelpAutomationProfile As System.Windows.Forms.PictureBox
  Friend WithEvents lnkConfigureAutomationProfile As System.Windows.Forms.LinkLabel
  Friend WithEvents pbConfigureAutomationProfile As System.Windows.Forms.PictureBox
  Friend WithEvents Panel4 As System.Windows.Forms.Panel
  Friend WithEvents Label5 As System.Windows.Forms.Label
  Friend WithEvents Label6 As System.Windows.Forms.Label
  Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
  Friend WithEvents ctxmTask_VariableSetTask As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents ctxmTask_VariableSubStringTask As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents ctxmTask_PlugInTask As System.Windows.Forms.ToolStripMenuItem
  ''' <summary>
  ''' A HelpProvider only shows help for controls that have been registered with it, so declaring it
  ''' alone links no control to any help content.
  ''' </summary>
  Friend WithEvents XIAHelp As System.Windows.Forms.HelpProvider
  Friend WithEvents mnuFile_ImportConfiguration As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents ctxmTask_PauseTask As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents ctxmTask_PasswordResetTask As System.Windows.Forms.ToolStripMenuItem

  ''' <summary>
  ''' These two tree nodes are private fields without WithEvents and start as Nothing, so any code
  ''' reading them must first check that they have been assigned.
  ''' </summary>
  Dim nodProfiles As System.Windows.Forms.TreeNode
  Dim nodProfile As System.Windows.Forms.TreeNode

  ''' <summary>
  ''' InitializeComponent has to run first so the controls and the components container exist before
  ''' any other setup code uses them.
  ''' </summary>
  Public Sub New()

    ' This call is required by the Windows Form Designer.
    InitializeComponent()

  End Sub

  'Form overrides dispose to clean up the component list.
  <System.Diagnostics.DebuggerNonUserCode()> _
  Protected Overrides Sub Dispose(ByVal disposing As Boolean)
    ' The components container stays Nothing when no designer component needed it, so the check
    ' prevents a null reference. When disposing is False, as during finalization, managed cleanup
    ' is skipped.
    If disposing AndAlso components IsNot Nothing Then
      components.Dispose()
    End If
    ' The base call runs on both paths, so the form's window handle and child controls are
    ' released even when there is no components container.
    MyBase.Dispose(disposing)
  End Sub

End Class
