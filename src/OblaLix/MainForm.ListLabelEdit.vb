' Handles in-place renaming in the form's two result lists and adds folder, file and remarks
' columns to the loaded table. Each rename is written back into _resultTable. A group item has an
' empty Tag, and renaming it rewrites that level value in every matching row. A file item has its
' row index in Tag, and renaming it updates the FileName column once Checkiffileexists reports no
' duplicate. After each edit the view is rebuilt, either by resorting the tree through
' StartNodeSort or by reloading through LoadFolderListView, and the insert command adds at most
' one missing column per click.
Imports System.IO
Imports System.Windows.Forms.DataFormats
Imports System.ComponentModel
Imports System.Security.Permissions
Imports System.Data.OleDb


Namespace OblaLix
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

#Region "Node string declarations"
    Private Const STR_Starter As String = ""
    Private Const STR_ZeroCharacterString As String = ""
    Private Const STR_FileSeparator As String = "."
    ''' <summary>
    ''' Compared with the result of Checkiffileexists, so both sides must stay the same value for
    ''' duplicates to be refused.
    ''' </summary>
    Private Const STR_FileExists As String = Duplicatetrue
    ''' <summary>
    ''' Only used as a local flag inside the edit handlers to decide whether the duplicate message
    ''' is shown.
    ''' </summary>
    Private Const STR_EditRefused As String = "exists"
    Private Const STR_FileName As String = "FileName"
    Private Const STR_FolderName As String = "FolderName"
    Private Const STR_Remarks As String = "Remarks"
    Private Const STR_Insertcolumntostring As String = "insertcolumn"
    ''' <summary>
    ''' Offsets used when placing an inserted column: the table ordinal uses the selected index
    ''' minus zero, the grid display index minus one.
    ''' </summary>
    Private Const STR_Integer_Zero As Integer = 0
    Private Const STR_Integer_One As Integer = 1
    Private Const Message_Span_EditOperation As String = "A file with this name already exists here."
    Private Const Message_Heading_EditOperation As String = "Rename"
    Private Const Message_Span_InsertColumn As String = "The folder, file and remarks columns already exist."
    Private Const Message_Heading_InsertColumn As String = "Insert column"

#End Region
    ''' <summary>
    ''' e.Label is Nothing when the user cancels the edit or leaves the text unchanged, so every
    ''' write below is guarded by that check.
    ''' </summary>
    Private Sub OnOutputListLabelEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.LabelEditEventArgs) Handles outputListView.AfterLabelEdit
        Dim editStatus As String = STR_Starter
        If outputListView.SelectedItems.Count = 1 Then

            ' An empty Tag marks a group item whose Name is a level value shared by many rows, not
            ' a single file row.
            If outputListView.SelectedItems.Item(0).Tag.ToString() = STR_ZeroCharacterString Then

                ' At the top level only the first level column is matched, so every row carrying
                ' the old value is renamed, e.g. all rows with "Invoices" become "Bills".
                If _currentLevel = thlevel1 Then
                    For Each row In _resultTable.Rows
                        If e.Label IsNot Nothing And row(thlevel1) = outputListView.SelectedItems.Item(0).Name Then
                            row(thlevel1) = e.Label.ToString
                        End If
                    Next
                End If
                If _currentLevel = thlevel2 Then
                    For Each row In _resultTable.Rows
                        ' Deeper levels also require the parent values, so the same name under a
                        ' different parent group is left untouched.
                        If e.Label IsNot Nothing And row(thlevel1) = _level1Value And row(thlevel2) = outputListView.SelectedItems.Item(0).Name Then
                            row(thlevel2) = e.Label.ToString
                        End If
                    Next
                End If

                If _currentLevel = thlevel3 Then
                    For Each row In _resultTable.Rows
                        If e.Label IsNot Nothing And row(thlevel1) = _level1Value And row(thlevel2) = _level2Value And row(thlevel3) = outputListView.SelectedItems.Item(0).Name Then
                            row(thlevel3) = e.Label.ToString
                        End If
                    Next
                End If


            End If

            ' A numeric Tag is the index of one row in _resultTable, so only that row's FileName
            ' is changed.
            If IsNumeric(outputListView.SelectedItems.Item(0).Tag) Then

                If e.Label IsNot Nothing Then


                    Dim tempname As String = Strings.Right(outputListView.SelectedItems.Item(0).Name, Len(outputListView.SelectedItems.Item(0).Name) - outputListView.SelectedItems.Item(0).Name.IndexOf(STR_FileSeparator))


                    ' The new name is checked against the currently open three level values;
                    ' cancelling the edit keeps the old text in the list.
                    If Checkiffileexists(e.Label.ToString, _level1Value, _level2Value, _level3Value) = STR_FileExists Then
                        editStatus = STR_EditRefused
                        e.CancelEdit = True
                    Else
                        ' Tag holds the row index in _resultTable, so rows must not be reordered
                        ' or removed after the list is filled.
                        _resultTable.Rows(CInt(outputListView.SelectedItems.Item(0).Tag)).Item(STR_FileName) = e.Label.ToString
                    End If

                End If
            End If

        End If
        If editStatus = STR_EditRefused Then
            MessageBox.Show(Message_Span_EditOperation, Message_Heading_EditOperation, MessageBoxButtons.OK)
        End If
        ' The tree is resorted from the selected node, falling back to the top node, so renamed
        ' entries move to their sorted place.
        outputTreeView.Refresh()
        If outputTreeView.SelectedNode IsNot Nothing Then
            StartNodeSort(outputTreeView.SelectedNode)
        Else
            StartNodeSort(outputTreeView.TopNode)
        End If
    End Sub

    Private Sub OnTreeResultLabelEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.LabelEditEventArgs) Handles treeresultListView.AfterLabelEdit

        If e.Label Is Nothing Then Return

        ' Tree node names hold the level values joined by dots, so the number of parts tells how
        ' many parent levels the selected node has.
        Dim nodenamewithpath As String = outputTreeView.SelectedNode.Name
        Dim patharray() As String = nodenamewithpath.Split(CChar(STR_FileSeparator))

        ' Keeps the item name from its first dot onward, e.g. "report.txt" (length 10, dot at 6)
        ' gives Right(4) = ".txt"; with no dot IndexOf is -1 and the whole name is kept.
        Dim temnodename As String = Strings.Right(treeresultListView.Items(e.Item).Name, Len(treeresultListView.Items(e.Item).Name) - treeresultListView.Items.Item(e.Item).Name.IndexOf(STR_FileSeparator))
        'Treelistview items edits Begin
        Dim editStatus As String = STR_Starter
        ' Levels not present in the path are passed as empty strings; a path with more than three
        ' parts is neither checked nor written.
        If patharray.Count = 1 Then

            If Checkiffileexists(e.Label.ToString & temnodename, patharray(0), "", "") = STR_FileExists Then
                editStatus = STR_EditRefused
                e.CancelEdit = True

            Else
                _resultTable.Rows(CInt(treeresultListView.Items(e.Item).Tag)).Item(STR_FileName) = e.Label
            End If

        End If
        If patharray.Count = 2 Then

            If Checkiffileexists(e.Label.ToString & temnodename, patharray(0), patharray(1), "") = STR_FileExists Then
                editStatus = STR_EditRefused
                e.CancelEdit = True

            Else
                _resultTable.Rows(CInt(treeresultListView.Items(e.Item).Tag)).Item(STR_FileName) = e.Label
            End If

        End If
        If patharray.Count = 3 Then

            If Checkiffileexists(e.Label.ToString & temnodename, patharray(0), patharray(1), patharray(2)) = STR_FileExists Then
                editStatus = STR_EditRefused
                e.CancelEdit = True

            Else
                _resultTable.Rows(CInt(treeresultListView.Items(e.Item).Tag)).Item(STR_FileName) = e.Label
            End If

        End If



        If editStatus = STR_EditRefused Then
            MessageBox.Show(Message_Span_EditOperation, Message_Heading_EditOperation, MessageBoxButtons.OK)
        End If
        ' The folder list is reloaded from the table, so it shows the stored name even when the
        ' edit was refused.
        LoadFolderListView("")

    End Sub

    Private Sub InsertColumnClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InsertToolStripMenuItem.Click

        ' The command only acts while the current action is column insertion.
        If _currentAction = STR_Insertcolumntostring Then
            'Check if the folder, file and remarks columns all exist
            If mainDataGridView.Columns.Contains(STR_FolderName) And mainDataGridView.Columns.Contains(STR_FileName) And mainDataGridView.Columns.Contains(STR_Remarks) Then
                MessageBox.Show(Message_Span_InsertColumn, Message_Heading_InsertColumn)
            ElseIf mainDataGridView.Columns.Contains(STR_FolderName) And mainDataGridView.Columns.Contains(STR_FileName) = False Then
                Dim fileColumn As DataColumn = New DataColumn()
                fileColumn.ColumnName = STR_FileName
                ' New columns default to an empty string, so existing rows get a blank value
                ' instead of DBNull.
                fileColumn.DefaultValue = STR_ZeroCharacterString

                _resultTable.Columns.Add(fileColumn)
                ' The table ordinal and the grid display index differ by one, e.g. a selected
                ' index of 3 gives ordinal 3 and display index 2.
                fileColumn.SetOrdinal(_selectedColumnIndex - STR_Integer_Zero)

                ' This lookup relies on the grid already having a column for the one just added to
                ' _resultTable.
                mainDataGridView.Columns(STR_FileName).DisplayIndex = _selectedColumnIndex - STR_Integer_One

                ' Adding the name to all three level boxes makes the new column available for
                ' grouping at any level.
                level1ComboBox.Items.Add(STR_FileName)
                level2ComboBox.Items.Add(STR_FileName)
                level3ComboBox.Items.Add(STR_FileName)


                ' Commits all pending row changes in the table, so every row's RowState becomes
                ' Unchanged.
                _resultTable.AcceptChanges()
                mainDataGridView.Refresh()
            ElseIf mainDataGridView.Columns.Contains(STR_FileName) And mainDataGridView.Columns.Contains(STR_Remarks) = False Then
                Dim RemarksColumn As DataColumn = New DataColumn()
                RemarksColumn.ColumnName = STR_Remarks
                RemarksColumn.DefaultValue = STR_ZeroCharacterString

                _resultTable.Columns.Add(RemarksColumn)
                RemarksColumn.SetOrdinal(_selectedColumnIndex - STR_Integer_Zero)
                mainDataGridView.Columns(STR_Remarks).DisplayIndex = _selectedColumnIndex - STR_Integer_One

                level1ComboBox.Items.Add(STR_Remarks)
                level2ComboBox.Items.Add(STR_Remarks)
                level3ComboBox.Items.Add(STR_Remarks)

                _resultTable.AcceptChanges()
                mainDataGridView.Refresh()

            Else
                ' Reached whenever FolderName is missing and the earlier branches do not apply, so
                ' the folder column is always inserted first.
                Dim folderColumn As DataColumn = New DataColumn()
                folderColumn.ColumnName = STR_FolderName
                folderColumn.DefaultValue = STR_ZeroCharacterString

                _resultTable.Columns.Add(folderColumn)
                folderColumn.SetOrdinal(_selectedColumnIndex - STR_Integer_Zero)
                mainDataGridView.Columns(STR_FolderName).DisplayIndex = _selectedColumnIndex - STR_Integer_One

                level1ComboBox.Items.Add(STR_FolderName)
                level2ComboBox.Items.Add(STR_FolderName)
                level3ComboBox.Items.Add(STR_FolderName)


                _resultTable.AcceptChanges()
                mainDataGridView.Refresh()
            End If

        End If

    End Sub

End Class
End Namespace
