' Handles the context-menu and keyboard actions that delete, rename or locate entries of the
' shared _resultTable from the form's list views, data grids and tree view. Which branch of the
' delete handler runs depends on _currentAction, a string compared against values read from
' ResourceStrings. Deletions from the list views remove matching table rows and subtract each
' row's size from _runningTotal. Afterwards checkforDuplicates, StartNodeSort, LoadFolderListView
' and UpdateReport rebuild the views from the changed table. OpenInFolderView stores the selected
' row's three level values in _level1Value, _level2Value and _level3Value, which the folder-list
' delete branch later uses to limit its matches.
Imports AssemblyMetadata

Namespace OblaLix
Partial Public Class MainForm
    Inherits Form

    ''' <summary>
    ''' Each If tests _currentAction separately rather than as ElseIf, so the blocks are checked in
    ''' order. Every path falls through to the refresh calls at the end, except answering No, which
    ''' leaves the method before them.
    ''' </summary>
    Private Sub ProcessDeleteAction(ByVal sender As Object, ByVal e As EventArgs) Handles deleteToolStripMenuItem.Click
        If _currentAction = ResourceStrings.ReadString(14841) Then
            ' Items are compared by a late-bound property read with CallByName and an argument
            ' array, so itm needs no declared type.
            If treeresultListView.SelectedItems.Count > EmbeddedPayload.ReadInt32(10612) Then
                Dim result As DialogResult = MessageBox.Show(ResourceStrings.ReadString(15608), ResourceStrings.ReadString(15715), MessageBoxButtons.YesNo)
                If result = DialogResult.Yes Then
                    For Each itm As Object In treeresultListView.SelectedItems
                        For I As Integer = _resultTable.Rows.Count - EmbeddedPayload.ReadInt32(10628) To EmbeddedPayload.ReadInt32(10644) Step EmbeddedPayload.ReadInt32(10640)
                            ' Every matching row is removed, because the loop never exits on a
                            ' match. Its size comes off _runningTotal, as in the other branches.
                            If _resultTable.Rows(I)(ResourceStrings.ReadString(10089)) = CallByName(itm, ResourceStrings.ReadString(11048), CallType.Get, New Object(EmbeddedPayload.ReadInt32(10632) - 1) {}) Then
                                _runningTotal -= _resultTable.Rows(I)(ResourceStrings.ReadString(10425))
                                _resultTable.Rows.RemoveAt(I)
                                ' In this branch AcceptChanges runs after each single removal.
                                _resultTable.AcceptChanges()
                            End If
                        Next I
                    Next
                ElseIf result = DialogResult.No Then
                    Exit Sub
                End If
            End If
            ' These two run whenever this action is current, even if the selection check above
            ' failed, so duplicates and the selected node's sort are refreshed either way.
            checkforDuplicates()
            StartNodeSort(outputTreeView.SelectedNode)
        End If
        If _currentAction = ResourceStrings.ReadString(14878) Then
            If outputListView.SelectedItems.Count > EmbeddedPayload.ReadInt32(10652) Then
                Dim result As DialogResult = MessageBox.Show(ResourceStrings.ReadString(15608), ResourceStrings.ReadString(15715), MessageBoxButtons.YesNo)
                If result = DialogResult.Yes Then
                    For Each itm As Object In outputListView.SelectedItems
                        ' An item whose property equals this resource string is matched on the
                        ' level columns. Any other item is matched on the same key column as the
                        ' tree list branch.
                        If CallByName(itm, ResourceStrings.ReadString(11048), CallType.Get, New Object(EmbeddedPayload.ReadInt32(10668) - 1) {}) = ResourceStrings.ReadString(9963) Then
                            ' Only the rows under the folders opened above this one are matched.
                            For I As Integer = _resultTable.Rows.Count - EmbeddedPayload.ReadInt32(10676) To EmbeddedPayload.ReadInt32(10692) Step EmbeddedPayload.ReadInt32(10688)
                                ' And, unlike AndAlso, evaluates every operand for each row.
                                ' Example: with _currentLevel equal to thlevel2, a row matches
                                ' when its thlevel2 cell equals the item's second late-bound
                                ' property and its thlevel1 cell equals _level1Value. With
                                ' thlevel3, its thlevel2 cell must also equal _level2Value.
                                If _resultTable.Rows(I)(_currentLevel) = CallByName(itm, ResourceStrings.ReadString(11106), CallType.Get, New Object(EmbeddedPayload.ReadInt32(10680) - 1) {}) _
                                    And (_currentLevel = thlevel1 OrElse _resultTable.Rows(I)(thlevel1) = _level1Value) _
                                    And (_currentLevel <> thlevel3 OrElse _resultTable.Rows(I)(thlevel2) = _level2Value) Then
                                    _runningTotal -= _resultTable.Rows(I)(ResourceStrings.ReadString(10425))
                                    _resultTable.Rows.RemoveAt(I)
                                End If
                            Next
                        Else
                            For I As Integer = _resultTable.Rows.Count - EmbeddedPayload.ReadInt32(10696) To EmbeddedPayload.ReadInt32(10712) Step EmbeddedPayload.ReadInt32(10708)
                                If _resultTable.Rows(I)(ResourceStrings.ReadString(10089)) = CallByName(itm, ResourceStrings.ReadString(11048), CallType.Get, New Object(EmbeddedPayload.ReadInt32(10700) - 1) {}) Then
                                    _runningTotal -= _resultTable.Rows(I)(ResourceStrings.ReadString(10425))
                                    _resultTable.Rows.RemoveAt(I)
                                End If
                            Next
                        End If
                        ' Here AcceptChanges runs once per selected item, after all of that item's
                        ' matches are removed.
                        _resultTable.AcceptChanges()
                    Next
                ElseIf result = DialogResult.No Then
                    Exit Sub
                End If
            End If
        End If
        If _currentAction = ResourceStrings.ReadString(3506) Then
            If mainDataGridView.SelectedRows.Count > EmbeddedPayload.ReadInt32(10720) Then
                Dim result As DialogResult = MessageBox.Show(ResourceStrings.ReadString(15608), ResourceStrings.ReadString(15715), MessageBoxButtons.YesNo)
                If result = DialogResult.Yes Then
                    For Each oitm As Object In mainDataGridView.SelectedRows
                        ' Rows are removed through the grid rather than through _resultTable, and
                        ' _runningTotal is not reduced on this path.
                        mainDataGridView.Rows.Remove(oitm)
                        _resultTable.AcceptChanges()
                    Next
                    ' The tree is rebuilt and the detail list emptied, so both start again from
                    ' the current table.
                    BuildTreeNodes()
                    treeresultListView.Items.Clear()
                ElseIf result = DialogResult.No Then
                    Exit Sub
                End If
            End If
        End If
        If _currentAction = ResourceStrings.ReadString(3721) Then
            If duplicatesDataGridView.SelectedRows.Count > EmbeddedPayload.ReadInt32(10740) Then
                Dim result As DialogResult = MessageBox.Show(ResourceStrings.ReadString(15608), ResourceStrings.ReadString(15715), MessageBoxButtons.YesNo)
                If result = DialogResult.Yes Then
                    For Each orw As Object In duplicatesDataGridView.SelectedRows
                        ' Same grid-based removal as the main grid branch, applied to the
                        ' duplicates grid.
                        duplicatesDataGridView.Rows.Remove(orw)
                        _resultTable.AcceptChanges()
                    Next
                    BuildTreeNodes()
                    treeresultListView.Items.Clear()
                ElseIf result = DialogResult.No Then
                    Exit Sub
                End If
            End If
        End If
        If _currentAction = ResourceStrings.ReadString(15059) Then
            ' Only columns whose grid name contains this resource string can be deleted. The grid
            ' column index is reused on _resultTable, so grid and table column order must match.
            If mainDataGridView.Columns(_selectedColumnIndex).Name.Contains(ResourceStrings.ReadString(15730)) Then
                Dim result As DialogResult = MessageBox.Show(ResourceStrings.ReadString(15743) & mainDataGridView.Columns(_selectedColumnIndex).HeaderText & ResourceStrings.ReadString(11138), ResourceStrings.ReadString(15715), MessageBoxButtons.YesNo, MessageBoxIcon.Information)
                If result = DialogResult.Yes Then
                    _resultTable.Columns.RemoveAt(_selectedColumnIndex)
                End If
            End If
        End If
        If _currentAction = ResourceStrings.ReadString(14812) Then
            ' For this action the delete command only re-sorts the selected node.
            StartNodeSort(outputTreeView.SelectedNode)
        End If
        ' The folder list and report are refreshed after any branch that did not exit on No.
        LoadFolderListView(ResourceStrings.ReadString(11250))
        UpdateReport()
    End Sub

    Private Sub HandleAfterLabelEdit(ByVal sender As Object, ByVal e As LabelEditEventArgs) Handles treeresultListView.AfterLabelEdit
        ' Label is Nothing when the user cancels the edit, and the table is then left unchanged.
        If e.Label IsNot Nothing Then
            ' The list item's index is used as the table row index, so list item order must match
            ' _resultTable row order.
            _resultTable.Rows(e.Item)(ResourceStrings.ReadString(9906)) = e.Label.ToString
        End If
    End Sub

    Private Sub ShowDuplicateInTree(ByVal sender As Object, ByVal e As EventArgs) Handles ViewInTreeViewToolStripMenuItem.Click
        Dim senderdatagrid As DataGridView = New DataGridView
        ' Only these two actions pick a real grid. Otherwise senderdatagrid stays a new empty grid
        ' with no selected rows.
        If _currentAction = ResourceStrings.ReadString(3721) Then
            senderdatagrid = duplicatesDataGridView
        End If

        If _currentAction = ResourceStrings.ReadString(3506) Then
            senderdatagrid = mainDataGridView
        End If


        outputTabControl.SelectedTab = treeviewTabPage
        outputTreeView.Focus()
        Dim nodeArguments As Object() = New Object(EmbeddedPayload.ReadInt32(10784) - 1) {}
        nodeArguments(EmbeddedPayload.ReadInt32(10788)) = senderdatagrid.SelectedRows(EmbeddedPayload.ReadInt32(10792)).Cells(thlevel1).Value
        ' The top-level node is looked up through a late-bound member of the Nodes collection,
        ' with nodeArguments holding the selected row's thlevel1 value.
        outputTreeView.SelectedNode = CType(CallByName(outputTreeView.Nodes, ResourceStrings.ReadString(15836), CallType.Get, nodeArguments), TreeNode)
        Dim innernode As TreeNode = New TreeNode
        ' Only one level-2 child is examined. After the first one with matching text the outer
        ' loop ends, whether or not a level-3 match was found under it.
        For Each Ia As TreeNode In outputTreeView.SelectedNode.Nodes
            If Ia.Text = senderdatagrid.SelectedRows(EmbeddedPayload.ReadInt32(10816)).Cells(thlevel2).Value Then
                For Each Ib As TreeNode In Ia.Nodes
                    If Ib.Text = senderdatagrid.SelectedRows(EmbeddedPayload.ReadInt32(10824)).Cells(thlevel3).Value Then
                        outputTreeView.SelectedNode = Ib
                        innernode = Ib
                        Exit For
                    End If
                Next
                Exit For
            End If
        Next
        ' If no level-3 node matched, innernode is still the empty node created above, and that
        ' node is what gets sorted.
        StartNodeSort(innernode)
        _currentTaskName = ResourceStrings.ReadString(9892)
        duplicatecountLinkLabel.Text = ResourceStrings.ReadString(11697)
    End Sub

    Private Sub OpenInFolderView(ByVal sender As Object, ByVal e As EventArgs) Handles ViewInFolderViewToolStripMenuItem.Click
        ' These three values feed the level filters in the folder-list delete branch of
        ' ProcessDeleteAction.
        _level1Value = mainDataGridView.SelectedRows(EmbeddedPayload.ReadInt32(10832)).Cells(thlevel1).Value
        _level2Value = mainDataGridView.SelectedRows(EmbeddedPayload.ReadInt32(10836)).Cells(thlevel2).Value
        _level3Value = mainDataGridView.SelectedRows(EmbeddedPayload.ReadInt32(10840)).Cells(thlevel3).Value
        _currentLevel = ResourceStrings.ReadString(10055)
        outputTabControl.SelectedTab = folderviewTabPage
        LoadFolderListView(ResourceStrings.ReadString(14849))

    End Sub

    Private Sub HandleDeleteKey(ByVal sender As Object, ByVal e As KeyEventArgs) Handles treeresultListView.KeyUp
        ' No selection check precedes the prompt, so it appears even when nothing is selected, and
        ' the loops then remove nothing.
        If e.KeyCode = EmbeddedPayload.ReadInt32(10844) Then
            Dim result As DialogResult = MessageBox.Show(ResourceStrings.ReadString(15845), ResourceStrings.ReadString(15715), MessageBoxButtons.YesNo)
            If result = DialogResult.Yes Then
                For Each itm As Object In treeresultListView.SelectedItems
                    For I As Integer = _resultTable.Rows.Count - EmbeddedPayload.ReadInt32(10856) To EmbeddedPayload.ReadInt32(10872) Step EmbeddedPayload.ReadInt32(10868)
                        If _resultTable.Rows(I)(ResourceStrings.ReadString(10089)) = CallByName(itm, ResourceStrings.ReadString(11048), CallType.Get, New Object(EmbeddedPayload.ReadInt32(10860) - 1) {}) Then
                            _runningTotal -= _resultTable.Rows(I)(ResourceStrings.ReadString(10425))
                            ' Unlike the menu path, this path calls neither AcceptChanges nor
                            ' LoadFolderListView and UpdateReport.
                            _resultTable.Rows.RemoveAt(I)
                        End If
                    Next I
                Next
                checkforDuplicates()
                StartNodeSort(outputTreeView.SelectedNode)
            End If
        End If
    End Sub
End Class
End Namespace
