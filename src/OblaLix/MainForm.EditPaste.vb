' Handles the Paste command from the Edit menu for whichever list view is active: it works out a
' target level path, then adds or moves rows in the shared result table. Copied names become new
' rows whose level columns point at the target. Cut row IDs have their level columns rewritten in
' place. Each item is first passed to Checkiffileexists, and any reply other than "Awaiting
' Permission" skips that item and triggers one warning at the end. After the table changes are
' committed, the cut buffer is cleared and the folder list, tree sort and report are refreshed.
Namespace OblaLix
Partial Public Class MainForm
    Inherits Form

    ''' <summary>
    ''' Pastes both buffers into the selected level. Names in the copy buffer are copied as
    ''' new rows, and row IDs in the cut buffer are moved by rewriting their level columns.
    ''' </summary>
    Private Sub PasteFromEditMenu(sender As Object, e As EventArgs) Handles PasteToolStripMenuItem1.Click

        Try
            ' Its size only matters when the output list view is active; the tree-view branch
            ' replaces it with the split node name.
            Dim thpaste(11183) As String

            If outputTreeView.Focused = True Or treeresultListView.Focused = True Then
                _activeListView = treeresultListView
            End If

            ' This runs after the tree check, so when both controls report focus the output list
            ' view wins.
            If outputListView.Focused = True Then
                _activeListView = outputListView
            End If

            If _activeListView Is outputListView = False And _activeListView Is treeresultListView = False Then
                Exit Sub
            End If

            If _activeListView Is outputListView = True And _currentLevel Is thlevel3 = True Then
                Exit Sub
            End If

            ' The node name is a backslash-separated path; fewer than three parts means no level
            ' value sits at index 1 to paste into.
            If _activeListView Is treeresultListView = True And outputTreeView.SelectedNode.Name.Split(Chr(92)).Count < 3 Then
                Exit Sub
            End If

            If _activeListView Is treeresultListView = True Then
                ' Odd indices hold level values. For example, "a\b\c\d\e\f" gives 6 parts with
                ' levels b, d and f at 1, 3 and 5.
                thpaste = outputTreeView.SelectedNode.Name.Split(Chr(92))

            End If

            ' For the list view, the target path comes from the current level selection rather
            ' than a node name.
            If _activeListView Is outputListView = True Then
                thpaste(1) = _level1Value
                thpaste(3) = _level2Value
                thpaste(5) = _level3Value
            End If

            ' Set to "CUT" when any item is refused, so the warning is shown once however many
            ' items fail.
            Dim pasteStatus = "FALSE"

            If _copyBuffer Is "" = False Then
                Dim myArray As String() = Split(_copyBuffer, vbNewLine)
                For Each item In myArray
                    If item Is "" = False Then
                        ' Single quotes are doubled to escape them in the filter expression. If no
                        ' row matches, nameonly(0) throws, and the catch undoes the whole paste.
                        Dim nameonly As DataRow() = _resultTable.Select("name = '" & item.Replace("'", "''") & "'", Nothing, DataViewRowState.CurrentRows)
                        ' The path length decides which even-indexed parts reach the check: 6
                        ' parts pass index 4, 8 parts pass 4 and 6, and 10 parts pass 4, 6 and 8.
                        If thpaste.Count = 6 Then
                            ' The file is keyed by info joined with mtime; a refused item is
                            ' skipped without adding a row.
                            If Checkiffileexists(nameonly(0)("info") & nameonly(0)("mtime"), thpaste(4), "", "") <> "Awaiting Permission" Then
                                pasteStatus = "CUT"
                                Continue For
                            End If
                        End If

                        If thpaste.Count = 8 Then


                            If Checkiffileexists(nameonly(0)("info") & nameonly(0)("mtime"), thpaste(4), thpaste(6), "") <> "Awaiting Permission" Then
                                pasteStatus = "CUT"
                                Continue For
                            End If

                        End If

                        If thpaste.Count = 10 Then

                            If Checkiffileexists(nameonly(0)("info") & nameonly(0)("mtime"), thpaste(4), thpaste(6), thpaste(8)) <> "Awaiting Permission" Then
                                pasteStatus = "CUT"
                                Continue For
                            End If

                        End If


                        Dim myRow As DataRow = _resultTable.NewRow()
                        ' The ID is the row count plus one, stored as text; with 41 rows, the new
                        ' row gets "41" + 1 = "42".
                        myRow("ID") = CStr(_resultTable.Rows.Count + 1)
                        myRow("name") = nameonly(0)("name")
                        myRow("type") = nameonly(0)("type")
                        myRow("info") = nameonly(0)("info")
                        myRow("inode") = nameonly(0)("inode")
                        myRow("mode") = nameonly(0)("mode")
                        myRow("mtime") = nameonly(0)("mtime")
                        myRow("md5") = nameonly(0)("md5")
                        myRow("size") = nameonly(0)("size")
                        myRow("thistype") = nameonly(0)("thistype")
                        ' The running total grows only for copied rows, not for moved ones.
                        _runningTotal += nameonly(0)("size")
                        ' Only indices 0, 2 and 4 write anything, so at most three level columns
                        ' are set from thpaste(1), (3) and (5).
                        For I = 0 To thpaste.Count - 1 Step 2
                            If I = 0 Then

                                myRow(thlevel1) = thpaste(1)
                            End If
                            If I = 2 Then

                                myRow(thlevel2) = thpaste(3)
                            End If

                            If I = 4 Then

                                myRow(thlevel3) = thpaste(5)
                            End If
                        Next

                        If myRow("inode") Is DBNull.Value Then
                            myRow("inode") = nameonly(0)("inode")
                        End If

                        If myRow("mode") Is DBNull.Value Then
                            myRow("mode") = nameonly(0)("mode")
                        End If

                        If myRow("mtime") Is DBNull.Value Then
                            myRow("mtime") = nameonly(0)("mtime")
                        End If

                        If myRow("md5") Is DBNull.Value Then
                            myRow("md5") = nameonly(0)("md5")
                        End If

                        myRow("thistype") = nameonly(0)("thistype")
                        _resultTable.Rows.Add(myRow)
                    End If

                Next
            End If
            ' The cut buffer holds row IDs, and matching rows are edited in place rather than
            ' duplicated.
            If _cutBuffer Is "" = False Then
                Dim myArray As String() = Split(_cutBuffer, vbNewLine)
                For Each item In myArray
                    If item Is "" = False Then
                        For Each row As Object In _resultTable.Rows

                            If row("ID") = item Then

                                ' Unlike the copy path, this check always receives the three level
                                ' values.
                                If Checkiffileexists(row("info") & row("mtime"), thpaste(1), thpaste(3), thpaste(5)) <> "Awaiting Permission" Then
                                    pasteStatus = "CUT"
                                Else

                                    For I = 0 To thpaste.Count - 1 Step 2
                                        If I = 0 Then

                                            row(thlevel1) = thpaste(1)
                                        End If
                                        If I = 2 Then

                                            row(thlevel2) = thpaste(3)
                                        End If

                                        If I = 4 Then

                                            row(thlevel3) = thpaste(5)
                                        End If
                                    Next
                                End If

                            End If
                        Next
                    End If
                Next
            End If

            If pasteStatus = "CUT" Then
                MessageBox.Show("YOU CANNOT MOVE A FILE(S) TO ITSELF", "elrafen", MessageBoxButtons.OK)
            End If
            ' Committing here means a RejectChanges in a later failed paste rolls back only that
            ' paste.
            _resultTable.AcceptChanges()
            ' Only the cut buffer is cleared, so copied items can be pasted again.
            _cutBuffer = ""

            LoadFolderListView("output")

            If _activeListView Is treeresultListView Then
                ' Only the tree view's selected node is re-sorted; the output list is refreshed
                ' solely by the reload above.
                StartNodeSort(outputTreeView.SelectedNode)
            End If
            UpdateReport()

        Catch ex As Exception
            ' A paste that stops part-way is undone, so no rows stay half added or moved.
            _resultTable.RejectChanges()
            MessageBox.Show(ex.Message)
        End Try
    End Sub
End Class
End Namespace
