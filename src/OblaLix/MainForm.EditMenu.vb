' Runs the Edit-menu commands (rename, delete, view in tree, view in folder) on whichever of the
' tree view, the two list views or the data grid has focus. Renames and deletes of list items are
' written through to _resultTable by matching each row's column 3 against the item's Tag, and
' every deleted row's column 2 is subtracted from _runningTotal. The view commands read the level
' cells of the first selected grid row and then either walk the tree to the matching node or store
' the levels in _level1Value to _level3Value before loading the folder list.
Namespace OblaLix
Partial Public Class MainForm
    Inherits Form

    ''' <summary>
    ''' Each focusable control is tested in turn, so only the focused one is acted on. A multi-item
    ''' selection is renamed in bulk through an input box, and a single item is edited in place.
    ''' </summary>
    Private Sub EditFocusedItem(sender As Object, e As EventArgs) Handles RenameToolStripMenuItem1.Click
        If outputTreeView.Focused Then
            outputTreeView.SelectedNode.BeginEdit()
        End If

        If treeresultListView.Focused Then
            If treeresultListView.SelectedItems.Count > 1 Then
                Dim newName As String = InputBox("", My.Resources.Str_Enter_Newname, treeresultListView.SelectedItems(0).Text)
                If newName = "" Then Exit Sub
                ' The condition reads as (newName = old text) = False, so the bulk rename runs
                ' only when the name changed. For example, "Report" given to three items yields
                ' Report(0), Report(1) and Report(2).
                If newName = treeresultListView.SelectedItems(0).Text = False Then
                    Dim runningnumber As Integer = 0
                    For Each treeitem In treeresultListView.SelectedItems
                        treeitem.Text = newName & "(" & runningnumber & ")"
                        ' The item's row is found by its Tag, as in DeleteSelectedItems, because the
                        ' list may show only part of the table.
                        For Each namedrow As DataRow In _resultTable.Rows
                            If namedrow.Item(3) = treeitem.Tag Then namedrow.Item(3) = treeitem.Text
                        Next
                        runningnumber += 1
                    Next
                End If
            ElseIf treeresultListView.SelectedItems.Count = 1 Then
                treeresultListView.SelectedItems(0).BeginEdit()
            End If
        End If

        If outputListView.Focused Then
            If outputListView.SelectedItems.Count > 1 Then
                ' Only the first selected item's Tag is compared with Str_Folder; when that item
                ' is a folder, no bulk rename happens.
                If outputListView.SelectedItems(0).Tag <> My.Resources.Str_Folder Then
                    Dim newName As String = InputBox("", My.Resources.Str_Enter_Newname, outputListView.SelectedItems(0).Text)
                    If newName = "" Then Exit Sub
                    If newName = outputListView.SelectedItems(0).Text = False Then
                        Dim runningnumber As Integer = 0
                        For Each fileitem In outputListView.SelectedItems
                            fileitem.Text = newName & "(" & runningnumber & ")"
                            For Each namedrow As DataRow In _resultTable.Rows
                                If namedrow.Item(3) = fileitem.Tag Then namedrow.Item(3) = fileitem.Text
                            Next
                            runningnumber += 1
                        Next
                    End If
                End If
            ElseIf outputListView.SelectedItems.Count = 1 Then
                outputListView.SelectedItems(0).BeginEdit()
            End If
        End If

        If mainDataGridView.Focused Then
            If mainDataGridView.SelectedRows.Count = 1 Then
                ' Moving the current cell to column 0 of the selected row makes BeginEdit(True)
                ' open that cell with its text selected.
                mainDataGridView.CurrentCell = mainDataGridView.Rows(mainDataGridView.SelectedRows(0).Index).Cells(0)
                mainDataGridView.BeginEdit(True)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Every branch asks for confirmation first; answering No leaves the table and _runningTotal
    ''' untouched.
    ''' </summary>
    Private Sub DeleteSelectedItems(sender As Object, e As EventArgs) Handles DeleteToolStripMenuItem1.Click
        If treeresultListView.Focused Then
            If treeresultListView.SelectedItems.Count > 0 Then
                Dim Msgresult = MessageBox.Show(My.Resources.str_Delete_confirmation, My.Resources.Str_Delete, MessageBoxButtons.YesNo)
                If Msgresult = DialogResult.Yes Then
                    For Each treeitem In treeresultListView.SelectedItems
                        ' Walking the rows backwards keeps RemoveAt from shifting rows that are
                        ' still to be checked.
                        For i As Integer = _resultTable.Rows.Count - 1 To 0 Step -1
                            If _resultTable.Rows(i).Item(3) = treeitem.Tag Then
                                _runningTotal = _runningTotal - _resultTable.Rows(i).Item(2)
                                _resultTable.Rows.RemoveAt(i)
                            End If
                        Next
                    Next
                End If
            End If
            ' The sort is started whenever the tree result list is focused, even if nothing was
            ' deleted.
            StartNodeSort(outputTreeView.SelectedNode)
        End If

        If outputListView.Focused Then
            If outputListView.SelectedItems.Count > 0 Then
                Dim Msgresult = MessageBox.Show(My.Resources.str_Delete_confirmation, My.Resources.Str_Delete, MessageBoxButtons.YesNo)
                If Msgresult = DialogResult.Yes Then
                    For Each fileitem In outputListView.SelectedItems
                        ' A folder item removes every row whose _currentLevel column equals the
                        ' folder's text, so all files under it go; a file item removes only the
                        ' rows whose column 3 matches its Tag.
                        If fileitem.Tag = My.Resources.Str_Folder Then
                            For i As Integer = _resultTable.Rows.Count - 1 To 0 Step -1
                                If _resultTable.Rows(i).Item(_currentLevel) = fileitem.Text Then
                                    _runningTotal = _runningTotal - _resultTable.Rows(i).Item(2)
                                    _resultTable.Rows.RemoveAt(i)
                                End If
                            Next
                        Else
                            For i As Integer = _resultTable.Rows.Count - 1 To 0 Step -1
                                If _resultTable.Rows(i).Item(3) = fileitem.Tag Then
                                    _runningTotal = _runningTotal - _resultTable.Rows(i).Item(2)
                                    _resultTable.Rows.RemoveAt(i)
                                End If
                            Next
                        End If
                        ' Changes are accepted after each selected item, so the deleted rows are
                        ' committed one item at a time.
                        _resultTable.AcceptChanges()
                    Next
                End If
            End If
        End If

        If mainDataGridView.Focused Then
            If mainDataGridView.SelectedRows.Count > 0 Then
                Dim Msgresult = MessageBox.Show(My.Resources.str_Delete_confirmation, My.Resources.Str_Delete, MessageBoxButtons.YesNo)
                If Msgresult = DialogResult.Yes Then
                    For Each treeitem In mainDataGridView.SelectedRows
                        ' Grid rows are removed through the grid itself rather than by searching
                        ' _resultTable.
                        mainDataGridView.Rows.Remove(treeitem)
                    Next
                End If
            End If
        End If
        ' The report is updated after every delete command, including cancelled or empty ones.
        UpdateReport()
    End Sub

    Private Sub SelectTreeNodeFromRow(sender As Object, e As EventArgs) Handles ViewInTreeViewToolStripMenuItem1.Click
        outputTabControl.SelectedTab = treeviewTabPage
        outputTreeView.Focus()
        ' TreeNodeCollection's string indexer finds a top-level node by its key, taken here from
        ' the first selected grid row's level-1 cell.
        outputTreeView.SelectedNode = outputTreeView.Nodes(mainDataGridView.SelectedRows(0).Cells(thlevel1).Value)
        ' If no matching third-level node is found, StartNodeSort receives this fresh node, which
        ' belongs to no tree.
        Dim nodetoReset As New TreeNode

        For Each firstnode As TreeNode In outputTreeView.SelectedNode.Nodes
            If firstnode.Text = mainDataGridView.SelectedRows(0).Cells(thlevel2).Value Then
                For Each secondnode As TreeNode In firstnode.Nodes
                    If secondnode.Text = mainDataGridView.SelectedRows(0).Cells(thlevel3).Value Then
                        outputTreeView.SelectedNode = secondnode
                        nodetoReset = secondnode
                        Exit For
                    End If
                Next
                ' Only the first second-level node with matching text is searched, whether or not
                ' a third-level match was found.
                Exit For
            End If
        Next

        StartNodeSort(nodetoReset)
    End Sub

    Private Sub ShowFolderForSelectedRow(sender As Object, e As EventArgs) Handles ViewInFolderViewToolStripMenuItem1.Click
        _level1Value = mainDataGridView.SelectedRows(0).Cells(thlevel1).Value
        _level2Value = mainDataGridView.SelectedRows(0).Cells(thlevel2).Value
        _level3Value = mainDataGridView.SelectedRows(0).Cells(thlevel3).Value
        ' The three level values and "leaf" are assigned before LoadFolderListView is called, and
        ' the folder tab is shown first.
        _currentLevel = "leaf"
        outputTabControl.SelectedTab = folderviewTabPage
        LoadFolderListView("")

    End Sub

End Class
End Namespace
