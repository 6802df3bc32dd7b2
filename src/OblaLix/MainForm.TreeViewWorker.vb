' Builds thumbnail data for one tree node on a background worker, and resets the form's view on
' request. BuildSortedTree splits the node name into segments and picks the matching rows from
' _resultTable. It then copies them row by row into a fresh _treeResultTable, adding one thumbnail
' per row to a new ImageList keyed by that row's icon value. The ImageList is passed back as the
' worker result, so it should be read together with _treeResultTable once the work completes.
' RefreshView clears the copy and cut buffers and the filter state, and runs when the resort
' button is clicked.
Imports System.ComponentModel
Imports System.IO
Imports System.Runtime.InteropServices
Imports Microsoft.WindowsAPICodePack.Shell
Imports Microsoft.WindowsAPICodePack.Shell.PropertySystem
Imports System.Security.Permissions
Namespace OblaLix
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

#Region "Private Variables"

#End Region

#Region "Methods"

    ''' <summary>
    ''' Runs on the worker thread. It fills _treeResultTable and an ImageList for the selected node and
    ''' returns the list as the result.
    ''' </summary>
    Private Sub BuildSortedTree(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles sortedtreeBackgroundWorker.DoWork
        Dim thtreenode As TreeNode = CType(e.Argument, CopyArguments).thtreenodearg
        Dim thimagelist As ImageList = New ImageList
        Dim thcounter As Integer = 0

        ' Create a DataTable to hold sItems
        _treeResultTable = New DataTable("Directory")
        _treeResultTable.Columns.Add("icon", GetType(String))
        _treeResultTable.Columns.Add("Name", GetType(String))
        _treeResultTable.Columns.Add("Path", GetType(String))

        ' Every image in the list has this size, and each thumbnail below is fitted to it.
        thimagelist.ImageSize = New Size(_thumbnailWidth, _thumbnailHeight)

        thimagelist.ColorDepth = Windows.Forms.ColorDepth.Depth24Bit
        thimagelist.Images.Add("Folder", My.Resources.Folder)

        Dim rowindex As DataRow()
        ' Starts at 10, which is none of the filtered counts 1, 3 or 5, so no rows load unless one
        ' of the level checks below changes it.
        Dim filesInTree As Integer = 10
        Dim thtreeview As DataTable = New DataTable
        Dim thname = thtreenode.Name
        Dim separators As Char() = {ChrW(11)}
        ' A node name holds segments split by ChrW(11). Only counts of 1, 3 or 5 build a filter on
        ' _resultTable.
        Dim array As String() = thname.Split(separators)
        If array.Count = 5 Then
            rowindex = _resultTable.Select(thlevel1 & vbTab & array(1) & vbTab & thlevel2 & vbTab & array(3) & vbTab & thlevel3 & vbTab & array(4) & vbTab)
            If rowindex.Count > 0 Then
                thtreeview = rowindex.CopyToDataTable
            End If
        End If

        If array.Count = 3 Then
            rowindex = _resultTable.Select(thlevel1 & vbTab & array(1) & vbTab & thlevel2 & vbTab & array(2) & vbTab)
            If rowindex.Count > 0 Then
                thtreeview = rowindex.CopyToDataTable
            End If
        End If
        If array.Count = 1 Then

            rowindex = _resultTable.Select(thlevel1 & vbTab & array(0) & vbTab)

            If rowindex.Count > 0 Then
                thtreeview = rowindex.CopyToDataTable
            End If

        End If
        ' These checks run in order and the last one that passes wins. With all three levels set,
        ' filesInTree ends at 1, so only a single-segment name loads rows.
        If thlevel1 IsNot "" Then
            filesInTree = 5
        End If
        If thlevel2 IsNot "" Then
            filesInTree = 3
        End If
        If thlevel3 IsNot "" Then
            filesInTree = 1
        End If
        If array.Count = filesInTree Then
            If thtreeview.Rows.Count > 0 Then

                For Each row In thtreeview.Rows
                    ' Cancellation is checked once per row. Rows already added stay in
                    ' _treeResultTable.
                    If sortedtreeBackgroundWorker.CancellationPending Then
                        e.Cancel = True
                        Exit For

                    Else
                        ' The thumbnail is read from the path in the row's Name column and added
                        ' under the row's icon value as its key.
                        Using shellfile = Microsoft.WindowsAPICodePack.Shell.ShellFile.FromFilePath(row("Name").ToString())
                            thimagelist.Images.Add(row("icon").ToString(),
                                        _genFunctions.CenteredImagetobitmap(shellfile.Thumbnail.MediumBitmap, thimagelist.ImageSize.Width, thimagelist.ImageSize.Height))

                        End Using

                        Dim cbtreeRow As DataRow
                        cbtreeRow = _treeResultTable.NewRow()
                        cbtreeRow("icon") = row("icon").ToString()

                        cbtreeRow("Name") = row("Name").ToString()
                        cbtreeRow("Path") = row("Path")
                        _treeResultTable.Rows.Add(cbtreeRow)

                        ' The percentage is taken before thcounter advances, so with 4 rows it
                        ' reports 0, 25, 50 and 75.
                        sortedtreeBackgroundWorker.ReportProgress(CInt((thcounter / thtreeview.Rows.Count) * 100))
                        thcounter = thcounter + 1


                    End If
                Next

            End If
        End If



        ' The list is returned even after a cancel. It then holds Folder plus only the thumbnails
        ' added before the cancel.
        e.Result = thimagelist

    End Sub

    Private Sub RefreshView()
        ' An exception in any step ends the method silently and leaves the remaining steps undone.
        Try
            refreshingLabel.Visible = True
            UpdateMenuState()
            _copyBuffer = ""
            _cutBuffer = ""
            ResetFilterState()
            checkforDuplicates()
            _currentLevel = "downloadImportFilelists.aspx"
            copyfilesButton.BackColor = Color.FromArgb(51, 122, 183)

        Catch

        End Try
    End Sub

    Private Sub OnRefreshRequested(sender As Object, e As EventArgs) Handles resortButton.Click
        RefreshView()
    End Sub

#End Region
End Class
End Namespace
