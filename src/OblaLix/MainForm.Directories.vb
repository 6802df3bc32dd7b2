' Builds a tree of folders on one background worker and, on a second, keeps two shared lists in
' step with the folders the user ticks: ticked folders and the accepted files directly inside
' them. A third worker fills the file preview list for a clicked node. Each worker gets a
' CopyArguments object, filled on the UI thread from the user's file-type settings, and its
' RunWorkerCompleted handler then updates the controls. The tree stays disabled from a user's tick
' until the file worker finishes, so only one file load runs at a time.
Imports System.ComponentModel
Imports System.IO
Imports System.Drawing.Imaging
Imports Microsoft.WindowsAPICodePack.Shell

Namespace OblaLix
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    'Bindings and lists for selected files and directories

    Private Sub AddDirectoryNodes(ByVal dirinfo As IO.DirectoryInfo(), ByVal node As TreeNode)
        ' Recursively builds one node per folder, depth first, and attaches each node to its
        ' parent only after its whole subtree is built. Tag keeps the DirectoryInfo and Name keeps
        ' the full path, which OnDirectoryTreeAfterCheck later passes to the file worker as the
        ' folder path.
        Dim subnode As TreeNode
        Dim subdirinfos As IO.DirectoryInfo()
        Dim dirinfo3 As IO.DirectoryInfo
        For Each dirinfo3 In dirinfo
            ' Cancellation is checked before each folder at every level, so a cancelled load
            ' leaves the tree built so far.
            If directoriesBackgroundWorker.CancellationPending Then
                Exit For
            Else
                Try
                    subnode = New TreeNode(dirinfo3.Name, 0, 0)
                    subnode.Tag = dirinfo3
                    subnode.Name = dirinfo3.FullName
                    subnode.ImageKey = "folder"
                    subdirinfos = dirinfo3.GetDirectories()
                    ' The count converts to Boolean, so any non-zero length recurses and zero
                    ' skips the call.
                    If subdirinfos.Length Then
                        AddDirectoryNodes(subdirinfos, subnode)
                    End If
                    node.Nodes.Add(subnode)
                Catch
                End Try
            End If

        Next

    End Sub

    Private Sub OnDirectoriesWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles directoriesBackgroundWorker.RunWorkerCompleted
        ' Runs on the UI thread once the tree build ends, whether it finished or was cancelled.
        loadingdirectoriesPanel.Visible = False
        loadingPictureBox.Visible = False
        If My.Settings.thprompts Then prompt3panel.Visible = False
        changedirectoryButton.BackColor = SystemColors.ControlLight
        mydirectoriesTreeView.Visible = True
        Call _options.setdirectoryfiles()
        ' The root node is shown only now, after the worker has finished adding children to it.
        mydirectoriesTreeView.Nodes.Add(_rootDirectoryNode)
    End Sub
    Private Sub OnDirectoriesWorkerDoWork(sender As Object, e As DoWorkEventArgs) Handles directoriesBackgroundWorker.DoWork

        Dim thargs = CType(e.Argument, CopyArguments)
        Dim thtopdirectory As String = thargs.thtopdirectory

        If directoriesBackgroundWorker.CancellationPending Then
            e.Cancel = True

        End If

        ' BuildDirectoryNode runs on the worker thread, so it must not touch controls directly.
        Call BuildDirectoryNode(thtopdirectory)

    End Sub

    Private Sub OnCancelTreeLoadClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles canceltreeloadLinkLabel.LinkClicked
        ' Only asks to stop; AddDirectoryNodes sees the request at its next folder.
        directoriesBackgroundWorker.CancelAsync()
    End Sub

    ''' <summary>
    ''' Copies one check state to every descendant, depth first.
    ''' </summary>
    Private Sub SetNodesChecked(ByVal thnode As TreeNode, ByVal selectchild As Boolean)
        Dim subnode As TreeNode
        For Each subnode In thnode.Nodes
            ' Setting Checked here raises AfterCheck again for each descendant;
            ' OnDirectoryTreeAfterCheck ignores these because they are not mouse actions.
            subnode.Checked = selectchild

            If subnode.Nodes.Count > 0 Then
                SetNodesChecked(subnode, selectchild)
            End If
        Next
    End Sub
    Private Sub OnGetFilesWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles getfilesBackgroundWorker.RunWorkerCompleted
        ' e.Result is the node the user ticked. The cascade runs here on the UI thread, while the
        ' tree is still disabled, and the tree is enabled again further down.
        If e.Result.Nodes.Count > 0 Then
            SetNodesChecked(CType(e.Result, TreeNode), e.Result.checked)
        End If
        ' Clearing DataSource first makes each list box read its list again, because the lists
        ' were changed in place by the worker. selectedfilesListBox shows file paths, and
        ' selecteddirectoriesListBox shows folder paths.
        selectedfilesListBox.DataSource = Nothing
        _directoryBindingSource.DataSource = _availableFilePaths
        selectedfilesListBox.DataSource = _directoryBindingSource

        selecteddirectoriesListBox.DataSource = Nothing
        _fileBindingSource.DataSource = _fileList
        selecteddirectoriesListBox.DataSource = _fileBindingSource

        analysefilesButton.BackColor = Color.FromArgb(56, 122, 93)
        resortButton.BackColor = SystemColors.ControlLight
        resortButton.Enabled = True
        copyfilesButton.BackColor = SystemColors.ControlLight
        copyfilesButton.Enabled = True
        _availableFilesStatus = "OblaLix files|*"
        ' Enabling the tree comes after SetNodesChecked, which disables it again through
        ' AfterCheck for each child it ticks.
        mydirectoriesTreeView.Enabled = True
        analysefilesButton.Visible = True
        loadingPictureBox.Visible = False
        loadingdirectoriesPanel.Visible = False
        analysefilesButton.Enabled = True
        changedirectoryButton.Enabled = True
        mydirectoriesTreeView.Visible = True
        prompt3panel.Visible = True
        If My.Settings.thprompts Then prompt2panel.Visible = True
    End Sub
    Private Sub OnGetFilesWorkerDoWork(sender As Object, e As DoWorkEventArgs) Handles getfilesBackgroundWorker.DoWork
        Dim theargs = CType(e.Argument, CopyArguments)

        Dim targetpath As String
        targetpath = theargs.selecteddirectory
        Dim thischeckedbit As Boolean
        thischeckedbit = theargs.selectednodechecked
        Dim thischeckednode As TreeNode
        thischeckednode = theargs.checkednode

        Dim selectedfiles = New List(Of String)

        ' A tick adds only the files directly in the clicked folder. The child nodes ticked later
        ' by SetNodesChecked do not start loads of their own.
        If thischeckedbit Then
            Try
                selectedfiles = Directory.GetFiles(targetpath, "*.*", SearchOption.TopDirectoryOnly).ToList()
            Catch ex As Exception
                ' If the framework listing throws, such as when access is denied, the helper's
                ' list is used instead.
                selectedfiles = _genFunctions.GetFilesList(targetpath, False)
            End Try


            ' Walking backwards keeps RemoveAt from shifting items that have not been visited yet.
            ' A file whose type FileTypeCheck rejects is dropped, as is a path already listed.
            For IDX = selectedfiles.Count - 1 To 0 Step -1
                'Check for the right file type


                If _genFunctions.FileTypeCheck(selectedfiles(IDX), theargs) = False Then
                    selectedfiles.RemoveAt(IDX)
                ElseIf _availableFilePaths.Contains(selectedfiles(IDX)) Then
                    selectedfiles.RemoveAt(IDX)
                End If
            Next
            ' The folder path is appended on each tick, with no check for duplicates.
            _fileList.Add(targetpath)
            If selectedfiles.Count > 0 Then _availableFilePaths.AddRange(selectedfiles)
        End If
        If Not thischeckedbit Then
            ' Unticking removes this folder and every entry inside it, so files and folders from
            ' its subfolders go as well, but a sibling whose name begins the same way stays.
            For IDX = _availableFilePaths.Count - 1 To 0 Step -1
                ' Each path and the folder get a trailing separator before the prefix test. For
                ' targetpath "C:\Pics" (7 chars), the test takes 8 chars: "C:\Pics\a.jpg\" gives
                ' "C:\Pics\", which matches, and "C:\Pics2\b.jpg\" gives "C:\Pics2", which does
                ' not.
                If Microsoft.VisualBasic.Left(_availableFilePaths(IDX).ToString & Path.DirectorySeparatorChar, Len(targetpath) + 1) = targetpath & Path.DirectorySeparatorChar Then
                    _availableFilePaths.RemoveAt(IDX)
                End If

            Next
            For IDX = _fileList.Count - 1 To 0 Step -1
                If Microsoft.VisualBasic.Left(_fileList(IDX).ToString & Path.DirectorySeparatorChar, Len(targetpath) + 1) = targetpath & Path.DirectorySeparatorChar Then
                    _fileList.RemoveAt(IDX)
                End If
            Next

        End If
        ' Handed to OnGetFilesWorkerCompleted so the clicked node's check state can be copied to
        ' its children there.
        e.Result = thischeckednode

    End Sub


    Private Sub OnDirectoryTreeAfterCheck(sender As Object,
                                             e As TreeViewEventArgs) Handles mydirectoriesTreeView.AfterCheck
        ' Stays disabled until OnGetFilesWorkerCompleted enables it again, so no second check can
        ' start getfilesBackgroundWorker while it is still busy.
        mydirectoriesTreeView.Enabled = False
        Dim selectednodes As New List(Of String)


        ' Checks set in code, as in SetNodesChecked, arrive with TreeViewAction.Unknown, so only
        ' the user's own click or key starts a load and the cascade does not start a load per child.
        If e.Action = TreeViewAction.ByMouse Or e.Action = TreeViewAction.ByKeyboard Then
            Dim thargs As New CopyArguments
            ' The file-type switches are read here on the UI thread, so the worker receives them
            ' as plain values.
            thargs.selectednodechecked = e.Node.Checked
            thargs.selecteddirectory = e.Node.Name
            thargs.checkednode = e.Node
            thargs.JpgSwitch = My.Settings.thjpg
            thargs.gifswitch = My.Settings.thgif
            thargs.pngswitch = My.Settings.thpng
            thargs.bmpswitch = My.Settings.thbmp
            thargs.psdswitch = My.Settings.thpsd
            thargs.rawswitch = My.Settings.thraw
            thargs.tifswitch = My.Settings.thtif
            thargs.mp4switch = My.Settings.thmp4
            thargs.movswitch = My.Settings.thmov
            thargs.aviswitch = My.Settings.thavi
            thargs.wmaswitch = My.Settings.thwma
            thargs.mp3switch = My.Settings.thmp3
            thargs.wavswitch = My.Settings.thwav
            thargs.m4aswitch = My.Settings.thm4a

            getfilesBackgroundWorker.RunWorkerAsync(thargs)

            loadingPictureBox.Visible = True
            loadingdirectoriesPanel.Visible = True
            loadingdirectoriesLabel.Text = _loadingDirectoriesText
            canceltreeloadLinkLabel.Visible = True

            analysefilesButton.Enabled = True
            changedirectoryButton.Enabled = True
        End If

    End Sub
    Private Sub OnDirectoryNodeMouseClick(sender As Object,
                                            e As TreeNodeMouseClickEventArgs) Handles mydirectoriesTreeView.NodeMouseClick
        Dim thargs As New CopyArguments
        thargs.thtreenodearg = e.Node
        thargs.JpgSwitch = My.Settings.thjpg
        thargs.gifswitch = My.Settings.thgif
        thargs.pngswitch = My.Settings.thpng
        thargs.bmpswitch = My.Settings.thbmp
        thargs.psdswitch = My.Settings.thpsd
        thargs.rawswitch = My.Settings.thraw
        thargs.tifswitch = My.Settings.thtif
        thargs.mp4switch = My.Settings.thmp4
        thargs.movswitch = My.Settings.thmov
        thargs.aviswitch = My.Settings.thavi
        thargs.wmaswitch = My.Settings.thwma
        thargs.mp3switch = My.Settings.thmp3
        thargs.wavswitch = My.Settings.thwav
        thargs.m4aswitch = My.Settings.thm4a
        ' The progress bar appears before the busy check, so it shows in both cases.
        loadavialableimagesProgressBar.Visible = True
        ' A click while the preview worker is busy only cancels it and moves the selection back
        ' one visible node. No new load starts, so the user has to click again.
        If availablefileBackgroundWorker.IsBusy Then
            availablefileBackgroundWorker.CancelAsync()
            mydirectoriesTreeView.SelectedNode = e.Node.PrevVisibleNode
            Exit Sub
        End If
        availablefileBackgroundWorker.RunWorkerAsync(thargs)

    End Sub
    Public Sub availablefilesBackgroundworker_ProgressChanged(sender As Object, e As ProgressChangedEventArgs) Handles availablefileBackgroundWorker.ProgressChanged
        ' ProgressChanged is raised on the UI thread, so the bar can be updated directly.
        loadavialableimagesProgressBar.Value = e.ProgressPercentage
        loadavialableimagesProgressBar.Refresh()
    End Sub
    Private Sub OnAvailableFilesWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles availablefileBackgroundWorker.RunWorkerCompleted
        If e.Error IsNot Nothing Then
            ' On error the progress bar is left visible and the old items stay.
            MessageBox.Show(e.Error.Message)
        ElseIf e.Cancelled Then
            loadavialableimagesProgressBar.Visible = False
        Else
            loadavialableimagesProgressBar.Visible = False
            availablefilesListView.Items.Clear()

            ' The worker's ImageList is keyed by file name; OblaLix rows instead use image index
            ' 1.
            availablefilesListView.LargeImageList = CType(e.Result, ImageList)

            Dim lvi As ListViewItem = Nothing

            ' Rows come from _filesTable, not from e.Result. e.Result supplies only the images,
            ' which are matched to each row by name.
            For Each row In _filesTable.Rows
                ' Index 0 is the default image for a row whose name has no image in the list.
                lvi = New ListViewItem(row("Name").ToString, 0)

                lvi.Tag = row("Filetype")
                lvi.Name = row("Fullname")
                If row("Filetype") = "OblaLix" Then
                    lvi.ImageIndex = 1
                Else
                    ' In WinForms, setting ImageKey clears ImageIndex, so the image is looked up
                    ' by file name.
                    lvi.ImageKey = row("Name")
                End If
                availablefilesListView.Items.Add(lvi)
            Next

            ' Column widths are fitted to the new item text after all rows are added.
            availablefilesListView.AutoResizeColumns(ColumnHeaderAutoResizeStyle.ColumnContent)
        End If
    End Sub

End Class
End Namespace
