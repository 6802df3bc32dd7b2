' Sets up the main form when it loads, and starts loading a chosen folder into the directory tree.
' The load handler fills the level, folder-size and thumbnail-size combo boxes from small
' two-column text/value tables. It then clears the shared result tables, lists and trees, and lays
' out panels from settings. Picking a folder warns on network drives, hands the path to a
' background worker inside a CopyArguments object and records it in _selectedDirectoryPaths.
' BuildDirectoryNode makes the root TreeNode for a path and passes its subfolders to
' AddDirectoryNodes.
Imports System.Data.SqlClient
Imports System.IO
Imports Microsoft.WindowsAPICodePack
Imports Microsoft.WindowsAPICodePack.Shell
Imports Microsoft.WindowsAPICodePack.Shell.PropertySystem
Imports Microsoft.WindowsAPICodePack.Dialogs
Imports System.Linq
Imports System.Data

Namespace OblaLix
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    Private Sub OnFormLoad(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Script in the page shown by helloWebBrowser can call public members of this form; this
        ' is set before LoadHelpPage so the page can use it from the start.
        helloWebBrowser.ObjectForScripting = Me
        LoadHelpPage()
        Me.Enabled = True
        ' The title is the application name followed by whatever _genFunctions.initiate() returns.
        Me.Text = My.Settings.ApplicationName & _genFunctions.initiate()
        ' The trial message is set only for a limit above 1; with 0 or 1 the label keeps its
        ' designer text.
        If thfilelimit > 1 Then
            trialLabel.Text = "Trial limit is : " & thfilelimit & " folders! Upgrade to full version to increase limit"
        End If
        Dim sourcescomboTable As DataTable = New DataTable
        Dim sourcelevel1Column As DataColumn = sourcescomboTable.Columns.Add("text", GetType(String))
        Dim sourcelevel2Column As DataColumn = sourcescomboTable.Columns.Add("value", GetType(String))
        ' Each value is an "n:m" string. This source list has no blank row, while the target list
        ' starts with an empty row so level2 and level3 can show no choice.
        sourcescomboTable.Rows.Add("Complete Tree", "0:0")
        sourcescomboTable.Rows.Add("Selected Folder", "1:0")
        sourcescomboTable.Rows.Add("Sub 1 Folders", "2:1")
        sourcescomboTable.Rows.Add("Sub 2 Folders", "3:1")
        Dim targetcomboTable As DataTable = New DataTable
        Dim targetlevel1Column As DataColumn = targetcomboTable.Columns.Add("text", GetType(String))
        Dim targetlevel2Column As DataColumn = targetcomboTable.Columns.Add("value", GetType(String))
        targetcomboTable.Rows.Add("", "")
        targetcomboTable.Rows.Add("Complete Tree", "0:0")
        targetcomboTable.Rows.Add("Selected Folder", "1:0")
        targetcomboTable.Rows.Add("Sub 1 Folders", "2:1")
        targetcomboTable.Rows.Add("Sub 2 Folders", "3:1")
        level1ComboBox.DataSource = sourcescomboTable
        level1ComboBox.DisplayMember = "text"
        level1ComboBox.ValueMember = "value"
        level1ComboBox.SelectedValue = "0:0"
        level2ComboBox.DataSource = targetcomboTable
        level2ComboBox.DisplayMember = "text"
        level2ComboBox.ValueMember = "value"
        level2ComboBox.SelectedValue = "1:0"
        ' Copy gives level3 its own table; two combo boxes bound to the same DataTable would share
        ' one currency position, so picking in one would change the other.
        level3ComboBox.DataSource = targetcomboTable.Copy
        level3ComboBox.DisplayMember = "text"
        level3ComboBox.ValueMember = "value"
        level3ComboBox.SelectedValue = "2:1"
        Dim levelsTable As DataTable = New DataTable
        Dim level1ColumnText As DataColumn = levelsTable.Columns.Add("text", GetType(String))
        Dim level2ColumnText As DataColumn = levelsTable.Columns.Add("value", GetType(String))
        levelsTable.Rows.Add("Folders & Subfolders", "1: 0")
        levelsTable.Rows.Add("Sub 1 Subfolders", "2: 0")
        levelsTable.Rows.Add("Sub 2 Subfolders", "3: 0")
        levelsTable.Rows.Add("Directory Folders", "1:1")
        foldersizeComboBox.DataSource = levelsTable
        foldersizeComboBox.DisplayMember = "text"
        foldersizeComboBox.ValueMember = "value"
        foldersizeComboBox.SelectedValue = "2: 0"
        Dim sqThImageSizesTable As DataTable = New DataTable
        Dim name1Column As DataColumn = sqThImageSizesTable.Columns.Add("text", GetType(String))
        Dim value1Column As DataColumn = sqThImageSizesTable.Columns.Add("value", GetType(Short))
        sqThImageSizesTable.Rows.Add("Very Small (100x100)", 100)
        sqThImageSizesTable.Rows.Add("Small (200x200)", 200)
        sqThImageSizesTable.Rows.Add("Medium (400x400)", 400)
        sqThImageSizesTable.Rows.Add("Large (800x800)", 800)
        thumbnailsizeComboBox.DataSource = sqThImageSizesTable
        thumbnailsizeComboBox.DisplayMember = "text"
        thumbnailsizeComboBox.ValueMember = "value"
        thumbnailsizeComboBox.SelectedValue = _thumbnailWidth
        If My.Settings.thprompts Then
            prompt1panel.Visible = True
        Else
            prompt1panel.Visible = False
        End If
        ' All result tables, views and selections are emptied so the form opens with no earlier
        ' results.
        _filesTable.Clear()
        _treeResultTable.Clear()
        _folderViewTable.Clear()
        outputListView.Clear()
        outputTreeView.Nodes.Clear()
        _availableFilePaths.Clear()
        _directoryBindingSource.Clear()
        _checkedItems.Clear()
        mainDataGridView.DataSource = Nothing
        destinationTextBox.Text = ""
        mydirectoriesTreeView.Nodes.Clear()
        mainGroupBox.Visible = False
        copyGroupBox.Visible = False
        mydirectoriesGroupBox.Visible = False
        directoryfilesTabControl.Visible = False
        analysefilesButton.Top = 10
        mydirectoriesTreeView.Height = 310
        prompt2panel.Top = 104
        ' Both lists hold one 16x16 folder icon, which the trees show for every node that sets no
        ' other image index.
        _folderImageList.Images.Add("keyname", My.Resources.Folderthin)
        _folderImageList.ImageSize = New System.Drawing.Size(16, 16)
        _smallImageList.Images.Add("keyname", My.Resources.Folder)
        _smallImageList.ImageSize = New System.Drawing.Size(16, 16)
        mydirectoriesTreeView.ImageList = _folderImageList
        outputTreeView.ImageList = _folderImageList
        If _configFlag = True Then
            _genFunctions.open()
        End If
        ' The height is reset to 420 and then shrunk when media details are shown; for example, a
        ' 100-pixel details box leaves 320.
        outputTabControl.Height = 420
        If My.Settings.mediadetails Then
            outputTabControl.Height -= mediadetailsGroupBox.Height
            mediadetailsGroupBox.Visible = True
        Else
            mediadetailsGroupBox.Visible = False
        End If
        outputTabControl.SelectedTab = treeviewTabPage
        ' The copy report tab is taken out at start; Remove keeps the page object, so it can be
        ' added back later.
        outputTabControl.TabPages.Remove(copyreportTabPage)
    End Sub
    Private Sub OnSelectFolderClick(sender As Object, e As EventArgs) Handles changedirectoryButton.Click
        Dim result = FolderBrowserDialog1.ShowDialog()
        If result = DialogResult.OK Then
            Dim changedirectory As Boolean = True
            ' Only the "Network Drives" result prompts. No and Cancel both stop the load, while
            ' Yes goes on.
            If _genFunctions.GetDriveINFO(FolderBrowserDialog1.SelectedPath) = "Network Drives" Then
                Dim resulta As DialogResult = MessageBox.Show("You have chosen a network drive, Do you want to continue, reading files in network drive is significantly slower than in local drives?", "Warning", MessageBoxButtons.YesNoCancel)
                If resulta = DialogResult.No Then
                    changedirectory = False
                ElseIf resulta = DialogResult.Cancel Then
                    changedirectory = False
                End If
            End If
            If changedirectory = True Then
                Dim args = New CopyArguments()
                ' Find with searchAllChildren False checks only root nodes by Name, which
                ' BuildDirectoryNode sets to the full path, so the same folder is not loaded
                ' twice.
                Dim nodeexist = mydirectoriesTreeView.Nodes.Find(FolderBrowserDialog1.SelectedPath, False)
                ' BackgroundWorker throws if RunWorkerAsync is called while a previous load is
                ' still running, so a folder picked then is not loaded.
                If nodeexist.Count <= 0 And Not directoriesBackgroundWorker.IsBusy Then
                    args.thtopdirectory = FolderBrowserDialog1.SelectedPath
                    directoriesBackgroundWorker.RunWorkerAsync(args)
                    prompt1panel.Visible = False
                    mydirectoriesGroupBox.Visible = True
                    mydirectoriesTreeView.Visible = True
                    loadingdirectoriesPanel.Visible = True
                    loadingdirectoriesLabel.Text = "Loading Directory : " + FolderBrowserDialog1.SelectedPath
                    canceltreeloadLinkLabel.Visible = True
                    loadingPictureBox.Visible = True
                    prompt3panel.Visible = True
                    refresh()
                    ' The path is recorded only when a load was actually started.
                    _selectedDirectoryPaths.Add(FolderBrowserDialog1.SelectedPath)
                End If
            End If
        End If
    End Sub
    Private Sub BuildDirectoryNode(ByVal topDirectoryPath As Object)
        Dim tDirInfo As DirectoryInfo = New DirectoryInfo(CStr(topDirectoryPath))
        ' For a missing folder nothing is built and _rootDirectoryNode keeps its previous value.
        If tDirInfo.Exists Then
            _rootDirectoryNode = New TreeNode(tDirInfo.Name)
            _rootDirectoryNode.Tag = tDirInfo
            ' Text shows only the folder's own name, while Name holds the full path used for
            ' lookups and Tag keeps the DirectoryInfo.
            _rootDirectoryNode.Name = CStr(topDirectoryPath)
            AddDirectoryNodes(tDirInfo.GetDirectories, _rootDirectoryNode)
        End If
    End Sub
End Class
End Namespace
