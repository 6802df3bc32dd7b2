' Builds and displays file and folder listings for the main form on background workers.
' CompileFilesDoWork reads each new path's date, size, type and shell thumbnail into a fresh
' DataTable and reports its progress to OnCompileProgressChanged, which updates the shared
' ProgressForm. It also prunes _resultTable of paths that are no longer available.
' ResetFilterState copies the level combo selections into thlevel1 to thlevel3, which
' CompileFilesDoWork later uses as column names for the sort key. LoadFolderListView starts the
' folder worker, and SortedFolderCompleted then fills outputListView from _folderViewTable using
' the image list that worker returns.
Option Strict Off
Imports System.IO
Imports AssemblyMetadata

Namespace OblaLix
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

#Region "loadlistview"
    ''' <summary>
    ''' BackgroundWorker raises ProgressChanged on the thread that started it, so this handler can
    ''' touch ProgressForm controls directly; the title shows the percentage between two resource
    ''' strings.
    ''' </summary>
    Private Sub OnCompileProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles compileFilesBackgroundWorker.ProgressChanged
        Dim displaypath As String
        My.Forms.ProgressForm.Text = My.Settings.ApplicationName & ResourceStrings.ReadString(10901) & e.ProgressPercentage & ResourceStrings.ReadString(10944)
        My.Forms.ProgressForm.mainProgressBar.Value = e.ProgressPercentage
        displaypath = e.UserState
        ' Long paths are shortened to their first and last characters joined by a marker string,
        ' so the label keeps both the drive part and the file name.
        If Len(displaypath) > EmbeddedPayload.ReadInt32(6288) Then
            displaypath = Microsoft.VisualBasic.Left(displaypath, EmbeddedPayload.ReadInt32(6292)) & ResourceStrings.ReadString(10947) & Microsoft.VisualBasic.Right(displaypath, EmbeddedPayload.ReadInt32(6296))
        End If
        My.Forms.ProgressForm.progressreportLabel.Text = displaypath
        ' At one set percentage the path is replaced by fixed text, so the last file's path does
        ' not stay on screen.
        If e.ProgressPercentage = EmbeddedPayload.ReadInt32(6300) Then
            My.Forms.ProgressForm.progressreportLabel.Text = ResourceStrings.ReadString(10958)
        End If
        My.Forms.ProgressForm.Refresh()
    End Sub

    Private Sub CompileFilesDoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles compileFilesBackgroundWorker.DoWork

        Dim newFilename As DateTime = Nothing
        Dim namepath As String = ""
        Dim thisyear As String = ""
        ' i is both the row index for the pruning loop and the counter for the progress
        ' percentage.
        Dim i As Integer = EmbeddedPayload.ReadInt32(6304)


        ' The running total is reset on each run, and only files added in this pass add to it;
        ' rows kept in _resultTable do not.
        _runningTotal = EmbeddedPayload.ReadInt32(6308)
        Dim dt As New DataTable
        Dim dcID As DataColumn = dt.Columns.Add(ResourceStrings.ReadString(10089), GetType(Integer))

        ' The ID column numbers new rows by itself, so rows added below never set it.
        With dt.Columns(ResourceStrings.ReadString(10089))
            .AutoIncrement = CBool(EmbeddedPayload.ReadInt32(6312))
            .AutoIncrementStep = EmbeddedPayload.ReadInt32(6316)
        End With

        Dim dcmyfileImage As DataColumn = dt.Columns.Add(ResourceStrings.ReadString(10094), GetType(Image))
        Dim dcmyfilename As DataColumn = dt.Columns.Add(ResourceStrings.ReadString(9906), GetType(String))
        Dim dct As DataColumn = dt.Columns.Add(ResourceStrings.ReadString(10410), GetType(String))
        Dim dcmyfiletype As DataColumn = dt.Columns.Add(ResourceStrings.ReadString(10164), GetType(String))
        dt.Columns.Add(ResourceStrings.ReadString(10198), GetType(String))
        Dim dcmysize As DataColumn = dt.Columns.Add(ResourceStrings.ReadString(10234), GetType(String))
        Dim dcmysizev2 As DataColumn = dt.Columns.Add(ResourceStrings.ReadString(10425), GetType(Long))
        Dim dcmydate As DataColumn = dt.Columns.Add(ResourceStrings.ReadString(10450), GetType(String))
        Dim dcmyfileyear As DataColumn = dt.Columns.Add(ResourceStrings.ReadString(9133), GetType(String))
        Dim dcmyfilemonth As DataColumn = dt.Columns.Add(ResourceStrings.ReadString(9151), GetType(String))
        Dim dcmyfileday As DataColumn = dt.Columns.Add(ResourceStrings.ReadString(9173), GetType(String))
        Dim dcmysort As DataColumn = dt.Columns.Add(ResourceStrings.ReadString(10352), GetType(String))

        Dim arr As New List(Of String)
        ' arr starts as a copy of every available path, and the loop below takes out those already
        ' present in _resultTable.
        arr = _availableFilePaths.ToList
        ' Pruning runs only when enough items are checked; otherwise every available path is
        ' processed again.
        If _checkedItems.Count > EmbeddedPayload.ReadInt32(6320) Then
            i = _resultTable.Rows.Count - EmbeddedPayload.ReadInt32(6324)
            ' Rows whose path is no longer in _availableFilePaths are dropped from _resultTable;
            ' rows still present take their path out of arr, so the loop below only processes new
            ' paths.
            While i >= EmbeddedPayload.ReadInt32(6332)
                If _availableFilePaths.Contains(_resultTable(i)(ResourceStrings.ReadString(10198))) Then
                    arr.Remove(_resultTable(i)(ResourceStrings.ReadString(10198)))
                Else

                    _resultTable.Rows.RemoveAt(i)
                End If
                i = i + EmbeddedPayload.ReadInt32(6328)
            End While
        End If

        For Each item As String In arr
            ' Cancellation is checked once per file, before any work on it, so rows added before
            ' the stop stay in dt, and dt is still assigned to e.Result.
            If compileFilesBackgroundWorker.CancellationPending Then
                e.Cancel = CBool(EmbeddedPayload.ReadInt32(6336))
                Exit For
            End If
            i = i + EmbeddedPayload.ReadInt32(6340)
            ' i continues from the value the pruning loop left it at, or from its starting value
            ' if pruning was skipped, and is scaled against the full count of available paths.
            compileFilesBackgroundWorker.ReportProgress(i / _availableFilePaths.Count * EmbeddedPayload.ReadDouble(6344), item.ToString)
            ' namepath is the text after the last match of the separator string, found by InStrRev
            ' from the end of the path.
            namepath = Microsoft.VisualBasic.Right(item.ToString, Len(item.ToString) - InStrRev(item.ToString, ResourceStrings.ReadString(10979), EmbeddedPayload.ReadInt32(6352), CType(EmbeddedPayload.ReadInt32(6356), CompareMethod)))
            ' Despite its name, thisyear holds the file type; it decides whether the date taken is
            ' read and it fills the file-type column.
            thisyear = _genFunctions.ReturnFileType(item.ToString)

            ' A failed read of the date taken is swallowed, and newFilename stays empty.
            newFilename = Nothing
            Try
                If thisyear = ResourceStrings.ReadString(10982) Then
                    newFilename = _genFunctions.DateTime_GetDateTakenFromImage(item.ToString)
                End If
            Catch
            End Try
            ' Going through ToString and CDate rounds the last-write time to the precision of the
            ' current culture's date format.
            Dim newFilemodif As Date = CDate(File.GetLastWriteTime(item.ToString).ToString)
            Dim newFiledate As Date = Date.FromOADate(EmbeddedPayload.ReadDouble(6364))
            Dim tmpDate As String
            Dim tmpmonth As String
            Dim tmpday As String
            Dim tmpsort As String
            ' A newFilename left at Nothing is DateTime.MinValue, which is never later than the
            ' cutoff date; tmpsort records which date source was chosen and goes into the date
            ' column.
            If DateTime.Compare(newFilename, newFiledate) > EmbeddedPayload.ReadInt32(6372) Then
                tmpDate = newFilename.Year.ToString
                tmpmonth = newFilename.Month.ToString
                tmpday = newFilename.Day.ToString
                tmpsort = ResourceStrings.ReadString(10993)
            Else
                tmpDate = newFilemodif.Year.ToString
                tmpmonth = newFilemodif.Month.ToString
                tmpday = newFilemodif.Day.ToString
                tmpsort = ResourceStrings.ReadString(11014)
            End If
            ' The Using block disposes the ShellFile once the row is built, after its small
            ' thumbnail has been copied into the image column.
            Using shellFile As Microsoft.WindowsAPICodePack.Shell.ShellFile = Microsoft.WindowsAPICodePack.Shell.ShellFile.FromFilePath(item.ToString)
                Dim thefilesize As String
                ' FileLen returns a Long that is kept as text here and converted back implicitly
                ' under Option Strict Off for the total and the Long size column.
                thefilesize = FileLen(item.ToString)
                _runningTotal = _runningTotal + thefilesize
                Dim drnew As DataRow = dt.NewRow
                drnew(ResourceStrings.ReadString(10094)) = shellFile.Thumbnail.SmallBitmap
                ' The file name and its upper-cased extension are split off namepath by fixed
                ' character counts taken from the payload.
                drnew(ResourceStrings.ReadString(9906)) = Microsoft.VisualBasic.Left(namepath, Len(namepath) - EmbeddedPayload.ReadInt32(6376))
                drnew(ResourceStrings.ReadString(10410)) = UCase(Microsoft.VisualBasic.Right(namepath, EmbeddedPayload.ReadInt32(6380)))
                drnew(ResourceStrings.ReadString(10164)) = thisyear
                drnew(ResourceStrings.ReadString(10198)) = item.ToString
                drnew(ResourceStrings.ReadString(10450)) = tmpsort
                drnew(ResourceStrings.ReadString(10234)) = _genFunctions.SetBytes(thefilesize)
                drnew(ResourceStrings.ReadString(10425)) = thefilesize
                drnew(ResourceStrings.ReadString(9133)) = tmpDate
                drnew(ResourceStrings.ReadString(9151)) = _genFunctions.Setmonth(tmpmonth)
                drnew(ResourceStrings.ReadString(9173)) = tmpday

                ' thlevel1 and thlevel2 are column names captured by ResetFilterState. When all
                ' three levels are set, neither branch runs, and the sort column is left as
                ' DBNull.
                If thlevel3 = "" And thlevel2 <> "" Then
                    drnew(ResourceStrings.ReadString(10352)) = CheckForDuplicate(drnew(ResourceStrings.ReadString(9906)), drnew(thlevel1), drnew(thlevel2), "")
                ElseIf thlevel2 = "" Then
                    drnew(ResourceStrings.ReadString(10352)) = CheckForDuplicate(drnew(ResourceStrings.ReadString(9906)), drnew(thlevel1), "", "")
                End If
                dt.Rows.Add(drnew)
            End Using
        Next
        e.Result = dt
    End Sub

    ''' <summary>
    ''' Width and height take the same selected value, so thumbnails are always square, and the tree
    ''' is then sorted again from the selected node or, if none is selected, from the top node.
    ''' </summary>
    Private Sub ThumbnailSizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles thumbnailsizeComboBox.SelectionChangeCommitted
        _thumbnailWidth = thumbnailsizeComboBox.SelectedValue
        _thumbnailHeight = thumbnailsizeComboBox.SelectedValue
        If outputTreeView.SelectedNode Is Nothing Then
            Call StartNodeSort(outputTreeView.TopNode)
            Exit Sub
        End If
        Call StartNodeSort(outputTreeView.SelectedNode)
    End Sub

    Private Sub Level2ComboBoxSelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Clearing level 2 also clears level 3, so no third-level value can remain without a
        ' second level.
        If level2ComboBox.Text = "" Then
            level3ComboBox.Text = ""
            level3ComboBox.SelectedValue = ""
            level3ComboBox.Enabled = CBool(EmbeddedPayload.ReadInt32(6404))
        Else
            level3ComboBox.Enabled = CBool(EmbeddedPayload.ReadInt32(6408))
        End If
    End Sub
#End Region

#Region "reset"
    ''' <summary>
    ''' Takes a snapshot of the three combo selections for the compile worker to use, then clears
    ''' the chosen level values and the paths, and detaches the details grid.
    ''' </summary>
    Private Sub ResetFilterState()
        thlevel1 = level1ComboBox.SelectedValue
        thlevel2 = level2ComboBox.SelectedValue
        thlevel3 = level3ComboBox.SelectedValue
        _level1Value = ""
        _level2Value = ""
        _level3Value = ""
        _inputPath = ""
        _backupPath = ""
        mediadetailsDataGridView.DataSource = Nothing
    End Sub
#End Region

#Region "sortedfolder"
    Private Sub LoadFolderListView(outlistloadpath)
        ' A sentinel level name is replaced by the first chosen level before the worker starts.
        If _currentLevel = ResourceStrings.ReadString(11039) Then
            _currentLevel = thlevel1
        End If
        ' A call made while the worker is busy is dropped, not queued, so that request never
        ' loads.
        If Not Me.sortedfolderBackgroundWorker.IsBusy Then
            Dim args As New MainForm.CopyArguments
            args.outlistloadpath = outlistloadpath
            Me.sortedfolderBackgroundWorker.RunWorkerAsync(args)
            loadfolderlistviewProgressBar.Visible = CBool(EmbeddedPayload.ReadInt32(6416))
            folderloadinggifPictureBox.Visible = CBool(EmbeddedPayload.ReadInt32(6420))
        End If

    End Sub

    Private Sub SortedFolderCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles sortedfolderBackgroundWorker.RunWorkerCompleted
        'check the result
        If e.Error IsNot Nothing Then
            ' On error the message is shown, both loading indicators are hidden, and the list view
            ' keeps its old items.
            MessageBox.Show(e.Error.Message)
            loadfolderlistviewProgressBar.Visible = False
            folderloadinggifPictureBox.Visible = False
            Return
        ElseIf e.Cancelled Then
            loadfolderlistviewProgressBar.Visible = CBool(EmbeddedPayload.ReadInt32(6424))
            folderloadinggifPictureBox.Visible = CBool(EmbeddedPayload.ReadInt32(6428))
        Else
            loadfolderlistviewProgressBar.Visible = CBool(EmbeddedPayload.ReadInt32(6432))
            folderloadinggifPictureBox.Visible = CBool(EmbeddedPayload.ReadInt32(6436))
            outputListView.Items.Clear()
            Dim folderImages As New ImageList()
            folderImages.ImageSize = New Size(EmbeddedPayload.ReadInt32(6440), EmbeddedPayload.ReadInt32(6444))
            folderImages = e.Result

            outputListView.LargeImageList = folderImages

            ' Items come from _folderViewTable, not from e.Result, so ImageKey values must match
            ' keys in that image list.
            For Each row In _folderViewTable.Rows
                Dim listitm As ListViewItem = Nothing

                listitm = New ListViewItem(row(ResourceStrings.ReadString(9906)).ToString, EmbeddedPayload.ReadInt32(6456))

                listitm.Tag = row(ResourceStrings.ReadString(11048))
                listitm.Name = row(ResourceStrings.ReadString(11055))
                If row(ResourceStrings.ReadString(11048)) = ResourceStrings.ReadString(9963) Then
                    listitm.ImageIndex = EmbeddedPayload.ReadInt32(6488)

                Else
                    listitm.ImageKey = row(ResourceStrings.ReadString(9906)).ToString()
                End If
                ' The stored unlock setting is compared with the decoded value for every row, and
                ' _genFunctions.close is called on any mismatch.
                If String.Compare(My.Settings.Myunlock, CStr(_genFunctions.Decode(Reg, DecodeKey)), CBool(EmbeddedPayload.ReadInt32(6500))) <> 0 Then
                    _genFunctions.close()
                End If

                outputListView.Items.Add(listitm)
            Next
            ' Once every item has been added, the menu is rebuilt from the current level and the
            ' three chosen level values.
            _genFunctions.buildmenu(_currentLevel, _level1Value, _level2Value, _level3Value)
        End If

    End Sub

    Public Sub sortedfolderBackgroundWorker_ProgressChanged(sender As Object, e As System.ComponentModel.ProgressChangedEventArgs) Handles sortedfolderBackgroundWorker.ProgressChanged
        ' Any failure here is ignored, for example a percentage outside the progress bar's range,
        ' so a bad report never stops the worker.
        Try
            loadfolderlistviewProgressBar.Value = e.ProgressPercentage
            ' In one sort mode, the user state carries an image list that becomes the view's small
            ' image list while loading goes on.
            If _sortMode = ResourceStrings.ReadString(11064) Then
                outputListView.SmallImageList = e.UserState
            End If
            loadfolderlistviewProgressBar.Refresh()
        Catch

        End Try

    End Sub
#End Region

End Class

End Namespace
