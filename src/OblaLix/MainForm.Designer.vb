Namespace OblaLix
Partial Class MainForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents mydirectoriesTreeView As TreeView
    Friend WithEvents FolderBrowserDialog1 As FolderBrowserDialog
    Friend WithEvents outputListView As ListView
    Friend WithEvents outputTabControl As TabControl
    Friend WithEvents folderviewTabPage As TabPage
    Friend WithEvents analysefilesButton As Button
    Friend WithEvents compileFilesBackgroundWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents tableviewTabPage As TabPage
    Friend WithEvents mainDataGridView As DataGridView
    Friend WithEvents foldersizeComboBox As ComboBox
    Friend WithEvents upfolderButton As Button
    Friend WithEvents treeviewTabPage As TabPage
    Friend WithEvents outputTreeView As TreeView
    Friend WithEvents treeresultListView As ListView
    Friend WithEvents mydirectoriesGroupBox As GroupBox
    Friend WithEvents directoryfilesTabControl As TabControl
    Friend WithEvents AvailablefilesTabPage As TabPage
    Friend WithEvents availablefilesListView As ListView
    Friend WithEvents selectedfilesTabPage As TabPage
    Friend WithEvents selectedfilesListBox As ListBox
    Friend WithEvents mainGroupBox As GroupBox
    Friend WithEvents availablefileBackgroundWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents loadavialableimagesProgressBar As ProgressBar
    Friend WithEvents copyfilesButton As Button
    Friend WithEvents copyfilesBackgroundWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents reporttotaldirectoriesLabel As Label
    Friend WithEvents reporttotalfilesLabel As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents rightclickContextMenuStrip As ContextMenuStrip
    Friend WithEvents cutToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents copyToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents renameToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
End Class
End Namespace
