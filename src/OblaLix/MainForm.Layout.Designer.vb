Namespace OblaLix
Partial Class MainForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CutToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PasteToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.RenameToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ViewInTreeViewToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewInFolderViewToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.PreferencesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowPromptToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FeedbackToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ActivateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.rightclickContextMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me._components)
        Me.cutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.copyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.pasteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.renameToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.deleteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.propertiesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewInTreeViewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewInFolderViewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.InsertToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.changedirectoryButton = New System.Windows.Forms.Button()
        Me.prompt1panel = New System.Windows.Forms.PictureBox()
        Me.mydirectoriesGroupBox = New System.Windows.Forms.GroupBox()
        Me.analysefilesButton = New System.Windows.Forms.Button()
        Me.prompt2panel = New System.Windows.Forms.PictureBox()
        Me.prompt3panel = New System.Windows.Forms.PictureBox()
        Me.mydirectoriesTreeView = New System.Windows.Forms.TreeView()
        Me.directoryfilesTabControl = New System.Windows.Forms.TabControl()
        Me.AvailablefilesTabPage = New System.Windows.Forms.TabPage()
        Me.availablefilesListView = New System.Windows.Forms.ListView()
        Me.loadavialableimagesProgressBar = New System.Windows.Forms.ProgressBar()
        Me.selectedfilesTabPage = New System.Windows.Forms.TabPage()
        Me.selectedfilesListBox = New System.Windows.Forms.ListBox()
        Me.selecteddirectoriesTabPage = New System.Windows.Forms.TabPage()
        Me.selecteddirectoriesListBox = New System.Windows.Forms.ListBox()
        Me.loadingdirectoriesPanel = New System.Windows.Forms.Panel()
        Me.loadingPictureBox = New System.Windows.Forms.PictureBox()
        Me.loadingdirectoriesLabel = New System.Windows.Forms.Label()
        Me.canceltreeloadLinkLabel = New System.Windows.Forms.LinkLabel()
        Me.Optionsgroupbox = New System.Windows.Forms.GroupBox()
        Me.advancedoptionsbutton = New System.Windows.Forms.Button()
        Me.buyoblalixButton = New System.Windows.Forms.Button()
        Me.trialLabel = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.level1ComboBox = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.level2ComboBox = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.level3ComboBox = New System.Windows.Forms.ComboBox()
        Me.resortButton = New System.Windows.Forms.Button()
        Me.refreshingLabel = New System.Windows.Forms.Label()
        Me.sortpromptpanel = New System.Windows.Forms.PictureBox()
        Me.mainGroupBox = New System.Windows.Forms.GroupBox()
        Me.outputTabControl = New System.Windows.Forms.TabControl()
        Me.treeviewTabPage = New System.Windows.Forms.TabPage()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.outputTreeView = New System.Windows.Forms.TreeView()
        Me.treeviewpromptpanel = New System.Windows.Forms.PictureBox()
        Me.treeresultListView = New System.Windows.Forms.ListView()
        Me.thumbnailsizeComboBox = New System.Windows.Forms.ComboBox()
        Me.loadtreeresultsProgressBar = New System.Windows.Forms.ProgressBar()
        Me.treeloadingPictureBox = New System.Windows.Forms.PictureBox()
        Me.folderviewTabPage = New System.Windows.Forms.TabPage()
        Me.outputListView = New System.Windows.Forms.ListView()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.folderMenuStrip = New System.Windows.Forms.MenuStrip()
        Me.folderloadinggifPictureBox = New System.Windows.Forms.PictureBox()
        Me.loadfolderlistviewProgressBar = New System.Windows.Forms.ProgressBar()
        Me.foldersizeComboBox = New System.Windows.Forms.ComboBox()
        Me.upfolderButton = New System.Windows.Forms.Button()
        Me.tableviewTabPage = New System.Windows.Forms.TabPage()
        Me.mainDataGridView = New System.Windows.Forms.DataGridView()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.filesearchTextBox = New System.Windows.Forms.TextBox()
        Me.duplicatesTabPage = New System.Windows.Forms.TabPage()
        Me.duplicatesDataGridView = New System.Windows.Forms.DataGridView()
        Me.copyreportTabPage = New System.Windows.Forms.TabPage()
        Me.copyreportDataGridView = New System.Windows.Forms.DataGridView()
        Me.mediadetailsGroupBox = New System.Windows.Forms.GroupBox()
        Me.mediadetailsDataGridView = New System.Windows.Forms.DataGridView()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.mainPictureBox = New System.Windows.Forms.PictureBox()
        Me.copyGroupBox = New System.Windows.Forms.GroupBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.reporttotalfilesLabel = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.reporttotaldirectoriesLabel = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.duplicatecountLinkLabel = New System.Windows.Forms.LinkLabel()
        Me.duplicatefreeLabel = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.totalsizeLabel = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.destinationTextBox = New System.Windows.Forms.TextBox()
        Me.selectdestnationButton = New System.Windows.Forms.Button()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.drivetypeLabel = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.drivecapacityLabel = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.copyfilesButton = New System.Windows.Forms.Button()
        Me.deleteoldfilesLinkLabel = New System.Windows.Forms.LinkLabel()
        Me.helloWebBrowser = New System.Windows.Forms.WebBrowser()
        Me.directoriesBackgroundWorker = New System.ComponentModel.BackgroundWorker()
        Me.getfilesBackgroundWorker = New System.ComponentModel.BackgroundWorker()
        Me.availablefileBackgroundWorker = New System.ComponentModel.BackgroundWorker()
        Me.compileFilesBackgroundWorker = New System.ComponentModel.BackgroundWorker()
        Me.sortedtreeBackgroundWorker = New System.ComponentModel.BackgroundWorker()
        Me.sortedfolderBackgroundWorker = New System.ComponentModel.BackgroundWorker()
        Me.checkduplicatesBackgroundWorker = New System.ComponentModel.BackgroundWorker()
        Me.copyfilesBackgroundWorker = New System.ComponentModel.BackgroundWorker()
        Me.deletefilesBackgroundWorker = New System.ComponentModel.BackgroundWorker()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        CType(Me.prompt1panel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.mydirectoriesGroupBox.SuspendLayout()
        CType(Me.prompt2panel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.prompt3panel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.directoryfilesTabControl.SuspendLayout()
        Me.AvailablefilesTabPage.SuspendLayout()
        Me.selectedfilesTabPage.SuspendLayout()
        Me.selecteddirectoriesTabPage.SuspendLayout()
        Me.loadingdirectoriesPanel.SuspendLayout()
        CType(Me.loadingPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Optionsgroupbox.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.sortpromptpanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.mainGroupBox.SuspendLayout()
        Me.outputTabControl.SuspendLayout()
        Me.treeviewTabPage.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.treeviewpromptpanel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.treeloadingPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.folderviewTabPage.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.folderloadinggifPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tableviewTabPage.SuspendLayout()
        CType(Me.mainDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.duplicatesTabPage.SuspendLayout()
        CType(Me.duplicatesDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.copyreportTabPage.SuspendLayout()
        CType(Me.copyreportDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.mediadetailsGroupBox.SuspendLayout()
        CType(Me.mediadetailsDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        CType(Me.mainPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.copyGroupBox.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.rightclickContextMenuStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.EditToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1264, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenToolStripMenuItem, Me.SaveToolStripMenuItem, Me.ToolStripSeparator6, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "&File"
        '
        'OpenToolStripMenuItem
        '
        Me.OpenToolStripMenuItem.Name = "OpenToolStripMenuItem"
        Me.OpenToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.OpenToolStripMenuItem.Text = "&Open..."
        '
        'SaveToolStripMenuItem
        '
        Me.SaveToolStripMenuItem.Name = "SaveToolStripMenuItem"
        Me.SaveToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.SaveToolStripMenuItem.Text = "&Save..."
        Me.SaveToolStripMenuItem.Enabled = False
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(177, 6)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.ExitToolStripMenuItem.Text = "E&xit"
        '
        'EditToolStripMenuItem
        '
        Me.EditToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CutToolStripMenuItem1, Me.CopyToolStripMenuItem1, Me.PasteToolStripMenuItem1, Me.ToolStripSeparator4, Me.RenameToolStripMenuItem1, Me.DeleteToolStripMenuItem1, Me.ToolStripSeparator5, Me.ViewInTreeViewToolStripMenuItem1, Me.ViewInFolderViewToolStripMenuItem1, Me.ToolStripSeparator7, Me.PreferencesToolStripMenuItem})
        Me.EditToolStripMenuItem.Name = "EditToolStripMenuItem"
        Me.EditToolStripMenuItem.Size = New System.Drawing.Size(39, 20)
        Me.EditToolStripMenuItem.Text = "&Edit"
        '
        'CutToolStripMenuItem1
        '
        Me.CutToolStripMenuItem1.Name = "CutToolStripMenuItem1"
        Me.CutToolStripMenuItem1.Size = New System.Drawing.Size(180, 22)
        Me.CutToolStripMenuItem1.Text = "Cu&t"
        '
        'CopyToolStripMenuItem1
        '
        Me.CopyToolStripMenuItem1.Name = "CopyToolStripMenuItem1"
        Me.CopyToolStripMenuItem1.Size = New System.Drawing.Size(180, 22)
        Me.CopyToolStripMenuItem1.Text = "&Copy"
        '
        'PasteToolStripMenuItem1
        '
        Me.PasteToolStripMenuItem1.Name = "PasteToolStripMenuItem1"
        Me.PasteToolStripMenuItem1.Size = New System.Drawing.Size(180, 22)
        Me.PasteToolStripMenuItem1.Text = "&Paste"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(177, 6)
        '
        'RenameToolStripMenuItem1
        '
        Me.RenameToolStripMenuItem1.Name = "RenameToolStripMenuItem1"
        Me.RenameToolStripMenuItem1.Size = New System.Drawing.Size(180, 22)
        Me.RenameToolStripMenuItem1.Text = "&Rename"
        '
        'DeleteToolStripMenuItem1
        '
        Me.DeleteToolStripMenuItem1.Name = "DeleteToolStripMenuItem1"
        Me.DeleteToolStripMenuItem1.Size = New System.Drawing.Size(180, 22)
        Me.DeleteToolStripMenuItem1.Text = "&Delete"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(177, 6)
        '
        'ViewInTreeViewToolStripMenuItem1
        '
        Me.ViewInTreeViewToolStripMenuItem1.Name = "ViewInTreeViewToolStripMenuItem1"
        Me.ViewInTreeViewToolStripMenuItem1.Size = New System.Drawing.Size(180, 22)
        Me.ViewInTreeViewToolStripMenuItem1.Text = "View in tree view"
        '
        'ViewInFolderViewToolStripMenuItem1
        '
        Me.ViewInFolderViewToolStripMenuItem1.Name = "ViewInFolderViewToolStripMenuItem1"
        Me.ViewInFolderViewToolStripMenuItem1.Size = New System.Drawing.Size(180, 22)
        Me.ViewInFolderViewToolStripMenuItem1.Text = "View in folder view"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(177, 6)
        '
        'PreferencesToolStripMenuItem
        '
        Me.PreferencesToolStripMenuItem.Name = "PreferencesToolStripMenuItem"
        Me.PreferencesToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.PreferencesToolStripMenuItem.Text = "Pr&eferences..."
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ShowPromptToolStripMenuItem1, Me.AboutToolStripMenuItem, Me.FeedbackToolStripMenuItem, Me.ActivateToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.HelpToolStripMenuItem.Text = "&Help"
        '
        'ShowPromptToolStripMenuItem1
        '
        Me.ShowPromptToolStripMenuItem1.Name = "ShowPromptToolStripMenuItem1"
        Me.ShowPromptToolStripMenuItem1.Size = New System.Drawing.Size(180, 22)
        Me.ShowPromptToolStripMenuItem1.Text = "Show prompts"
        Me.ShowPromptToolStripMenuItem1.Enabled = False
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.AboutToolStripMenuItem.Text = "&About..."
        '
        'FeedbackToolStripMenuItem
        '
        Me.FeedbackToolStripMenuItem.Name = "FeedbackToolStripMenuItem"
        Me.FeedbackToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.FeedbackToolStripMenuItem.Text = "Feedback..."
        '
        'ActivateToolStripMenuItem
        '
        Me.ActivateToolStripMenuItem.Name = "ActivateToolStripMenuItem"
        Me.ActivateToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.ActivateToolStripMenuItem.Text = "Activate..."
        '
        'rightclickContextMenuStrip
        '
        Me.rightclickContextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cutToolStripMenuItem, Me.copyToolStripMenuItem, Me.pasteToolStripMenuItem, Me.ToolStripSeparator1, Me.renameToolStripMenuItem, Me.deleteToolStripMenuItem, Me.ToolStripSeparator2, Me.propertiesToolStripMenuItem, Me.ViewInTreeViewToolStripMenuItem, Me.ViewInFolderViewToolStripMenuItem, Me.ToolStripSeparator3, Me.InsertToolStripMenuItem})
        Me.rightclickContextMenuStrip.Name = "rightclickContextMenuStrip"
        Me.rightclickContextMenuStrip.Size = New System.Drawing.Size(181, 220)
        '
        'cutToolStripMenuItem
        '
        Me.cutToolStripMenuItem.Name = "cutToolStripMenuItem"
        Me.cutToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.cutToolStripMenuItem.Text = "Cu&t"
        '
        'copyToolStripMenuItem
        '
        Me.copyToolStripMenuItem.Name = "copyToolStripMenuItem"
        Me.copyToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.copyToolStripMenuItem.Text = "&Copy"
        '
        'pasteToolStripMenuItem
        '
        Me.pasteToolStripMenuItem.Name = "pasteToolStripMenuItem"
        Me.pasteToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.pasteToolStripMenuItem.Text = "&Paste"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(177, 6)
        '
        'renameToolStripMenuItem
        '
        Me.renameToolStripMenuItem.Name = "renameToolStripMenuItem"
        Me.renameToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.renameToolStripMenuItem.Text = "&Rename"
        '
        'deleteToolStripMenuItem
        '
        Me.deleteToolStripMenuItem.Name = "deleteToolStripMenuItem"
        Me.deleteToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.deleteToolStripMenuItem.Text = "&Delete"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(177, 6)
        '
        'propertiesToolStripMenuItem
        '
        Me.propertiesToolStripMenuItem.Name = "propertiesToolStripMenuItem"
        Me.propertiesToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.propertiesToolStripMenuItem.Text = "P&roperties"
        '
        'ViewInTreeViewToolStripMenuItem
        '
        Me.ViewInTreeViewToolStripMenuItem.Name = "ViewInTreeViewToolStripMenuItem"
        Me.ViewInTreeViewToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.ViewInTreeViewToolStripMenuItem.Text = "View in tree view"
        '
        'ViewInFolderViewToolStripMenuItem
        '
        Me.ViewInFolderViewToolStripMenuItem.Name = "ViewInFolderViewToolStripMenuItem"
        Me.ViewInFolderViewToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.ViewInFolderViewToolStripMenuItem.Text = "View in folder view"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(177, 6)
        '
        'InsertToolStripMenuItem
        '
        Me.InsertToolStripMenuItem.Name = "InsertToolStripMenuItem"
        Me.InsertToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.InsertToolStripMenuItem.Text = "Insert column"
        Me.InsertToolStripMenuItem.Visible = False
        '
        'changedirectoryButton
        '
        Me.changedirectoryButton.Location = New System.Drawing.Point(6, 30)
        Me.changedirectoryButton.Name = "changedirectoryButton"
        Me.changedirectoryButton.Size = New System.Drawing.Size(300, 30)
        Me.changedirectoryButton.TabIndex = 1
        Me.changedirectoryButton.Text = "Select folder..."
        Me.changedirectoryButton.UseVisualStyleBackColor = True
        '
        'prompt1panel
        '
        Me.prompt1panel.Location = New System.Drawing.Point(6, 66)
        Me.prompt1panel.Name = "prompt1panel"
        Me.prompt1panel.Size = New System.Drawing.Size(300, 120)
        Me.prompt1panel.TabIndex = 2
        Me.prompt1panel.TabStop = False
        '
        'mydirectoriesGroupBox
        '
        Me.mydirectoriesGroupBox.Controls.Add(Me.analysefilesButton)
        Me.mydirectoriesGroupBox.Controls.Add(Me.prompt2panel)
        Me.mydirectoriesGroupBox.Controls.Add(Me.prompt3panel)
        Me.mydirectoriesGroupBox.Controls.Add(Me.mydirectoriesTreeView)
        Me.mydirectoriesGroupBox.Controls.Add(Me.directoryfilesTabControl)
        Me.mydirectoriesGroupBox.Controls.Add(Me.loadingdirectoriesPanel)
        Me.mydirectoriesGroupBox.Location = New System.Drawing.Point(6, 66)
        Me.mydirectoriesGroupBox.Name = "mydirectoriesGroupBox"
        Me.mydirectoriesGroupBox.Size = New System.Drawing.Size(300, 540)
        Me.mydirectoriesGroupBox.TabIndex = 3
        Me.mydirectoriesGroupBox.TabStop = False
        Me.mydirectoriesGroupBox.Text = ""
        Me.mydirectoriesGroupBox.Visible = False
        '
        'analysefilesButton
        '
        Me.analysefilesButton.Location = New System.Drawing.Point(6, 10)
        Me.analysefilesButton.Name = "analysefilesButton"
        Me.analysefilesButton.Size = New System.Drawing.Size(288, 30)
        Me.analysefilesButton.TabIndex = 0
        Me.analysefilesButton.Text = "Analyse files"
        Me.analysefilesButton.UseVisualStyleBackColor = True
        Me.analysefilesButton.Visible = False
        '
        'prompt2panel
        '
        Me.prompt2panel.Location = New System.Drawing.Point(6, 104)
        Me.prompt2panel.Name = "prompt2panel"
        Me.prompt2panel.Size = New System.Drawing.Size(288, 80)
        Me.prompt2panel.TabIndex = 1
        Me.prompt2panel.TabStop = False
        Me.prompt2panel.Visible = False
        '
        'prompt3panel
        '
        Me.prompt3panel.Location = New System.Drawing.Point(6, 190)
        Me.prompt3panel.Name = "prompt3panel"
        Me.prompt3panel.Size = New System.Drawing.Size(288, 80)
        Me.prompt3panel.TabIndex = 2
        Me.prompt3panel.TabStop = False
        Me.prompt3panel.Visible = False
        '
        'mydirectoriesTreeView
        '
        Me.mydirectoriesTreeView.CheckBoxes = True
        Me.mydirectoriesTreeView.Location = New System.Drawing.Point(6, 44)
        Me.mydirectoriesTreeView.Name = "mydirectoriesTreeView"
        Me.mydirectoriesTreeView.Size = New System.Drawing.Size(288, 310)
        Me.mydirectoriesTreeView.TabIndex = 3
        '
        'directoryfilesTabControl
        '
        Me.directoryfilesTabControl.Controls.Add(Me.AvailablefilesTabPage)
        Me.directoryfilesTabControl.Controls.Add(Me.selectedfilesTabPage)
        Me.directoryfilesTabControl.Controls.Add(Me.selecteddirectoriesTabPage)
        Me.directoryfilesTabControl.Location = New System.Drawing.Point(6, 204)
        Me.directoryfilesTabControl.Name = "directoryfilesTabControl"
        Me.directoryfilesTabControl.SelectedIndex = 0
        Me.directoryfilesTabControl.Size = New System.Drawing.Size(288, 150)
        Me.directoryfilesTabControl.TabIndex = 4
        Me.directoryfilesTabControl.Visible = False
        '
        'AvailablefilesTabPage
        '
        Me.AvailablefilesTabPage.Controls.Add(Me.availablefilesListView)
        Me.AvailablefilesTabPage.Controls.Add(Me.loadavialableimagesProgressBar)
        Me.AvailablefilesTabPage.Location = New System.Drawing.Point(4, 22)
        Me.AvailablefilesTabPage.Name = "AvailablefilesTabPage"
        Me.AvailablefilesTabPage.Size = New System.Drawing.Size(280, 124)
        Me.AvailablefilesTabPage.TabIndex = 0
        Me.AvailablefilesTabPage.Text = "Available files"
        Me.AvailablefilesTabPage.UseVisualStyleBackColor = True
        '
        'availablefilesListView
        '
        Me.availablefilesListView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.availablefilesListView.Location = New System.Drawing.Point(0, 0)
        Me.availablefilesListView.Name = "availablefilesListView"
        Me.availablefilesListView.Size = New System.Drawing.Size(280, 114)
        Me.availablefilesListView.TabIndex = 0
        Me.availablefilesListView.UseCompatibleStateImageBehavior = False
        '
        'loadavialableimagesProgressBar
        '
        Me.loadavialableimagesProgressBar.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.loadavialableimagesProgressBar.Location = New System.Drawing.Point(0, 114)
        Me.loadavialableimagesProgressBar.Name = "loadavialableimagesProgressBar"
        Me.loadavialableimagesProgressBar.Size = New System.Drawing.Size(280, 10)
        Me.loadavialableimagesProgressBar.TabIndex = 1
        Me.loadavialableimagesProgressBar.Visible = False
        '
        'selectedfilesTabPage
        '
        Me.selectedfilesTabPage.Controls.Add(Me.selectedfilesListBox)
        Me.selectedfilesTabPage.Location = New System.Drawing.Point(4, 22)
        Me.selectedfilesTabPage.Name = "selectedfilesTabPage"
        Me.selectedfilesTabPage.Size = New System.Drawing.Size(280, 124)
        Me.selectedfilesTabPage.TabIndex = 1
        Me.selectedfilesTabPage.Text = "Selected files"
        Me.selectedfilesTabPage.UseVisualStyleBackColor = True
        '
        'selectedfilesListBox
        '
        ' Its own binding context keeps the list filled while its tab page is removed, as
        ' Analyse reads its items.
        Me.selectedfilesListBox.BindingContext = New System.Windows.Forms.BindingContext()
        Me.selectedfilesListBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.selectedfilesListBox.Location = New System.Drawing.Point(0, 0)
        Me.selectedfilesListBox.Name = "selectedfilesListBox"
        Me.selectedfilesListBox.Size = New System.Drawing.Size(280, 124)
        Me.selectedfilesListBox.TabIndex = 0
        '
        'selecteddirectoriesTabPage
        '
        Me.selecteddirectoriesTabPage.Controls.Add(Me.selecteddirectoriesListBox)
        Me.selecteddirectoriesTabPage.Location = New System.Drawing.Point(4, 22)
        Me.selecteddirectoriesTabPage.Name = "selecteddirectoriesTabPage"
        Me.selecteddirectoriesTabPage.Size = New System.Drawing.Size(280, 124)
        Me.selecteddirectoriesTabPage.TabIndex = 2
        Me.selecteddirectoriesTabPage.Text = "Selected folders"
        Me.selecteddirectoriesTabPage.UseVisualStyleBackColor = True
        '
        'selecteddirectoriesListBox
        '
        Me.selecteddirectoriesListBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.selecteddirectoriesListBox.Location = New System.Drawing.Point(0, 0)
        Me.selecteddirectoriesListBox.Name = "selecteddirectoriesListBox"
        Me.selecteddirectoriesListBox.Size = New System.Drawing.Size(280, 124)
        Me.selecteddirectoriesListBox.TabIndex = 0
        '
        'loadingdirectoriesPanel
        '
        Me.loadingdirectoriesPanel.Controls.Add(Me.loadingPictureBox)
        Me.loadingdirectoriesPanel.Controls.Add(Me.loadingdirectoriesLabel)
        Me.loadingdirectoriesPanel.Controls.Add(Me.canceltreeloadLinkLabel)
        Me.loadingdirectoriesPanel.Location = New System.Drawing.Point(6, 360)
        Me.loadingdirectoriesPanel.Name = "loadingdirectoriesPanel"
        Me.loadingdirectoriesPanel.Size = New System.Drawing.Size(288, 44)
        Me.loadingdirectoriesPanel.TabIndex = 5
        Me.loadingdirectoriesPanel.Visible = False
        '
        'loadingPictureBox
        '
        Me.loadingPictureBox.Location = New System.Drawing.Point(2, 4)
        Me.loadingPictureBox.Name = "loadingPictureBox"
        Me.loadingPictureBox.Size = New System.Drawing.Size(32, 32)
        Me.loadingPictureBox.TabIndex = 0
        Me.loadingPictureBox.TabStop = False
        Me.loadingPictureBox.Visible = False
        '
        'loadingdirectoriesLabel
        '
        Me.loadingdirectoriesLabel.AutoSize = True
        Me.loadingdirectoriesLabel.Location = New System.Drawing.Point(40, 4)
        Me.loadingdirectoriesLabel.Name = "loadingdirectoriesLabel"
        Me.loadingdirectoriesLabel.TabIndex = 1
        Me.loadingdirectoriesLabel.Text = ""
        '
        'canceltreeloadLinkLabel
        '
        Me.canceltreeloadLinkLabel.AutoSize = True
        Me.canceltreeloadLinkLabel.Location = New System.Drawing.Point(40, 22)
        Me.canceltreeloadLinkLabel.Name = "canceltreeloadLinkLabel"
        Me.canceltreeloadLinkLabel.TabIndex = 2
        Me.canceltreeloadLinkLabel.TabStop = True
        Me.canceltreeloadLinkLabel.Text = "Cancel"
        '
        'Optionsgroupbox
        '
        Me.Optionsgroupbox.Controls.Add(Me.advancedoptionsbutton)
        Me.Optionsgroupbox.Controls.Add(Me.buyoblalixButton)
        Me.Optionsgroupbox.Controls.Add(Me.trialLabel)
        Me.Optionsgroupbox.Location = New System.Drawing.Point(6, 612)
        Me.Optionsgroupbox.Name = "Optionsgroupbox"
        Me.Optionsgroupbox.Size = New System.Drawing.Size(300, 110)
        Me.Optionsgroupbox.TabIndex = 4
        Me.Optionsgroupbox.TabStop = False
        Me.Optionsgroupbox.Text = ""
        '
        'advancedoptionsbutton
        '
        Me.advancedoptionsbutton.Location = New System.Drawing.Point(6, 18)
        Me.advancedoptionsbutton.Name = "advancedoptionsbutton"
        Me.advancedoptionsbutton.Size = New System.Drawing.Size(288, 26)
        Me.advancedoptionsbutton.TabIndex = 0
        Me.advancedoptionsbutton.Text = "Advanced options..."
        Me.advancedoptionsbutton.UseVisualStyleBackColor = True
        '
        'buyoblalixButton
        '
        Me.buyoblalixButton.Location = New System.Drawing.Point(6, 48)
        Me.buyoblalixButton.Name = "buyoblalixButton"
        Me.buyoblalixButton.Size = New System.Drawing.Size(288, 26)
        Me.buyoblalixButton.TabIndex = 1
        Me.buyoblalixButton.Text = "Buy OblaLix"
        Me.buyoblalixButton.UseVisualStyleBackColor = True
        '
        'trialLabel
        '
        Me.trialLabel.Location = New System.Drawing.Point(6, 80)
        Me.trialLabel.Name = "trialLabel"
        Me.trialLabel.Size = New System.Drawing.Size(288, 28)
        Me.trialLabel.TabIndex = 2
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label3)
        Me.GroupBox4.Controls.Add(Me.level1ComboBox)
        Me.GroupBox4.Controls.Add(Me.Label4)
        Me.GroupBox4.Controls.Add(Me.level2ComboBox)
        Me.GroupBox4.Controls.Add(Me.Label5)
        Me.GroupBox4.Controls.Add(Me.level3ComboBox)
        Me.GroupBox4.Controls.Add(Me.resortButton)
        Me.GroupBox4.Controls.Add(Me.refreshingLabel)
        Me.GroupBox4.Location = New System.Drawing.Point(312, 30)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(946, 56)
        Me.GroupBox4.TabIndex = 5
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Group by"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(8, 23)
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Level 1:"
        '
        'level1ComboBox
        '
        Me.level1ComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.level1ComboBox.Location = New System.Drawing.Point(60, 19)
        Me.level1ComboBox.Name = "level1ComboBox"
        Me.level1ComboBox.Size = New System.Drawing.Size(180, 21)
        Me.level1ComboBox.TabIndex = 1
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(252, 23)
        Me.Label4.Name = "Label4"
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Level 2:"
        '
        'level2ComboBox
        '
        Me.level2ComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.level2ComboBox.Location = New System.Drawing.Point(304, 19)
        Me.level2ComboBox.Name = "level2ComboBox"
        Me.level2ComboBox.Size = New System.Drawing.Size(180, 21)
        Me.level2ComboBox.TabIndex = 3
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(496, 23)
        Me.Label5.Name = "Label5"
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Level 3:"
        '
        'level3ComboBox
        '
        Me.level3ComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.level3ComboBox.Location = New System.Drawing.Point(548, 19)
        Me.level3ComboBox.Name = "level3ComboBox"
        Me.level3ComboBox.Size = New System.Drawing.Size(180, 21)
        Me.level3ComboBox.TabIndex = 5
        '
        'resortButton
        '
        Me.resortButton.Location = New System.Drawing.Point(740, 17)
        Me.resortButton.Name = "resortButton"
        Me.resortButton.Size = New System.Drawing.Size(100, 26)
        Me.resortButton.TabIndex = 6
        Me.resortButton.Text = "Refresh"
        Me.resortButton.UseVisualStyleBackColor = True
        Me.resortButton.Enabled = False
        '
        'refreshingLabel
        '
        Me.refreshingLabel.AutoSize = True
        Me.refreshingLabel.Location = New System.Drawing.Point(850, 23)
        Me.refreshingLabel.Name = "refreshingLabel"
        Me.refreshingLabel.TabIndex = 7
        Me.refreshingLabel.Text = "Refreshing..."
        Me.refreshingLabel.Visible = False
        '
        'sortpromptpanel
        '
        Me.sortpromptpanel.Location = New System.Drawing.Point(312, 92)
        Me.sortpromptpanel.Name = "sortpromptpanel"
        Me.sortpromptpanel.Size = New System.Drawing.Size(300, 70)
        Me.sortpromptpanel.TabIndex = 6
        Me.sortpromptpanel.TabStop = False
        Me.sortpromptpanel.Visible = False
        '
        'mainGroupBox
        '
        Me.mainGroupBox.Controls.Add(Me.outputTabControl)
        Me.mainGroupBox.Controls.Add(Me.mediadetailsGroupBox)
        Me.mainGroupBox.Location = New System.Drawing.Point(312, 92)
        Me.mainGroupBox.Name = "mainGroupBox"
        Me.mainGroupBox.Size = New System.Drawing.Size(946, 446)
        Me.mainGroupBox.TabIndex = 7
        Me.mainGroupBox.TabStop = False
        Me.mainGroupBox.Text = ""
        Me.mainGroupBox.Visible = False
        '
        'outputTabControl
        '
        Me.outputTabControl.Controls.Add(Me.treeviewTabPage)
        Me.outputTabControl.Controls.Add(Me.folderviewTabPage)
        Me.outputTabControl.Controls.Add(Me.tableviewTabPage)
        Me.outputTabControl.Controls.Add(Me.duplicatesTabPage)
        Me.outputTabControl.Controls.Add(Me.copyreportTabPage)
        Me.outputTabControl.Location = New System.Drawing.Point(6, 18)
        Me.outputTabControl.Name = "outputTabControl"
        Me.outputTabControl.SelectedIndex = 0
        Me.outputTabControl.Size = New System.Drawing.Size(934, 420)
        Me.outputTabControl.TabIndex = 0
        '
        'treeviewTabPage
        '
        Me.treeviewTabPage.Controls.Add(Me.SplitContainer1)
        Me.treeviewTabPage.Location = New System.Drawing.Point(4, 22)
        Me.treeviewTabPage.Name = "treeviewTabPage"
        Me.treeviewTabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.treeviewTabPage.Size = New System.Drawing.Size(926, 394)
        Me.treeviewTabPage.TabIndex = 0
        Me.treeviewTabPage.Text = "Tree view"
        Me.treeviewTabPage.UseVisualStyleBackColor = True
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.outputTreeView)
        Me.SplitContainer1.Panel1.Controls.Add(Me.treeviewpromptpanel)
        Me.SplitContainer1.Panel2.Controls.Add(Me.treeresultListView)
        Me.SplitContainer1.Panel2.Controls.Add(Me.thumbnailsizeComboBox)
        Me.SplitContainer1.Panel2.Controls.Add(Me.loadtreeresultsProgressBar)
        Me.SplitContainer1.Panel2.Controls.Add(Me.treeloadingPictureBox)
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(3, 3)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Size = New System.Drawing.Size(920, 388)
        Me.SplitContainer1.SplitterDistance = 260
        Me.SplitContainer1.TabIndex = 0
        '
        'outputTreeView
        '
        Me.outputTreeView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.outputTreeView.HideSelection = False
        Me.outputTreeView.LabelEdit = True
        Me.outputTreeView.Location = New System.Drawing.Point(0, 0)
        Me.outputTreeView.Name = "outputTreeView"
        Me.outputTreeView.Size = New System.Drawing.Size(260, 388)
        Me.outputTreeView.TabIndex = 0
        '
        'treeviewpromptpanel
        '
        Me.treeviewpromptpanel.Location = New System.Drawing.Point(3, 3)
        Me.treeviewpromptpanel.Name = "treeviewpromptpanel"
        Me.treeviewpromptpanel.Size = New System.Drawing.Size(200, 80)
        Me.treeviewpromptpanel.TabIndex = 1
        Me.treeviewpromptpanel.TabStop = False
        Me.treeviewpromptpanel.Visible = False
        '
        'treeresultListView
        '
        Me.treeresultListView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.treeresultListView.HideSelection = False
        Me.treeresultListView.LabelEdit = True
        Me.treeresultListView.Location = New System.Drawing.Point(0, 21)
        Me.treeresultListView.Name = "treeresultListView"
        Me.treeresultListView.Size = New System.Drawing.Size(656, 357)
        Me.treeresultListView.TabIndex = 0
        Me.treeresultListView.UseCompatibleStateImageBehavior = False
        '
        'thumbnailsizeComboBox
        '
        Me.thumbnailsizeComboBox.Dock = System.Windows.Forms.DockStyle.Top
        Me.thumbnailsizeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.thumbnailsizeComboBox.Location = New System.Drawing.Point(0, 0)
        Me.thumbnailsizeComboBox.Name = "thumbnailsizeComboBox"
        Me.thumbnailsizeComboBox.Size = New System.Drawing.Size(656, 21)
        Me.thumbnailsizeComboBox.TabIndex = 1
        '
        'loadtreeresultsProgressBar
        '
        Me.loadtreeresultsProgressBar.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.loadtreeresultsProgressBar.Location = New System.Drawing.Point(0, 378)
        Me.loadtreeresultsProgressBar.Maximum = 1000
        Me.loadtreeresultsProgressBar.Name = "loadtreeresultsProgressBar"
        Me.loadtreeresultsProgressBar.Size = New System.Drawing.Size(656, 10)
        Me.loadtreeresultsProgressBar.TabIndex = 2
        Me.loadtreeresultsProgressBar.Visible = False
        '
        'treeloadingPictureBox
        '
        Me.treeloadingPictureBox.Location = New System.Drawing.Point(6, 27)
        Me.treeloadingPictureBox.Name = "treeloadingPictureBox"
        Me.treeloadingPictureBox.Size = New System.Drawing.Size(32, 32)
        Me.treeloadingPictureBox.TabIndex = 3
        Me.treeloadingPictureBox.TabStop = False
        Me.treeloadingPictureBox.Visible = False
        '
        'folderviewTabPage
        '
        Me.folderviewTabPage.Controls.Add(Me.outputListView)
        Me.folderviewTabPage.Controls.Add(Me.Panel1)
        Me.folderviewTabPage.Location = New System.Drawing.Point(4, 22)
        Me.folderviewTabPage.Name = "folderviewTabPage"
        Me.folderviewTabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.folderviewTabPage.Size = New System.Drawing.Size(926, 394)
        Me.folderviewTabPage.TabIndex = 1
        Me.folderviewTabPage.Text = "Folder view"
        Me.folderviewTabPage.UseVisualStyleBackColor = True
        '
        'outputListView
        '
        Me.outputListView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.outputListView.Location = New System.Drawing.Point(3, 3)
        Me.outputListView.Name = "outputListView"
        Me.outputListView.Size = New System.Drawing.Size(920, 388)
        Me.outputListView.TabIndex = 0
        Me.outputListView.HideSelection = False
        Me.outputListView.LabelEdit = True
        Me.outputListView.UseCompatibleStateImageBehavior = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.folderMenuStrip)
        Me.Panel1.Controls.Add(Me.folderloadinggifPictureBox)
        Me.Panel1.Controls.Add(Me.loadfolderlistviewProgressBar)
        Me.Panel1.Controls.Add(Me.foldersizeComboBox)
        Me.Panel1.Controls.Add(Me.upfolderButton)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(920, 28)
        Me.Panel1.TabIndex = 1
        '
        'folderMenuStrip
        '
        Me.folderMenuStrip.Dock = System.Windows.Forms.DockStyle.Fill
        Me.folderMenuStrip.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.folderMenuStrip.Location = New System.Drawing.Point(30, 0)
        Me.folderMenuStrip.Name = "folderMenuStrip"
        Me.folderMenuStrip.Size = New System.Drawing.Size(580, 28)
        Me.folderMenuStrip.TabIndex = 0
        Me.folderMenuStrip.Text = "folderMenuStrip"
        '
        'folderloadinggifPictureBox
        '
        Me.folderloadinggifPictureBox.Location = New System.Drawing.Point(610, 0)
        Me.folderloadinggifPictureBox.Name = "folderloadinggifPictureBox"
        Me.folderloadinggifPictureBox.Size = New System.Drawing.Size(28, 28)
        Me.folderloadinggifPictureBox.TabIndex = 1
        Me.folderloadinggifPictureBox.TabStop = False
        Me.folderloadinggifPictureBox.Dock = System.Windows.Forms.DockStyle.Right
        Me.folderloadinggifPictureBox.Visible = False
        '
        'loadfolderlistviewProgressBar
        '
        Me.loadfolderlistviewProgressBar.Dock = System.Windows.Forms.DockStyle.Right
        Me.loadfolderlistviewProgressBar.Location = New System.Drawing.Point(638, 0)
        Me.loadfolderlistviewProgressBar.Name = "loadfolderlistviewProgressBar"
        Me.loadfolderlistviewProgressBar.Size = New System.Drawing.Size(100, 28)
        Me.loadfolderlistviewProgressBar.TabIndex = 2
        Me.loadfolderlistviewProgressBar.Visible = False
        '
        'foldersizeComboBox
        '
        Me.foldersizeComboBox.Dock = System.Windows.Forms.DockStyle.Right
        Me.foldersizeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.foldersizeComboBox.Location = New System.Drawing.Point(740, 0)
        Me.foldersizeComboBox.Name = "foldersizeComboBox"
        Me.foldersizeComboBox.Size = New System.Drawing.Size(180, 21)
        Me.foldersizeComboBox.TabIndex = 3
        '
        'upfolderButton
        '
        Me.upfolderButton.Location = New System.Drawing.Point(0, 0)
        Me.upfolderButton.Name = "upfolderButton"
        Me.upfolderButton.Size = New System.Drawing.Size(30, 28)
        Me.upfolderButton.TabIndex = 4
        Me.upfolderButton.Text = "Up"
        Me.upfolderButton.UseVisualStyleBackColor = True
        Me.upfolderButton.Dock = System.Windows.Forms.DockStyle.Left
        '
        'tableviewTabPage
        '
        Me.tableviewTabPage.Controls.Add(Me.mainDataGridView)
        Me.tableviewTabPage.Controls.Add(Me.Button1)
        Me.tableviewTabPage.Controls.Add(Me.filesearchTextBox)
        Me.tableviewTabPage.Location = New System.Drawing.Point(4, 22)
        Me.tableviewTabPage.Name = "tableviewTabPage"
        Me.tableviewTabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.tableviewTabPage.Size = New System.Drawing.Size(926, 394)
        Me.tableviewTabPage.TabIndex = 2
        Me.tableviewTabPage.Text = "Table view"
        Me.tableviewTabPage.UseVisualStyleBackColor = True
        '
        'mainDataGridView
        '
        Me.mainDataGridView.AllowUserToAddRows = False
        Me.mainDataGridView.AllowUserToDeleteRows = False
        Me.mainDataGridView.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.mainDataGridView.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.mainDataGridView.Location = New System.Drawing.Point(3, 30)
        Me.mainDataGridView.Name = "mainDataGridView"
        Me.mainDataGridView.Size = New System.Drawing.Size(920, 361)
        Me.mainDataGridView.TabIndex = 2
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(309, 2)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "Search"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'filesearchTextBox
        '
        Me.filesearchTextBox.Location = New System.Drawing.Point(3, 3)
        Me.filesearchTextBox.Name = "filesearchTextBox"
        Me.filesearchTextBox.Size = New System.Drawing.Size(300, 20)
        Me.filesearchTextBox.TabIndex = 0
        '
        'duplicatesTabPage
        '
        Me.duplicatesTabPage.Controls.Add(Me.duplicatesDataGridView)
        Me.duplicatesTabPage.Location = New System.Drawing.Point(4, 22)
        Me.duplicatesTabPage.Name = "duplicatesTabPage"
        Me.duplicatesTabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.duplicatesTabPage.Size = New System.Drawing.Size(926, 394)
        Me.duplicatesTabPage.TabIndex = 3
        Me.duplicatesTabPage.Text = "Duplicates"
        Me.duplicatesTabPage.UseVisualStyleBackColor = True
        '
        'duplicatesDataGridView
        '
        Me.duplicatesDataGridView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.duplicatesDataGridView.Location = New System.Drawing.Point(3, 3)
        Me.duplicatesDataGridView.Name = "duplicatesDataGridView"
        Me.duplicatesDataGridView.Size = New System.Drawing.Size(920, 388)
        Me.duplicatesDataGridView.TabIndex = 0
        Me.duplicatesDataGridView.AllowUserToAddRows = False
        Me.duplicatesDataGridView.AllowUserToDeleteRows = False
        Me.duplicatesDataGridView.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'copyreportTabPage
        '
        Me.copyreportTabPage.Controls.Add(Me.copyreportDataGridView)
        Me.copyreportTabPage.Location = New System.Drawing.Point(4, 22)
        Me.copyreportTabPage.Name = "copyreportTabPage"
        Me.copyreportTabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.copyreportTabPage.Size = New System.Drawing.Size(926, 394)
        Me.copyreportTabPage.TabIndex = 4
        Me.copyreportTabPage.Text = "Copy report"
        Me.copyreportTabPage.UseVisualStyleBackColor = True
        '
        'copyreportDataGridView
        '
        Me.copyreportDataGridView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.copyreportDataGridView.Location = New System.Drawing.Point(3, 3)
        Me.copyreportDataGridView.Name = "copyreportDataGridView"
        Me.copyreportDataGridView.Size = New System.Drawing.Size(920, 388)
        Me.copyreportDataGridView.TabIndex = 0
        Me.copyreportDataGridView.AllowUserToAddRows = False
        Me.copyreportDataGridView.ReadOnly = True
        '
        'mediadetailsGroupBox
        '
        Me.mediadetailsGroupBox.Controls.Add(Me.mediadetailsDataGridView)
        Me.mediadetailsGroupBox.Controls.Add(Me.GroupBox5)
        Me.mediadetailsGroupBox.Location = New System.Drawing.Point(6, 288)
        Me.mediadetailsGroupBox.Name = "mediadetailsGroupBox"
        Me.mediadetailsGroupBox.Size = New System.Drawing.Size(934, 150)
        Me.mediadetailsGroupBox.TabIndex = 1
        Me.mediadetailsGroupBox.TabStop = False
        Me.mediadetailsGroupBox.Text = "Media details"
        '
        'mediadetailsDataGridView
        '
        Me.mediadetailsDataGridView.AllowUserToAddRows = False
        Me.mediadetailsDataGridView.Location = New System.Drawing.Point(162, 16)
        Me.mediadetailsDataGridView.Name = "mediadetailsDataGridView"
        Me.mediadetailsDataGridView.ReadOnly = True
        Me.mediadetailsDataGridView.Size = New System.Drawing.Size(766, 128)
        Me.mediadetailsDataGridView.TabIndex = 1
        Me.mediadetailsDataGridView.Visible = False
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.mainPictureBox)
        Me.GroupBox5.Location = New System.Drawing.Point(6, 16)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(150, 128)
        Me.GroupBox5.TabIndex = 0
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = ""
        '
        'mainPictureBox
        '
        Me.mainPictureBox.Location = New System.Drawing.Point(3, 16)
        Me.mainPictureBox.Name = "mainPictureBox"
        Me.mainPictureBox.Size = New System.Drawing.Size(144, 109)
        Me.mainPictureBox.TabIndex = 0
        Me.mainPictureBox.TabStop = False
        Me.mainPictureBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.mainPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.mainPictureBox.Visible = False
        '
        'copyGroupBox
        '
        Me.copyGroupBox.Controls.Add(Me.Label8)
        Me.copyGroupBox.Controls.Add(Me.reporttotalfilesLabel)
        Me.copyGroupBox.Controls.Add(Me.Label9)
        Me.copyGroupBox.Controls.Add(Me.reporttotaldirectoriesLabel)
        Me.copyGroupBox.Controls.Add(Me.Label10)
        Me.copyGroupBox.Controls.Add(Me.duplicatecountLinkLabel)
        Me.copyGroupBox.Controls.Add(Me.duplicatefreeLabel)
        Me.copyGroupBox.Controls.Add(Me.Label15)
        Me.copyGroupBox.Controls.Add(Me.totalsizeLabel)
        Me.copyGroupBox.Controls.Add(Me.Label13)
        Me.copyGroupBox.Controls.Add(Me.destinationTextBox)
        Me.copyGroupBox.Controls.Add(Me.selectdestnationButton)
        Me.copyGroupBox.Controls.Add(Me.Label11)
        Me.copyGroupBox.Controls.Add(Me.drivetypeLabel)
        Me.copyGroupBox.Controls.Add(Me.Label12)
        Me.copyGroupBox.Controls.Add(Me.drivecapacityLabel)
        Me.copyGroupBox.Controls.Add(Me.Label2)
        Me.copyGroupBox.Controls.Add(Me.copyfilesButton)
        Me.copyGroupBox.Controls.Add(Me.deleteoldfilesLinkLabel)
        Me.copyGroupBox.Location = New System.Drawing.Point(312, 544)
        Me.copyGroupBox.Name = "copyGroupBox"
        Me.copyGroupBox.Size = New System.Drawing.Size(946, 178)
        Me.copyGroupBox.TabIndex = 8
        Me.copyGroupBox.TabStop = False
        Me.copyGroupBox.Text = "Copy"
        Me.copyGroupBox.Visible = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(8, 22)
        Me.Label8.Name = "Label8"
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "Files:"
        '
        'reporttotalfilesLabel
        '
        Me.reporttotalfilesLabel.AutoSize = True
        Me.reporttotalfilesLabel.Location = New System.Drawing.Point(80, 22)
        Me.reporttotalfilesLabel.Name = "reporttotalfilesLabel"
        Me.reporttotalfilesLabel.TabIndex = 1
        Me.reporttotalfilesLabel.Text = "0"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(160, 22)
        Me.Label9.Name = "Label9"
        Me.Label9.TabIndex = 2
        Me.Label9.Text = "Folders:"
        '
        'reporttotaldirectoriesLabel
        '
        Me.reporttotaldirectoriesLabel.AutoSize = True
        Me.reporttotaldirectoriesLabel.Location = New System.Drawing.Point(230, 22)
        Me.reporttotaldirectoriesLabel.Name = "reporttotaldirectoriesLabel"
        Me.reporttotaldirectoriesLabel.TabIndex = 3
        Me.reporttotaldirectoriesLabel.Text = "0"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(310, 22)
        Me.Label10.Name = "Label10"
        Me.Label10.TabIndex = 4
        Me.Label10.Text = "Duplicates:"
        '
        'duplicatecountLinkLabel
        '
        Me.duplicatecountLinkLabel.AutoSize = True
        Me.duplicatecountLinkLabel.Location = New System.Drawing.Point(390, 22)
        Me.duplicatecountLinkLabel.Name = "duplicatecountLinkLabel"
        Me.duplicatecountLinkLabel.TabIndex = 5
        Me.duplicatecountLinkLabel.TabStop = True
        Me.duplicatecountLinkLabel.Text = "0"
        '
        'duplicatefreeLabel
        '
        Me.duplicatefreeLabel.AutoSize = True
        Me.duplicatefreeLabel.Location = New System.Drawing.Point(440, 22)
        Me.duplicatefreeLabel.Name = "duplicatefreeLabel"
        Me.duplicatefreeLabel.TabIndex = 6
        Me.duplicatefreeLabel.Text = "Duplicates are not copied twice"
        Me.duplicatefreeLabel.Visible = False
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(680, 22)
        Me.Label15.Name = "Label15"
        Me.Label15.TabIndex = 7
        Me.Label15.Text = "Total size:"
        '
        'totalsizeLabel
        '
        Me.totalsizeLabel.AutoSize = True
        Me.totalsizeLabel.Location = New System.Drawing.Point(760, 22)
        Me.totalsizeLabel.Name = "totalsizeLabel"
        Me.totalsizeLabel.TabIndex = 8
        Me.totalsizeLabel.Text = "0 bytes"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(8, 54)
        Me.Label13.Name = "Label13"
        Me.Label13.TabIndex = 9
        Me.Label13.Text = "Destination:"
        '
        'destinationTextBox
        '
        Me.destinationTextBox.Location = New System.Drawing.Point(80, 50)
        Me.destinationTextBox.Name = "destinationTextBox"
        Me.destinationTextBox.ReadOnly = True
        Me.destinationTextBox.Size = New System.Drawing.Size(600, 20)
        Me.destinationTextBox.TabIndex = 10
        '
        'selectdestnationButton
        '
        Me.selectdestnationButton.Location = New System.Drawing.Point(686, 49)
        Me.selectdestnationButton.Name = "selectdestnationButton"
        Me.selectdestnationButton.Size = New System.Drawing.Size(30, 23)
        Me.selectdestnationButton.TabIndex = 11
        Me.selectdestnationButton.Text = "..."
        Me.selectdestnationButton.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(8, 86)
        Me.Label11.Name = "Label11"
        Me.Label11.TabIndex = 12
        Me.Label11.Text = "Drive type:"
        '
        'drivetypeLabel
        '
        Me.drivetypeLabel.AutoSize = True
        Me.drivetypeLabel.Location = New System.Drawing.Point(80, 86)
        Me.drivetypeLabel.Name = "drivetypeLabel"
        Me.drivetypeLabel.TabIndex = 13
        Me.drivetypeLabel.Text = ""
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(310, 86)
        Me.Label12.Name = "Label12"
        Me.Label12.TabIndex = 14
        Me.Label12.Text = "Free space:"
        '
        'drivecapacityLabel
        '
        Me.drivecapacityLabel.AutoSize = True
        Me.drivecapacityLabel.Location = New System.Drawing.Point(390, 86)
        Me.drivecapacityLabel.Name = "drivecapacityLabel"
        Me.drivecapacityLabel.TabIndex = 15
        Me.drivecapacityLabel.Text = ""
        '
        'Label2
        '
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2.Location = New System.Drawing.Point(8, 112)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(930, 2)
        Me.Label2.TabIndex = 16
        '
        'copyfilesButton
        '
        Me.copyfilesButton.Location = New System.Drawing.Point(8, 124)
        Me.copyfilesButton.Name = "copyfilesButton"
        Me.copyfilesButton.Size = New System.Drawing.Size(200, 40)
        Me.copyfilesButton.TabIndex = 17
        Me.copyfilesButton.Text = "Copy files"
        Me.copyfilesButton.UseVisualStyleBackColor = True
        Me.copyfilesButton.Enabled = False
        '
        'deleteoldfilesLinkLabel
        '
        Me.deleteoldfilesLinkLabel.AutoSize = True
        Me.deleteoldfilesLinkLabel.Location = New System.Drawing.Point(220, 138)
        Me.deleteoldfilesLinkLabel.Name = "deleteoldfilesLinkLabel"
        Me.deleteoldfilesLinkLabel.TabIndex = 18
        Me.deleteoldfilesLinkLabel.TabStop = True
        Me.deleteoldfilesLinkLabel.Text = "Delete the original files"
        Me.deleteoldfilesLinkLabel.Visible = False
        '
        'helloWebBrowser
        '
        Me.helloWebBrowser.Location = New System.Drawing.Point(312, 92)
        Me.helloWebBrowser.MinimumSize = New System.Drawing.Size(20, 20)
        Me.helloWebBrowser.Name = "helloWebBrowser"
        Me.helloWebBrowser.ScriptErrorsSuppressed = True
        Me.helloWebBrowser.Size = New System.Drawing.Size(946, 630)
        Me.helloWebBrowser.TabIndex = 9
        '
        'directoriesBackgroundWorker
        '
        Me.directoriesBackgroundWorker.WorkerSupportsCancellation = True
        '
        'getfilesBackgroundWorker
        '
        '
        'availablefileBackgroundWorker
        '
        Me.availablefileBackgroundWorker.WorkerReportsProgress = True
        Me.availablefileBackgroundWorker.WorkerSupportsCancellation = True
        '
        'compileFilesBackgroundWorker
        '
        Me.compileFilesBackgroundWorker.WorkerReportsProgress = True
        Me.compileFilesBackgroundWorker.WorkerSupportsCancellation = True
        '
        'sortedtreeBackgroundWorker
        '
        Me.sortedtreeBackgroundWorker.WorkerReportsProgress = True
        Me.sortedtreeBackgroundWorker.WorkerSupportsCancellation = True
        '
        'sortedfolderBackgroundWorker
        '
        Me.sortedfolderBackgroundWorker.WorkerReportsProgress = True
        Me.sortedfolderBackgroundWorker.WorkerSupportsCancellation = True
        '
        'checkduplicatesBackgroundWorker
        '
        '
        'copyfilesBackgroundWorker
        '
        Me.copyfilesBackgroundWorker.WorkerReportsProgress = True
        Me.copyfilesBackgroundWorker.WorkerSupportsCancellation = True
        '
        'deletefilesBackgroundWorker
        '
        Me.deletefilesBackgroundWorker.WorkerReportsProgress = True
        '
        'FolderBrowserDialog1
        '
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1264, 728)
        Me.Controls.Add(Me.prompt1panel)
        Me.Controls.Add(Me.sortpromptpanel)
        Me.Controls.Add(Me.mydirectoriesGroupBox)
        Me.Controls.Add(Me.changedirectoryButton)
        Me.Controls.Add(Me.Optionsgroupbox)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.mainGroupBox)
        Me.Controls.Add(Me.copyGroupBox)
        Me.Controls.Add(Me.helloWebBrowser)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "MainForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "OblaLix"
        Me.copyGroupBox.ResumeLayout(False)
        Me.copyGroupBox.PerformLayout()
        CType(Me.mainPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        CType(Me.mediadetailsDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.mediadetailsGroupBox.ResumeLayout(False)
        CType(Me.copyreportDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.copyreportTabPage.ResumeLayout(False)
        CType(Me.duplicatesDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.duplicatesTabPage.ResumeLayout(False)
        CType(Me.mainDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tableviewTabPage.ResumeLayout(False)
        Me.tableviewTabPage.PerformLayout()
        CType(Me.folderloadinggifPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.folderviewTabPage.ResumeLayout(False)
        CType(Me.treeloadingPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.treeviewpromptpanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.treeviewTabPage.ResumeLayout(False)
        Me.outputTabControl.ResumeLayout(False)
        Me.mainGroupBox.ResumeLayout(False)
        CType(Me.sortpromptpanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.Optionsgroupbox.ResumeLayout(False)
        Me.Optionsgroupbox.PerformLayout()
        CType(Me.loadingPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.loadingdirectoriesPanel.ResumeLayout(False)
        Me.loadingdirectoriesPanel.PerformLayout()
        Me.selecteddirectoriesTabPage.ResumeLayout(False)
        Me.selectedfilesTabPage.ResumeLayout(False)
        Me.AvailablefilesTabPage.ResumeLayout(False)
        Me.directoryfilesTabControl.ResumeLayout(False)
        CType(Me.prompt3panel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.prompt2panel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.mydirectoriesGroupBox.ResumeLayout(False)
        CType(Me.prompt1panel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.rightclickContextMenuStrip.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
End Namespace
