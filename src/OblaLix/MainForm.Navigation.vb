' Drives browsing and opening in the main form's result views. Double-clicking the folder list
' either moves one level deeper or starts the selected file. The up button moves one level back,
' and the folder menu sets the level directly. Each move writes the shared _currentLevel and
' _previousLevel fields and then calls LoadFolderListView, which redraws the list for the new
' level. Opening a file looks up a row of _resultTable by the item's Tag and hands one column's
' text to Process.Start. Grid row entry and list selection load the preview image and the media
' details grid from the chosen path.
Imports System.IO
Imports System.Data.OleDb
Imports System.Data
Imports Microsoft.WindowsAPICodePack.Shell
Imports Microsoft.WindowsAPICodePack.Shell.PropertySystem
Imports AssemblyMetadata

Namespace OblaLix
Partial Public Class MainForm
    Inherits Form

    ''' <summary>
    ''' The level checks run top to bottom. Each descending branch ends with Exit Sub, because
    ''' otherwise the next If would match the new level and one double-click would descend twice. An
    ''' empty selection makes SelectedItems(0) throw, and the empty Catch swallows that error like
    ''' any other.
    ''' </summary>
    Private Sub OpenSelected(ByVal sender As Object, ByVal e As EventArgs) Handles outputListView.MouseDoubleClick
        Try
            If _currentLevel = thlevel1 Then
                ' An item whose Tag equals this resource string is treated as an entry to descend
                ' into. Any other Tag is used as a key to look up a file row.
                If outputListView.SelectedItems(0).Tag = ResourceStrings.ReadString(9963) Then
                    _currentLevel = thlevel2
                    _previousLevel = thlevel1
                    ' The clicked item's Name is kept as this level's value before the list is
                    ' reloaded for the next level.
                    _level1Value = outputListView.SelectedItems(0).Name
                    Call LoadFolderListView(ResourceStrings.ReadString(11204))
                    Exit Sub
                Else
                    ' Select builds its filter from a resource string followed by the Tag, then
                    ' applies a sort text and a row-state value. The result is indexed at (1), so
                    ' the row used is the second match. If fewer than two rows match, the
                    ' exception is caught silently and nothing opens.
                    Process.Start(_resultTable.Select(ResourceStrings.ReadString(11217) & outputListView.SelectedItems(0).Tag, ResourceStrings.ReadString(10089), CType(EmbeddedPayload.ReadInt32(7572), DataViewRowState))(1)(ResourceStrings.ReadString(10198)).ToString())
                End If

            End If

            If _currentLevel = thlevel2 Then
                If outputListView.SelectedItems(0).Tag = ResourceStrings.ReadString(9963) Then
                    If thlevel2 IsNot "" Then _currentLevel = thlevel3
                    _previousLevel = thlevel2
                    _level2Value = outputListView.SelectedItems(0).Name
                    Call LoadFolderListView(ResourceStrings.ReadString(11224))
                    Exit Sub
                Else
                    Process.Start(_resultTable.Select(ResourceStrings.ReadString(11217) & outputListView.SelectedItems(0).Tag, ResourceStrings.ReadString(10089), CType(EmbeddedPayload.ReadInt32(7600), DataViewRowState))(1)(ResourceStrings.ReadString(10198)).ToString())
                End If
            End If

            If _currentLevel = thlevel3 Then
                If outputListView.SelectedItems(0).Tag = ResourceStrings.ReadString(9963) Then
                    ' Level three leads to a level marker read from resources rather than
                    ' thlevel4.
                    _currentLevel = ResourceStrings.ReadString(10055)
                    _previousLevel = thlevel3
                    _level3Value = outputListView.SelectedItems(0).Name
                    Call LoadFolderListView(ResourceStrings.ReadString(11237))
                    Exit Sub
                Else
                    Process.Start(_resultTable.Select(ResourceStrings.ReadString(11217) & outputListView.SelectedItems(0).Tag, ResourceStrings.ReadString(10089), CType(EmbeddedPayload.ReadInt32(7628), DataViewRowState))(1)(ResourceStrings.ReadString(10198)).ToString())
                End If
            End If

            If _currentLevel = thlevel4 Then
                If outputListView.SelectedItems(0).Tag = ResourceStrings.ReadString(9963) Then
                    _currentLevel = thlevel5
                    _previousLevel = thlevel4
                    ' At level four the item's Name itself is passed to LoadFolderListView, and no
                    ' level value field is stored.
                    Call LoadFolderListView(outputListView.SelectedItems(0).Name)
                    Exit Sub
                Else
                    Process.Start(_resultTable.Select(ResourceStrings.ReadString(11217) & outputListView.SelectedItems(0).Tag, ResourceStrings.ReadString(10089), CType(EmbeddedPayload.ReadInt32(7656), DataViewRowState))(1)(ResourceStrings.ReadString(10198)).ToString())
                End If
            End If
            ' This deepest level has no descend branch, so any double-click here tries to open a
            ' file.
            If _currentLevel = ResourceStrings.ReadString(10055) Then
                Process.Start(_resultTable.Select(ResourceStrings.ReadString(11217) & outputListView.SelectedItems(0).Tag, ResourceStrings.ReadString(10089), CType(EmbeddedPayload.ReadInt32(7672), DataViewRowState))(1)(ResourceStrings.ReadString(10198)).ToString())
            End If
        Catch
        End Try
    End Sub

    Private Sub HandleLevelItemClicked(ByVal sender As Object, ByVal e As ToolStripItemClickedEventArgs) Handles folderMenuStrip.ItemClicked

        ' The Tag is assigned unchecked, and it decides which branch of OpenSelected and
        ' GoBackLevel matches next.
        _currentLevel = e.ClickedItem.Tag
        Call LoadFolderListView(ResourceStrings.ReadString(11250))

    End Sub

    Private Sub FoldersizeChanged(ByVal sender As Object, ByVal e As EventArgs) Handles foldersizeComboBox.SelectionChangeCommitted
        ' The selection is matched against literal view names. Text that matches none of them
        ' leaves the view unchanged.
        If foldersizeComboBox.SelectedValue.ToString = "Details" Then outputListView.View = Windows.Forms.View.Details
        If foldersizeComboBox.SelectedValue.ToString = "Large Icons" Then outputListView.View = View.LargeIcon
        If foldersizeComboBox.SelectedValue.ToString = "Small Icons" Then outputListView.View = View.SmallIcon
        If foldersizeComboBox.SelectedValue.ToString = "List" Then outputListView.View = View.List
        If foldersizeComboBox.SelectedValue.ToString = "Tile" Then outputListView.View = View.Tile
    End Sub

    Private Sub GoBackLevel(ByVal sender As Object, ByVal e As EventArgs) Handles upfolderButton.Click
        ' Each line handles one level and exits after reloading, so one click moves back one step.
        ' For example, at level three the field becomes thlevel2, the previous level becomes
        ' thlevel3, and the list reloads. At any level not tested here, the button does nothing.
        If _currentLevel = thlevel2 Then _currentLevel = thlevel1 : _previousLevel = thlevel2 : Call LoadFolderListView(ResourceStrings.ReadString(11224)) : Exit Sub
        If _currentLevel = thlevel3 Then _currentLevel = thlevel2 : _previousLevel = thlevel3 : Call LoadFolderListView(ResourceStrings.ReadString(11237)) : Exit Sub
        If _currentLevel = ResourceStrings.ReadString(10055) Then _currentLevel = thlevel3 : _previousLevel = ResourceStrings.ReadString(10055) : Call LoadFolderListView(ResourceStrings.ReadString(11237)) : Exit Sub

    End Sub

    Private Sub OpenTreeResult(ByVal sender As Object, ByVal e As EventArgs) Handles treeresultListView.MouseDoubleClick

        Try
            ' This uses the same lookup as OpenSelected: the row at index 1 of the matches, with
            ' failures swallowed.
            Process.Start(_resultTable.Select(ResourceStrings.ReadString(11217) & treeresultListView.SelectedItems(0).Tag, ResourceStrings.ReadString(10089), CType(EmbeddedPayload.ReadInt32(7736), DataViewRowState))(1)(ResourceStrings.ReadString(10198)).ToString())
        Catch
        End Try
    End Sub

    Private Sub MainGridCellDoubleClick(sender As [Object], e As DataGridViewCellMouseEventArgs) Handles mainDataGridView.CellMouseDoubleClick
        ' Only a double-click in the column whose index is read here opens anything. The path
        ' comes from the named column of the same row.
        If e.ColumnIndex = EmbeddedPayload.ReadInt32(7744) Then
            Process.Start(mainDataGridView.Rows(e.RowIndex).Cells(ResourceStrings.ReadString(10198)).Value)

        End If
    End Sub
    Private Sub CopyReportCellDoubleClick(sender As [Object], e As DataGridViewCellMouseEventArgs) Handles copyreportDataGridView.CellMouseDoubleClick

        If e.ColumnIndex = EmbeddedPayload.ReadInt32(7780) Then
            ' This mirrors MainGridCellDoubleClick for the copy report grid.
            Process.Start(copyreportDataGridView.Rows(e.RowIndex).Cells(ResourceStrings.ReadString(10198)).Value)

        End If
    End Sub


    Private Sub ShowFileDetails(sender As Object, e As DataGridViewCellEventArgs) Handles mainDataGridView.RowEnter
        Try
            ' Using disposes the shell object once the thumbnail has been read, while the assigned
            ' bitmap stays in the picture box.
            Using file = ShellFile.FromFilePath(mainDataGridView.Rows(e.RowIndex).Cells(ResourceStrings.ReadString(10198)).Value)

                mainPictureBox.Image = file.Thumbnail.LargeBitmap
                ' The path is kept in the picture box's Tag alongside the image.
                mainPictureBox.Tag = mainDataGridView.Rows(e.RowIndex).Cells(ResourceStrings.ReadString(10198)).Value

                ' Clearing the binding first drops the old rows and columns before the new source
                ' binds.
                mediadetailsDataGridView.DataSource = Nothing
                mediadetailsDataGridView.DataSource = _genFunctions.File_Data(mainDataGridView.Rows(e.RowIndex).Cells(ResourceStrings.ReadString(10198)).Value)
                If mediadetailsGroupBox.Visible = True Then
                    ' The width is set only while the group box is shown. CInt throws on
                    ' non-numeric resource text, and that error lands in the Catch.
                    mediadetailsDataGridView.Columns(ResourceStrings.ReadString(11276)).Width = CInt(ResourceStrings.ReadString(11287))
                End If

            End Using
        Catch
            ' Any failure, such as a missing file or a thumbnail error, leaves the previous
            ' preview and details in place.
            Exit Sub
        End Try
    End Sub


    ''' <summary>
    ''' The folder and tree result lists show the same files as the table, so selecting one of them
    ''' shows its preview and media details in the same way. An entry that is no file, such as a
    ''' folder, leaves them as they are.
    ''' </summary>
    Private Sub ShowSelectedListFile(sender As Object, e As EventArgs) Handles outputListView.SelectedIndexChanged, treeresultListView.SelectedIndexChanged
        Dim list As ListView = CType(sender, ListView)
        ' The handler exits on zero or several selected items, and on an item whose Name is not an
        ' existing file, such as a folder entry. This guard is the only protection, since there is
        ' no Try here.
        If list.SelectedItems.Count <> 1 OrElse Not IO.File.Exists(list.SelectedItems(0).Name) Then Exit Sub
        Dim filepath As String = list.SelectedItems(0).Name
        Using file = ShellFile.FromFilePath(filepath)
            mainPictureBox.Image = file.Thumbnail.LargeBitmap
        End Using
        mainPictureBox.Tag = filepath
        mediadetailsDataGridView.DataSource = _genFunctions.File_Data(filepath)
        ' Unlike row entry, this handler forces both preview controls visible.
        mainPictureBox.Visible = True
        mediadetailsDataGridView.Visible = True
    End Sub

    Private Sub MainGridCellEndEdit(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles mainDataGridView.CellEndEdit
        ' A cell emptied while editing holds DBNull. It is replaced with a resource string so the
        ' cell is never left null.
        If mainDataGridView.Rows(e.RowIndex).Cells(e.ColumnIndex).Value Is DBNull.Value Then
            mainDataGridView.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = ResourceStrings.ReadString(4065)
        End If
        Try
            ' The duplicate check runs after every committed edit, and any error it raises is
            ' ignored.
            checkforDuplicates()
        Catch

        End Try
    End Sub

End Class

End Namespace
