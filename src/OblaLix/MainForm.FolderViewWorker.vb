' Runs as a BackgroundWorker's DoWork handler and rebuilds the folder view for the grouping level
' named by _currentLevel. It fills the shared _folderViewTable from _resultTable, using level
' columns thlevel1 to thlevel3 and the values already chosen in _level1Value to _level3Value. It
' also builds a small and a large ImageList, each image keyed by the row's KeyColumn value. Each
' level block runs a cancellable loop that reports progress, adds folder rows for distinct group
' values, and adds file rows with shell thumbnails where a value is empty or no deeper level
' exists. The small list leaves through the last ReportProgress call and the large list through
' e.Result, so the UI side must handle both the progress and completion events.
Imports AssemblyMetadata

Namespace OblaLix
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    ' Columns of _folderViewTable; KeyColumn holds each entry's key and is taken from the result
    ' row of the same name.
    Private Const KeyColumn As String = "filenamecopy"
    Private Const datecreated As String = "datecreated"
    Private Const imgoriginalFilepath As String = "imgoriginalFilepath"
    ' Image key shared by every folder entry.
    Private Const FolderImageKey As String = "subitems"
    Private Const ProgressStep As Integer = 1
    Private Const txtEmpty As String = ""
    ' _sortMode once both image lists are built.
    Private Const SortModeReady As String = "controls"

    ''' <summary>
    ''' Fills _folderViewTable and two image lists for the current grouping level. Above the deepest
    ''' level, each distinct group value becomes a folder row. At a level with no further grouping,
    ''' or once every level value is chosen, each matching file becomes a row. The small list goes
    ''' out with the final progress report and the large list as e.Result.
    ''' </summary>
    Private Sub BuildSortedFolderImages(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles sortedfolderBackgroundWorker.DoWork
        ' DirectCast throws InvalidCastException unless the worker was started with a
        ' CopyArguments instance as its argument.
        Dim outlistloadpath As String = DirectCast(e.Argument, CopyArguments).outlistloadpath

        Dim largeImages As New ImageList()
        Dim smallImages As New ImageList

        ' A single progress counter is shared by every loop below and is never reset between the
        ' outer and inner loops.
        Dim i As Integer = 0
        ' _sortMode stays empty while the build runs and is set to SortModeReady only at the end.
        ' Cancellation does not skip that final step.
        _sortMode = ""
        ' The table is replaced, not cleared, on every run. Any view that still holds the old
        ' table keeps showing the old rows until it is rebound.
        _folderViewTable = New DataTable("files")
        _folderViewTable.Columns.Add(KeyColumn, GetType(String))
        _folderViewTable.Columns.Add("filename", GetType(String))
        _folderViewTable.Columns.Add("filepath", GetType(String))
        _folderViewTable.Columns.Add(datecreated, GetType(String))
        _folderViewTable.Columns.Add(imgoriginalFilepath, GetType(String))
        ' ImageList rejects any ImageSize dimension above 256, so 256 is the largest width
        ' allowed. Each thumbnail is passed these exact dimensions, so every image matches its
        ' list.
        smallImages.ImageSize = New Size(200, 200)
        largeImages.ImageSize = New Size(256, 200)

        ' A 32-bit depth keeps the alpha channel of the folder icon and the shell thumbnails.
        smallImages.ColorDepth = ColorDepth.Depth32Bit
        largeImages.ColorDepth = ColorDepth.Depth32Bit


        ' Every folder row shares this one image. Folder rows store the same FolderImageKey key in
        ' their datecreated column.
        smallImages.Images.Add(FolderImageKey, _genFunctions.CenteredImagetobitmap(My.Resources.Folder, smallImages.ImageSize.Width, smallImages.ImageSize.Height))

        ' Both lists use the same key for the folder image, so one key lookup works whichever list
        ' a view is showing.
        largeImages.Images.Add(FolderImageKey, _genFunctions.CenteredImagetobitmap(My.Resources.Folder, largeImages.ImageSize.Width, largeImages.ImageSize.Height))




        ' The level blocks below are separate If statements, not one chain. Each one tests
        ' _currentLevel against its own level column, and the block that matches decides which
        ' rows and images are produced.
        If _currentLevel = thlevel1 Then
            ' At the top level the view has no filter, so groups and files come from every row of
            ' _resultTable.
            Dim view = _resultTable.AsDataView()

            ' ToTable(True, column) gives one row per distinct value of that column, and each
            ' distinct value becomes one folder entry.
            Dim groups = view.ToTable(True, thlevel1)

            For Each drw As DataRow In groups.Rows
                If sortedfolderBackgroundWorker.CancellationPending Then
                    e.Cancel = True : Exit For
                Else
                    i += ProgressStep
                    ' The Double ratio is converted to the Integer percentage. With 4 groups, i =
                    ' 1 gives 1/4*99 = 24.75, which becomes 25, and i = 4 gives 99. The final 100
                    ' is sent only after all loops end. ReportProgress throws unless
                    ' WorkerReportsProgress is enabled on the worker.
                    sortedfolderBackgroundWorker.ReportProgress(i / groups.Rows.Count * 99)
                End If


                If drw(_currentLevel) <> "" Then

                    Dim dr1 As DataRow = _folderViewTable.NewRow()

                    ' The folder key is built by _genFunctions.SetFiletypes from the level column
                    ' and the group value, so a distinct value yields a distinct key only if
                    ' SetFiletypes keeps them apart.
                    dr1(KeyColumn) = _genFunctions.SetFiletypes(_currentLevel, drw(_currentLevel)).ToString
                    dr1("filename") = ""
                    dr1("filepath") = drw(_currentLevel)
                    dr1(datecreated) = FolderImageKey
                    dr1(imgoriginalFilepath) = _genFunctions.SetFiletypes(_currentLevel, drw(_currentLevel))

                    _folderViewTable.Rows.Add(dr1)

                End If

                ' Only a group whose value is empty gets this inner pass. Files that have no value
                ' at this level are listed next to the folders, not inside a folder.
                If drw(_currentLevel) = "" Then



                    ' Exit For in this inner loop leaves only the inner loop. The outer loop sees
                    ' the pending cancellation at its next pass and stops as well.
                    For Each drw1 As DataRow In view.ToTable.Rows
                        If sortedfolderBackgroundWorker.CancellationPending Then
                            e.Cancel = True : Exit For
                        Else
                            i += ProgressStep
                            ' view.ToTable is built again here for the count. Within this pass the
                            ' divisor is the whole view's row count, while i keeps counting from
                            ' the outer loop.
                            sortedfolderBackgroundWorker.ReportProgress(i / view.ToTable.Rows.Count * 99)

                        End If
                        ' Only the files whose own value at this level is empty are listed here.
                        If drw1(_currentLevel) <> "" Then Continue For


                        Dim dr1 As DataRow = _folderViewTable.NewRow()
                        dr1(KeyColumn) = drw1(KeyColumn).ToString
                        dr1("filename") = drw1("filename").ToString
                        dr1("filepath") = txtEmpty
                        dr1(datecreated) = drw1("datecreated")
                        dr1(imgoriginalFilepath) = _genFunctions.SetFiletypes(_currentLevel, drw1(_currentLevel))


                        ' The row's KeyColumn value is also the key of both thumbnails added below,
                        ' which links the row to its images.
                        _folderViewTable.Rows.Add(dr1)
                        ' The "filename" column must hold a full path that the shell can open. The
                        ' Using block disposes the ShellFile once both thumbnails have been copied
                        ' into bitmaps.
                        Using shell = Microsoft.WindowsAPICodePack.Shell.ShellFile.FromFilePath(drw1("filename").ToString)

                            smallImages.Images.Add(drw1(KeyColumn).ToString, _genFunctions.CenteredImagetobitmap(shell.Thumbnail.SmallBitmap, smallImages.ImageSize.Width, smallImages.ImageSize.Height))
                            largeImages.Images.Add(drw1(KeyColumn).ToString, _genFunctions.CenteredImagetobitmap(shell.Thumbnail.MediumBitmap, largeImages.ImageSize.Width, largeImages.ImageSize.Height))
                        End Using
                    Next


                End If
            Next
        End If


        If thlevel2 IsNot "" And _currentLevel = thlevel2 Then
            Dim view = _resultTable.AsDataView()
            ' The second level shows only rows under the chosen first-level value. Single quotes
            ' are doubled so that a value such as O'Brien becomes 'O''Brien' inside the RowFilter
            ' literal.
            view.RowFilter = thlevel1 & " = '" & Replace(_level1Value, "'", "''") & "'"
            Dim groups = view.ToTable(True, thlevel2)


            For Each drw As DataRow In groups.Rows
                If sortedfolderBackgroundWorker.CancellationPending Then
                    e.Cancel = True : Exit For
                Else
                    i += ProgressStep
                    sortedfolderBackgroundWorker.ReportProgress(i / groups.Rows.Count * 99)
                End If
                ' Folder rows at this level leave imgoriginalFilepath unset, unlike folder rows at
                ' the first level.
                If drw(_currentLevel) <> "" Then

                    Dim dr1 As DataRow = _folderViewTable.NewRow()

                    dr1(KeyColumn) = _genFunctions.SetFiletypes(_currentLevel, drw(_currentLevel)).ToString
                    dr1("filename") = ""
                    dr1("filepath") = drw(_currentLevel)
                    dr1(datecreated) = FolderImageKey
                    _folderViewTable.Rows.Add(dr1)
                End If


                If drw(_currentLevel) = "" Then


                    ' The filtered view is walked again, and only files under the chosen
                    ' first-level value whose second-level value is empty are added.
                    For Each drw1 As DataRow In view.ToTable.Rows
                        If sortedfolderBackgroundWorker.CancellationPending Then
                            e.Cancel = True : Exit For
                        Else
                            i += ProgressStep
                            sortedfolderBackgroundWorker.ReportProgress(i / view.ToTable.Rows.Count * 99)
                        End If
                        ' Only the files whose own value at this level is empty are listed here.
                        If drw1(_currentLevel) <> "" Then Continue For

                        Dim dr1 As DataRow = _folderViewTable.NewRow()
                        dr1(KeyColumn) = drw1(KeyColumn).ToString
                        dr1("filename") = drw1("filename").ToString
                        dr1("filepath") = txtEmpty
                        dr1(datecreated) = drw1("datecreated")
                        _folderViewTable.Rows.Add(dr1)

                        Using shell = Microsoft.WindowsAPICodePack.Shell.ShellFile.FromFilePath(drw1("filename").ToString)

                            smallImages.Images.Add(drw1(KeyColumn).ToString, _genFunctions.CenteredImagetobitmap(shell.Thumbnail.SmallBitmap, smallImages.ImageSize.Width, smallImages.ImageSize.Height))
                            largeImages.Images.Add(drw1(KeyColumn).ToString, _genFunctions.CenteredImagetobitmap(shell.Thumbnail.MediumBitmap, largeImages.ImageSize.Width, largeImages.ImageSize.Height))


                        End Using

                    Next

                End If
            Next

        ElseIf thlevel2 = "" And _currentLevel = thlevel2 Then

            ' When the second level column is empty, no further grouping exists. Every file under
            ' the chosen first-level value is listed directly, with no folder rows.
            Dim view = _resultTable.AsDataView()

            view.RowFilter = thlevel1 & " = '" & Replace(_level1Value, "'", "''") & "'"

            For Each drw1 As DataRow In view.ToTable.Rows
                If sortedfolderBackgroundWorker.CancellationPending Then
                    e.Cancel = True : Exit For
                Else
                    i += ProgressStep
                    sortedfolderBackgroundWorker.ReportProgress(i / view.ToTable.Rows.Count * 99)
                End If

                Dim dr1 As DataRow = _folderViewTable.NewRow()
                dr1(KeyColumn) = drw1(KeyColumn).ToString
                dr1("filename") = drw1("filename").ToString
                dr1("filepath") = txtEmpty
                dr1(datecreated) = drw1("datecreated")
                _folderViewTable.Rows.Add(dr1)

                Using shell = Microsoft.WindowsAPICodePack.Shell.ShellFile.FromFilePath(drw1("filename").ToString)

                    smallImages.Images.Add(drw1(KeyColumn).ToString, _genFunctions.CenteredImagetobitmap(shell.Thumbnail.SmallBitmap, smallImages.ImageSize.Width, smallImages.ImageSize.Height))
                    largeImages.Images.Add(drw1(KeyColumn).ToString, _genFunctions.CenteredImagetobitmap(shell.Thumbnail.MediumBitmap, largeImages.ImageSize.Width, largeImages.ImageSize.Height))

                End Using
            Next


        End If



        If thlevel3 IsNot "" And _currentLevel = thlevel3 Then

            If _currentLevel = thlevel3 Then
                Dim view = _resultTable.AsDataView()


                ' The third level filters on both chosen values, levels two and one, joined with
                ' AND. Each value is quote-escaped the same way as above.
                view.RowFilter = thlevel2 & " = '" & Replace(_level2Value, "'", "''") & "' AND " & thlevel1 & " = " & "'" & Replace(_level1Value, "'", "''") & "'"


                ' Distinct third-level values within that filtered subset become the folder rows
                ' for this level.
                Dim groups = view.ToTable(True, thlevel3)


                For Each drw As DataRow In groups.Rows
                    If sortedfolderBackgroundWorker.CancellationPending Then
                        e.Cancel = True : Exit For
                    Else
                        i = i + ProgressStep
                        sortedfolderBackgroundWorker.ReportProgress(i / groups.Rows.Count * 99)
                    End If

                    If drw(_currentLevel) <> "" Then

                        Dim dr1 As DataRow = _folderViewTable.NewRow()

                        dr1(KeyColumn) = _genFunctions.SetFiletypes(_currentLevel, drw(_currentLevel)).ToString
                        dr1("filename") = ""
                        dr1("filepath") = drw(_currentLevel)
                        dr1(datecreated) = FolderImageKey
                        _folderViewTable.Rows.Add(dr1)

                    End If

                    If drw(_currentLevel) = "" Then


                        ' Only files in the level-one and level-two subset with an empty
                        ' third-level value are listed beside the third-level folders.
                        For Each drw1 As DataRow In view.ToTable.Rows
                            If sortedfolderBackgroundWorker.CancellationPending Then
                                e.Cancel = True : Exit For
                            Else
                                i = i + ProgressStep
                                sortedfolderBackgroundWorker.ReportProgress(i / view.ToTable.Rows.Count * 99)
                            End If
                            ' Only the files whose own value at this level is empty are listed here.
                            If drw1(_currentLevel) <> "" Then Continue For

                            Dim dr1 As DataRow = _folderViewTable.NewRow()
                            dr1(KeyColumn) = drw1(KeyColumn).ToString
                            dr1("filename") = drw1("filename").ToString
                            dr1("filepath") = txtEmpty
                            dr1(datecreated) = drw1("datecreated")
                            _folderViewTable.Rows.Add(dr1)


                            Using shell = Microsoft.WindowsAPICodePack.Shell.ShellFile.FromFilePath(drw1("filename").ToString)

                                smallImages.Images.Add(drw1(KeyColumn).ToString, _genFunctions.CenteredImagetobitmap(shell.Thumbnail.SmallBitmap, smallImages.ImageSize.Width, smallImages.ImageSize.Height))
                                largeImages.Images.Add(drw1(KeyColumn).ToString, _genFunctions.CenteredImagetobitmap(shell.Thumbnail.MediumBitmap, largeImages.ImageSize.Width, largeImages.ImageSize.Height))


                            End Using
                        Next

                    End If
                Next
            End If

        ElseIf thlevel3 = "" And thlevel2 IsNot "" And _currentLevel = thlevel3 Then
            ' With levels one and two defined but no third level, this is the deepest grouping.
            ' All files matching both chosen values are listed directly.
            Dim view = _resultTable.AsDataView()


            view.RowFilter = thlevel2 & " = '" & Replace(_level2Value, "'", "''") & "' AND " & thlevel1 & " = " & "'" & Replace(_level1Value, "'", "''") & "'"


            For Each drw1 As DataRow In view.ToTable.Rows
                If sortedfolderBackgroundWorker.CancellationPending Then
                    e.Cancel = True : Exit For
                Else
                    i = i + ProgressStep
                    sortedfolderBackgroundWorker.ReportProgress(i / view.ToTable.Rows.Count * 99)
                End If

                Dim dr1 As DataRow = _folderViewTable.NewRow()
                dr1(KeyColumn) = drw1(KeyColumn).ToString
                dr1("filename") = drw1("filename").ToString
                dr1("filepath") = txtEmpty
                dr1(datecreated) = drw1("datecreated")
                _folderViewTable.Rows.Add(dr1)

                Using shell = Microsoft.WindowsAPICodePack.Shell.ShellFile.FromFilePath(drw1("filename").ToString)

                    smallImages.Images.Add(drw1(KeyColumn).ToString, _genFunctions.CenteredImagetobitmap(shell.Thumbnail.SmallBitmap, smallImages.ImageSize.Width, smallImages.ImageSize.Height))
                    largeImages.Images.Add(drw1(KeyColumn).ToString, _genFunctions.CenteredImagetobitmap(shell.Thumbnail.MediumBitmap, largeImages.ImageSize.Width, largeImages.ImageSize.Height))


                End Using
            Next

        End If



        ' An empty _currentLevel means a value has been chosen at all three levels. Only files
        ' matching all three chosen values are listed.
        If _currentLevel = txtEmpty And thlevel3 IsNot "" Then
            Dim view = _resultTable.AsDataView()
            ' Three conditions are joined with AND. Each value has its single quotes doubled so
            ' the filter expression stays valid.
            view.RowFilter = thlevel2 & " = '" & Replace(_level2Value, "'", "''") & "' AND " & thlevel1 & " = " & "'" & Replace(_level1Value, "'", "''") & "' AND " & thlevel3 & " = " & "'" & Replace(_level3Value, "'", "''") & "'"
            Dim table = view.ToTable()


            For Each drw1 As DataRow In view.ToTable.Rows
                If sortedfolderBackgroundWorker.CancellationPending Then
                    e.Cancel = True : Exit For
                Else
                    i = i + ProgressStep
                    sortedfolderBackgroundWorker.ReportProgress(i / view.ToTable.Rows.Count * 99)
                End If

                Dim dr1 As DataRow = _folderViewTable.NewRow()
                dr1(KeyColumn) = drw1(KeyColumn).ToString
                dr1("filename") = drw1("filename").ToString
                dr1("filepath") = txtEmpty
                dr1(datecreated) = drw1("datecreated")
                _folderViewTable.Rows.Add(dr1)

                Using shell = Microsoft.WindowsAPICodePack.Shell.ShellFile.FromFilePath(drw1("filename").ToString)

                    smallImages.Images.Add(drw1(KeyColumn).ToString, _genFunctions.CenteredImagetobitmap(shell.Thumbnail.SmallBitmap, smallImages.ImageSize.Width, smallImages.ImageSize.Height))
                    largeImages.Images.Add(drw1(KeyColumn).ToString, _genFunctions.CenteredImagetobitmap(shell.Thumbnail.MediumBitmap, largeImages.ImageSize.Width, largeImages.ImageSize.Height))

                End Using
            Next

        End If

        ' _sortMode is set here even after cancellation, because the loops only exit early and
        ' execution always reaches this line.
        _sortMode = SortModeReady

        ' The small ImageList travels as the UserState of this last ProgressChanged event, so the
        ' progress handler must recognise the 100 report as the one that carries it.
        sortedfolderBackgroundWorker.ReportProgress(100, smallImages)
        ' When e.Cancel is True, reading Result in the RunWorkerCompleted handler throws
        ' InvalidOperationException. The large list can only be taken from a run that was not
        ' cancelled.
        e.Result = largeImages

    End Sub

End Class
End Namespace
