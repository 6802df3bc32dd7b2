' Handles the form's context-menu commands for the active list, tree or grid. They rely on state
' held by other parts of the form. _currentAction picks which control a rename targets.
' _activeListView supplies the selection for properties, cut and copy. _resultTable holds the rows
' and columns that renames write back to. Cut and copy only fill text buffers, so any paste must
' read _cutBuffer or _copyBuffer elsewhere.
Namespace OblaLix
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

#Region "Class Variables"

#End Region

#Region "Event Handlers"

    Private Sub ShowSelectedFileProperties(sender As Object, e As EventArgs) Handles propertiesToolStripMenuItem.Click

        ' context menu navigation to properties

        If _activeListView.SelectedItems.Count > 0 Then
            Dim row As DataRow()
            ' Filters _resultTable on the first selected item's Tag and sorts by ReverseSort.
            ' row(0) needs at least one match, and only the first row's FilePath is used.
            row = _resultTable.Select("FileName=" & _activeListView.SelectedItems(0).Tag, "ReverseSort", DataViewRowState.CurrentRows)
            _genFunctions.Showfileproperties(row(0)("FilePath").ToString)
        End If
    End Sub

    Private Sub CollectSelectedTags(sender As Object, e As EventArgs) Handles cutToolStripMenuItem.Click
        ' context menu cut for cut paste

        If _activeListView.SelectedItems.Count > 0 Then
            ' Clearing the copy buffer means only one of the two buffers is filled at a time.
            _copyBuffer = ""
            _cutBuffer = ""
            Dim item As ListViewItem
            For Each item In _activeListView.SelectedItems
                ' Each Tag is followed by "|", so tags 3 and 7 build "3|7|", trailing separator
                ' included.
                _cutBuffer = _cutBuffer & item.Tag & "|"
            Next

        End If
    End Sub

    Private Sub CollectSelectedNames(sender As Object, e As EventArgs) Handles copyToolStripMenuItem.Click
        ' context menu copy for cut paste 

        If _activeListView.SelectedItems.Count > 0 Then
            _cutBuffer = ""
            _copyBuffer = ""
            Dim item
            For Each item In _activeListView.SelectedItems
                ' Unlike cut, copy collects the visible Text rather than the Tag, using the same
                ' "|" format.
                _copyBuffer = _copyBuffer & item.Text & "|"
            Next

        End If

    End Sub

    Private Sub RenameFromContextMenu(sender As Object, e As EventArgs) Handles renameToolStripMenuItem.Click
        ' context menu rename for subfolder or files

        If _currentAction = "treeView1" Then

            ' Tree nodes are renamed by in-place label editing rather than through a prompt.
            outputTreeView.SelectedNode.BeginEdit()

        End If

        If _currentAction = "outputListView" Then
            If outputListView.SelectedItems.Count > 0 Then

                ' Items whose Tag is the empty string are edited in place, and only when exactly
                ' one is selected. Any other selection goes through the name prompt.
                If (outputListView.SelectedItems(0).Tag Is "") Then


                    If (outputListView.SelectedItems.Count = 1) Then
                        outputListView.SelectedItems(0).BeginEdit()
                    End If

                Else
                    Dim newColumn As String = InputBox("", "Enter new column name ", outputListView.SelectedItems(0).Text)
                    If (newColumn = "") Then
                        ' An empty answer, which is also what a cancelled InputBox returns, jumps
                        ' past every remaining branch to the end of the handler.
                        GoTo Restart
                    End If
                    ' Reusing the first item's current name changes nothing.
                    If (newColumn <> outputListView.SelectedItems(0).Text) Then

                        Dim selectedItem As Object
                        Dim idx As Integer = 1
                        For Each selectedItem In outputListView.SelectedItems


                            ' Each selected item gets the new name plus a running number, so
                            ' "Size" on three items gives "Size(1)", "Size(2)" and "Size(3)". Each
                            ' Tag is a row index into _resultTable, whose Property column is kept
                            ' in step.
                            selectedItem.Text = newColumn & "(" & idx & ")"
                            _resultTable.Rows(selectedItem.Tag).Item("Property") = selectedItem.Text
                            idx += 1
                        Next selectedItem

                    End If
                End If


            End If
        End If


        If _currentAction = "treeresultListView" Then

            ' A multi-item selection is renamed in bulk with numbered names. A single item is
            ' edited in place.
            If treeresultListView.SelectedItems.Count > 1 Then


                Dim newColumn As String = InputBox("", "Enter new column name ", treeresultListView.SelectedItems(0).Text)

                If (newColumn = "") Then
                    GoTo Restart
                End If
                If (newColumn <> treeresultListView.SelectedItems(0).Text) Then

                    Dim selectedItem As Object
                    Dim idx As Integer = 1
                    For Each selectedItem In treeresultListView.SelectedItems


                        selectedItem.Text = newColumn & "(" & idx & ")"
                        _resultTable.Rows(selectedItem.Tag).Item("Property") = selectedItem.Text
                        idx += 1
                    Next selectedItem

                End If
            Else
                If (treeresultListView.SelectedItems.Count = 1) Then
                    treeresultListView.SelectedItems(0).BeginEdit()
                End If
            End If

        End If

        If _currentAction = "mainDataGridView" Then
            ' Moves the current cell to the Property column of the first selected row before
            ' editing starts, so at least one row must be selected.
            mainDataGridView.CurrentCell = mainDataGridView.Rows(mainDataGridView.SelectedRows(0).Index).Cells("Property")

            mainDataGridView.BeginEdit(True)
        End If

        If _currentAction = "duplicatesDataGridView" Then
            duplicatesDataGridView.CurrentCell = duplicatesDataGridView.Rows(duplicatesDataGridView.SelectedRows(0).Index).Cells("Property")

            duplicatesDataGridView.BeginEdit(True)
        End If
        If _currentAction = "level1ComboBox" Then

            ' Removes the column's header from all three level lists before prompting. Each branch
            ' below adds a name back, so the lists stay in step.
            level1ComboBox.Items.Remove(mainDataGridView.Columns(_selectedColumnIndex).HeaderText)
            level2ComboBox.Items.Remove(mainDataGridView.Columns(_selectedColumnIndex).HeaderText)
            level3ComboBox.Items.Remove(mainDataGridView.Columns(_selectedColumnIndex).HeaderText)
            ' Dashes become underscores, so "File-Size" is stored as "File_Size".
            Dim newColumn As String = InputBox("New Column Name for " & _selectedColumnIndex, "Enter new column name ", mainDataGridView.Columns(_selectedColumnIndex).HeaderText, Cursor.Position.X, Cursor.Position.Y).Replace("-", "_")


            If Not (newColumn Is System.DBNull.Value OrElse newColumn = "") Then
                ' Finds the DataTable column by the grid header's current text and renames it in
                ' _resultTable.
                _resultTable.Columns(mainDataGridView.Columns(_selectedColumnIndex).HeaderText).ColumnName = newColumn
                mainDataGridView.Columns(_selectedColumnIndex).DisplayIndex = _selectedColumnIndex

                level1ComboBox.Items.Add(newColumn)
                level2ComboBox.Items.Add(newColumn)
                level3ComboBox.Items.Add(newColumn)
            Else
                ' A cancelled or empty name puts the old header back in all three lists.
                level1ComboBox.Items.Add(mainDataGridView.Columns(_selectedColumnIndex).HeaderText)
                level2ComboBox.Items.Add(mainDataGridView.Columns(_selectedColumnIndex).HeaderText)
                level3ComboBox.Items.Add(mainDataGridView.Columns(_selectedColumnIndex).HeaderText)
            End If
        End If
' Jump target for an empty rename answer, ending the handler without touching any other control.
Restart:

    End Sub
#End Region

End Class
End Namespace
