' Drives the form's file scan and compile steps on background workers and shows the results in the
' main grid. ScanAvailableFiles lists the folders and then the accepted files of the directory
' stored in a tree node's Tag, filling the shared _filesTable and collecting a thumbnail for each
' accepted file. The analyse button calls Run_Compiler, which builds the _resultTable schema once,
' disables the form and starts the compile worker. OnCompileCompleted then re-enables the form and
' passes a successful result to ApplyCompileResult, which merges it into _resultTable and sets up
' the grid and buttons.
Imports System.IO
Imports Microsoft.WindowsAPICodePack.Shell
Namespace OblaLix
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form


    Private Sub ScanAvailableFiles(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles availablefileBackgroundWorker.DoWork
        Dim scanArgs As CopyArguments = e.Argument

        ' The node's Tag must hold a DirectoryInfo, because it is assigned to di below; anything
        ' else makes the cast fail and lands in the Catch.
        Dim directoryNode = scanArgs.thtreenodearg
        Dim thnewimages As ImageList = New ImageList

        ' The shared table is replaced on every scan, so rows from the previous directory never
        ' carry over.
        _filesTable = New DataTable("thtempmediadetailsdatatable")
        _filesTable.Columns.Add("Name", GetType(String))
        _filesTable.Columns.Add("Fullname", GetType(String))
        _filesTable.Columns.Add("filetype", GetType(String))
        _filesTable.Columns.Add("filesize", GetType(String))
        Try
            Dim di As DirectoryInfo = directoryNode.Tag
            Dim diar1 As DirectoryInfo() = di.GetDirectories
            Dim dra As DirectoryInfo
            Dim fi As FileInfo
            Dim idx As Integer

            ' Subfolders are added before files, so folder rows always come first in _filesTable.
            For Each dra In diar1
                ' A cancel request stops the loop and sets e.Cancel, so the completed handler sees
                ' a cancelled run rather than a partial result.
                If (availablefileBackgroundWorker.CancellationPending = True) Then

                    e.Cancel = True
                    Exit For
                Else

                    _filesTable.Rows.Add(dra.Name, "", "Folder", "")

                End If
            Next
            idx = 0
            For Each fi In di.GetFiles
                If (availablefileBackgroundWorker.CancellationPending = True) Then

                    e.Cancel = True
                    Exit For
                Else

                    ' idx counts every file visited, including those FileTypeCheck rejects, so
                    ' progress tracks the position in the whole listing.
                    idx = idx + 1
                    ' The double negative reduces to "FileTypeCheck returned True"; only those
                    ' files get a row and a thumbnail.
                    If Not _genFunctions.FileTypeCheck(fi.FullName, scanArgs) = False Then

                        _filesTable.Rows.Add(fi.Name, fi.FullName, "File", fi.Name)

                        Using shell As Microsoft.WindowsAPICodePack.Shell.ShellFile = Microsoft.WindowsAPICodePack.Shell.ShellFile.FromFilePath(fi.FullName)
                            ' Thumbnails are keyed by file name, which ties each image to the Name
                            ' value in its table row.
                            thnewimages.Images.Add(fi.Name, shell.Thumbnail.SmallBitmap)

                        End Using

                        ' The Double quotient is converted to the Integer percentage, e.g. the 3rd
                        ' of 12 files reports 3 / 12 * 100 = 25.
                        availablefileBackgroundWorker.ReportProgress((idx / di.GetFiles.Count) * 100)
                    End If

                End If


            Next
            ' The worker's result is the image list alone; the file rows reach the UI through the
            ' _filesTable field.
            e.Result = thnewimages

        Catch ex As Exception
            ' Any failure while reading the directory is reported and the run is marked cancelled.
            MessageBox.Show(ex.Message)
            e.Cancel = True
        End Try
    End Sub
    Public Sub availablefilesListView_MouseDoubleClick(sender As Object, e As EventArgs) Handles availablefilesListView.MouseDoubleClick

        ' Only rows tagged "File" are opened; their Name holds the path that Process.Start
        ' receives.
        If (availablefilesListView.SelectedItems(0).Tag = "File") Then
            System.Diagnostics.Process.Start(availablefilesListView.SelectedItems(0).Name.ToString)

        End If

    End Sub


    Private Sub OnCompileCompleted(sender As Object, e As ComponentModel.RunWorkerCompletedEventArgs) Handles compileFilesBackgroundWorker.RunWorkerCompleted


        ' Each branch closes the progress form and re-enables this form, undoing what Run_Compiler
        ' did before it started the worker.
        If (e.Error IsNot Nothing) Then
            MessageBox.Show(e.Error.Message)
            My.Forms.ProgressForm.Close()

            Enabled = True
            Focus()
        ElseIf (e.Cancelled) Then

            My.Forms.ProgressForm.Close()

            Enabled = True
            Focus()
        Else

            ' Only a successful run reaches the result table; errors and cancellations leave it
            ' unchanged.
            ApplyCompileResult(e.Result, "compileimages")

            My.Forms.ProgressForm.Close()

            Enabled = True
            Focus()


        End If

    End Sub
    Private Sub ApplyCompileResult(ByVal ticurrentresults As Object, ByVal thcurrentbackgroundprogress As Object)
        ' Merging happens only for the "compileimages" key; under any other key the rest of the
        ' method still runs on the existing table.
        If (thcurrentbackgroundprogress = "compileimages") Then
            'this is where datagrid results are listed
            If (ticurrentresults.Rows.Count > 0) Then
                _resultTable.Merge(ticurrentresults)

            End If
        End If
        ' Sorting on thlevel1 and accepting changes makes the merged rows unchanged rows in the
        ' bound view.
        _resultTable.DefaultView.Sort = thlevel1
        _resultTable.AcceptChanges()
        If (_checkedItems.Count < 1) Then
            'to be used as the source for the filecopy listbox
            _resultBindingSource.DataSource = _resultTable
            ' Clearing columns and rows first stops an earlier layout from mixing with the columns
            ' generated from the new binding.
            mainDataGridView.Columns.Clear()
            mainDataGridView.Rows.Clear()

            mainDataGridView.DataSource = _resultBindingSource

            mainDataGridView.AutoGenerateColumns = False
            mainDataGridView.AllowUserToResizeRows = False
            mainDataGridView.Columns.Item(0).Visible = False
            mainDataGridView.Columns.Item("filedid").DisplayIndex = 0
            mainDataGridView.Columns.Item("filedid").Visible = True
            mainDataGridView.Columns.Item("Pictures").ReadOnly = True
            mainDataGridView.Columns.Item("Pictures").HeaderText = ""

            mainDataGridView.Columns.Item("filename").ReadOnly = True
            mainDataGridView.Columns.Item("filename").HeaderText = "File Name"
            CType(mainDataGridView.Columns.Item("Pictures"), DataGridViewImageColumn).ImageLayout = DataGridViewImageCellLayout.Zoom

            mainDataGridView.Columns.Item("filepath").HeaderText = "<filepath>"
            mainDataGridView.Columns.Item("filetype").HeaderText = "<File type>"
            mainDataGridView.Columns.Item("filegroup").ReadOnly = True

            mainDataGridView.Columns.Item("filegroup").HeaderText = "*file group*"
            mainDataGridView.Columns.Item("filegroup").Width = 60

            mainDataGridView.Columns.Item("filegroup").ReadOnly = True

            mainDataGridView.Columns.Item("filenamecopy").HeaderText = "[copy file name]"
            mainDataGridView.Columns.Item("filenamecopy").ReadOnly = True

            mainDataGridView.Columns.Item("groupitems").Visible = False

            mainDataGridView.Columns.Item("mediacategorysort").HeaderText = "MediaCategory"

            mainDataGridView.Columns.Item("Description").ReadOnly = False

            mainDataGridView.Columns.Item("foldergroup").Visible = False
            mainDataGridView.AutoResizeColumns()
            ' Tab pages are removed according to user settings and are not added back here.
            If (My.Settings.tableview = False) Then

                outputTabControl.TabPages.Remove(tableviewTabPage)
            End If
            If (My.Settings.duplicatesview = False) Then
                outputTabControl.TabPages.Remove(duplicatesTabPage)

            End If
            _availableFilesStatus = "compileimages"

            outputTabControl.Visible = True
            mainGroupBox.Visible = True
            copyGroupBox.Visible = True
        End If

        _currentLevel = thlevel1
        ' With no destination the select button turns red; otherwise copying is enabled and its
        ' button turns green.
        If (destinationTextBox.Text = "") Then
            selectdestnationButton.BackColor = Color.FromArgb(255, 128, 128)

        Else

            copyfilesButton.Enabled = True
            copyfilesButton.BackColor = Color.FromArgb(192, 255, 192)

        End If

        resortButton.Enabled = True
        checkforDuplicates()

        treeresultListView.Items.Clear()
        ' The available paths are added after the grid setup, which is why that setup runs only on
        ' the first compile.
        _checkedItems.AddRange(_availableFilePaths)

        analysefilesButton.BackColor = SystemColors.ControlLight
        If (My.Settings.thprompts = True) Then

            treeviewpromptpanel.Visible = True


            sortpromptpanel.Visible = True

        End If

        mainPictureBox.Visible = True
        mediadetailsDataGridView.Visible = True
    End Sub
    ''' <summary>
    ''' _resultTable must already exist, because its column count is read before the table is
    ''' created. The schema is built only while it has no columns.
    ''' </summary>
    Public Sub Run_Compiler()
        ResetFilterState()
        prompt2panel.Visible = True
        ' Later runs keep the existing table and its rows, so each compile merges into the same
        ' results.
        If (_resultTable.Columns.Count = 0) Then
            _resultTable = New DataTable("thtempdatatable")

            'set up table of selected values
            _resultTable.Columns.Add("filedid", GetType(Integer))
            Dim col1 As DataColumn = _resultTable.Columns("filedid")
            ' With the default seed of 0, new rows are numbered 0, 1, 2 and so on in steps of 1.
            col1.AutoIncrement = True
            col1.AutoIncrementStep = 1


            _resultTable.Columns.Add("Pictures", GetType(System.Drawing.Image))

            _resultTable.Columns.Add("filename", GetType(String))
            _resultTable.Columns.Add("filepath", GetType(String))
            _resultTable.Columns.Add("filetype", GetType(String))

            _resultTable.Columns.Add("filegroup", GetType(String))

            _resultTable.Columns.Add("filenamecopy", GetType(String))

            _resultTable.Columns.Add("groupitems", GetType(Long))


            _resultTable.Columns.Add("mediacategory", GetType(String))

            _resultTable.Columns.Add("City", GetType(String))

            _resultTable.Columns.Add("Country", GetType(String))

            _resultTable.Columns.Add("Datetaken", GetType(String))

            _resultTable.Columns.Add("foldergroup", GetType(String))


        End If

        ' The completed event is raised on the UI thread, so it cannot run until this method
        ' returns; the form is therefore always disabled and the progress form shown before the
        ' completed handler undoes them.
        compileFilesBackgroundWorker.RunWorkerAsync()

        thcurrentbackgroundprogress = "compileimages"

        Enabled = False
        My.Forms.ProgressForm.Show()

    End Sub


    Private Sub OnCompileClicked(sender As Object, e As EventArgs) Handles analysefilesButton.Click
        ' Compiling requires at least one entry in the selected files list; otherwise only a
        ' warning is shown.
        If (selectedfilesListBox.Items.Count > 0) Then
            Run_Compiler()
        Else

            MessageBox.Show("Please select files. Press ok to continue.", My.Settings.ApplicationName + " - file validation", MessageBoxButtons.OK, MessageBoxIcon.Warning)


        End If

    End Sub
End Class
End Namespace
