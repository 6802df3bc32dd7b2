' Handles keyboard and menu commands for the form's two list views and its grid. Ctrl+A selects
' every item, and F2 renames a selection and writes the new text back into _resultTable. Delete
' removes the matching _resultTable rows, subtracts their values from _runningTotal, then calls
' checkforDuplicates before rebuilding the views. Cut collects the selected item texts into
' _cutBuffer. The delete handlers depend on the two column-name fields below being set before use.
Imports System.Data.OleDb
Imports System.Security.Permissions
Imports System.Runtime.InteropServices

Namespace OblaLix
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Names the _resultTable column whose value is subtracted from _runningTotal when a row is
    ''' deleted, and which the grid delete also uses to find that row.
    ''' </summary>
    Dim indexcolumnheaderMAin As String
    ''' <summary>
    ''' Names the _resultTable column that is compared with an item's Tag when deleting items not
    ''' tagged "fileN".
    ''' </summary>
    Dim selectedindex As String

    Private Sub TreeResultKeyDown(sender As Object, e As KeyEventArgs) Handles treeresultListView.KeyDown
        If e.KeyCode = Keys.A And Control.ModifierKeys = Keys.Control Then
            treeresultListView.MultiSelect = 1
            For Each element In treeresultListView.Items
                element.selected = True
            Next
        End If
        ' Any other key with exactly one item selected starts in-place label editing instead.
        If e.KeyCode = Keys.F2 And treeresultListView.SelectedItems.Count > 0 Then
            Dim textvaltoAssign As String = InputBox("Enter New Name ", "", treeresultListView.SelectedItems(0).Text)
            If textvaltoAssign <> "" Then
                If textvaltoAssign <> treeresultListView.SelectedItems(0).text Then
                    Dim indexer As Integer = 1
                    For Each element In treeresultListView.SelectedItems
                        ' Each selected item gets the new name plus a running counter, so "x" over
                        ' three items gives "x(1)", "x(2)", "x(3)".
                        element.text = textvaltoAssign & "(" & indexer & ")"
                        ' The item's position in the list is used as the row index in
                        ' _resultTable, and the header text of column 1 is used as the column
                        ' name.
                        _resultTable.Rows(element.index)(treeresultListView.Columns(1).Text) = element.text
                        indexer += 1
                    Next
                End If
            End If
        ElseIf treeresultListView.SelectedItems.Count = 1 Then
            treeresultListView.SelectedItems(0).BeginEdit()
        End If
    End Sub

    Private Sub OutputListKeyDown(sender As Object, e As KeyEventArgs) Handles outputListView.KeyDown
        If e.KeyCode = Keys.A And Control.ModifierKeys = Keys.Control Then
            outputListView.MultiSelect = 1
            For Each element In outputListView.Items
                element.selected = True
            Next
        End If
        If e.KeyCode = Keys.F2 And outputListView.SelectedItems.Count > 0 Then
            ' The rename prompt appears only when the first selected item is not tagged "fileN".
            ' Otherwise a single selection falls through to in-place editing.
            If outputListView.SelectedItems(0).Tag IsNot "fileN" Then
                Dim textvaltoAssign As String = InputBox("", "Enter New Name ", outputListView.SelectedItems(0).Text)
                If textvaltoAssign <> "" Then
                    If textvaltoAssign <> outputListView.SelectedItems(0).text Then
                        Dim indexer As Integer = 1
                        For Each element In outputListView.SelectedItems
                            element.text = textvaltoAssign & "(" & indexer & ")"
                            _resultTable.Rows(element.index)(outputListView.Columns(1).Text) = element.text
                            indexer += 1
                        Next
                    End If
                End If
            ElseIf outputListView.SelectedItems.Count = 1 Then
                outputListView.SelectedItems(0).BeginEdit()
            End If
        End If
    End Sub


    ''' <summary>
    ''' Runs on KeyUp, so releasing Delete triggers it after the confirmation box is answered.
    ''' </summary>
    Private Sub OutputListKeyDelete(sender As Object, e As KeyEventArgs) Handles outputListView.KeyUp
        If e.KeyCode = Keys.Delete Then
            Dim dr As DialogResult
            dr = MessageBox.Show("Delete..?", "", MessageBoxButtons.YesNo)
            If (dr = DialogResult.Yes) Then
                For Each item In outputListView.SelectedItems
                    If item.Tag = "fileN" Then
                        ' The loop runs backwards so that RemoveAt does not shift rows that have
                        ' not been checked yet. Rows whose _currentLevel column equals the item's
                        ' name are removed.
                        For i = _resultTable.Rows.Count - 1 To 0 Step -1
                            If _resultTable.Rows(i)(_currentLevel) = item.name Then
                                _runningTotal = _runningTotal - _resultTable.Rows(i)(indexcolumnheaderMAin)
                                _resultTable.Rows.RemoveAt(i)

                            End If
                        Next
                    Else
                        For i = _resultTable.Rows.Count - 1 To 0 Step -1
                            If _resultTable.Rows(i)(selectedindex) = item.Tag Then
                                _runningTotal = _runningTotal - _resultTable.Rows(i)(indexcolumnheaderMAin)
                                _resultTable.Rows.RemoveAt(i)

                            End If
                        Next
                    End If
                    ' Commits the removals for each item before the next one is matched.
                    _resultTable.AcceptChanges()
                Next
                ' Duplicate checking runs on the reduced table before the folder list and tree are
                ' rebuilt from it.
                checkforDuplicates()
                LoadFolderListView(mainDataGridView)
                BuildTreeNodes()
            End If
        End If
    End Sub
    Public Sub mainDataGridView_Buttons(sender As Object, e As KeyEventArgs) Handles mainDataGridView.KeyUp
        If e.KeyCode = Keys.Delete Then
            If mainDataGridView.SelectedRows.Count > 0 Then
                Dim dr As DialogResult
                dr = MessageBox.Show("Delete Searched F...?", "", MessageBoxButtons.YesNo)
                If (dr = DialogResult.Yes) Then
                    For Each row In mainDataGridView.SelectedRows
                        ' The filter string is built from cell 5's value. The first current row it
                        ' matches supplies the amount subtracted, so a cell value of 42 subtracts
                        ' that row's 42.
                        _runningTotal = _runningTotal - _resultTable.Select(indexcolumnheaderMAin & " = " & row.Cells(5).Value.ToString, "", DataViewRowState.CurrentRows)(0)(indexcolumnheaderMAin)
                        ' Only the grid row is removed here. The total was already adjusted on the
                        ' line before.
                        mainDataGridView.Rows.Remove(row)
                    Next
                    checkforDuplicates()
                    BuildTreeNodes()
                End If
            End If
        End If
    End Sub
    Private Sub ExitMenuClick(sender As Object, e As EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub CutSelectedItems(sender As Object, e As EventArgs) Handles CutToolStripMenuItem1.Click
        ' Each cut starts a new list, so an earlier cut is not pasted again.
        _cutBuffer = ""
        If treeresultListView.SelectedItems.Count > 0 Then
            _copyBuffer = ""
            For Each item In treeresultListView.SelectedItems
                ' Text is appended with CRLF, e.g. "a" and "b" give "a" CRLF "b" CRLF.
                _cutBuffer = _cutBuffer & item.Text & vbCrLf
            Next
        End If
        ' Selections from both lists are appended to the same buffer, tree list first. Nothing is
        ' removed from either list at this point.
        If outputListView.SelectedItems.Count > 0 Then
            ' Clearing _copyBuffer whenever there is a selection means a cut replaces any pending
            ' copy.
            _copyBuffer = ""
            For Each item In outputListView.SelectedItems
                _cutBuffer = _cutBuffer & item.Text & vbCrLf
            Next
        End If
    End Sub

End Class
End Namespace
