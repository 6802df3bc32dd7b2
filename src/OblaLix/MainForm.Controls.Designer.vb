Imports Microsoft.WindowsAPICodePack.Shell.PropertySystem
Imports Microsoft.VisualBasic.ApplicationServices
Imports Microsoft
Imports Microsoft.Win32
Imports System.ComponentModel
Imports System.Security.Cryptography
Imports System.Runtime.InteropServices
Imports System.Runtime.CompilerServices

Namespace OblaLix
<ComVisible(True)>
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private _components As System.ComponentModel.IContainer

    Friend WithEvents propertiesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pasteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents deleteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CutToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PasteToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RenameToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents mainPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents copyGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents selectdestnationButton As System.Windows.Forms.Button
    Friend WithEvents FolderBrowserDialog2 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents totalsizeLabel As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents drivecapacityLabel As System.Windows.Forms.Label
    Friend WithEvents drivetypeLabel As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents level3ComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents resortButton As System.Windows.Forms.Button
    Friend WithEvents level2ComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents level1ComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents folderMenuStrip As System.Windows.Forms.MenuStrip
    Friend WithEvents sortedtreeBackgroundWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents loadtreeresultsProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents checkduplicatesBackgroundWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents loadfolderlistviewProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents sortedfolderBackgroundWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents mediadetailsGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents directoriesBackgroundWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents loadingdirectoriesLabel As System.Windows.Forms.Label
    Friend WithEvents loadingPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents changedirectoryButton As System.Windows.Forms.Button
    Friend WithEvents loadingdirectoriesPanel As System.Windows.Forms.Panel
    Friend WithEvents canceltreeloadLinkLabel As System.Windows.Forms.LinkLabel
    Friend WithEvents getfilesBackgroundWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents duplicatesTabPage As System.Windows.Forms.TabPage
    Friend WithEvents duplicatesDataGridView As System.Windows.Forms.DataGridView
    Friend WithEvents duplicatecountLinkLabel As System.Windows.Forms.LinkLabel
    Friend WithEvents ViewInTreeViewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewInFolderViewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents treeloadingPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents folderloadinggifPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ViewInTreeViewToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewInFolderViewToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents duplicatefreeLabel As System.Windows.Forms.Label
    Friend WithEvents advancedoptionsbutton As System.Windows.Forms.Button
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PreferencesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents trialLabel As System.Windows.Forms.Label
    Friend WithEvents mediadetailsDataGridView As System.Windows.Forms.DataGridView
    Friend WithEvents ActivateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents buyoblalixButton As System.Windows.Forms.Button
    Friend WithEvents Optionsgroupbox As System.Windows.Forms.GroupBox
    Friend WithEvents copyreportTabPage As System.Windows.Forms.TabPage
    Friend WithEvents copyreportDataGridView As System.Windows.Forms.DataGridView
    Friend WithEvents deletefilesBackgroundWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents destinationTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents selecteddirectoriesTabPage As System.Windows.Forms.TabPage
    Friend WithEvents selecteddirectoriesListBox As System.Windows.Forms.ListBox
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents SplitContainer3 As System.Windows.Forms.SplitContainer
    Friend WithEvents filesearchTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button

#Region "Variables"
    Private _activeListView As ListView
    Private _rootDirectoryNode As TreeNode

#End Region

End Class

End Namespace
