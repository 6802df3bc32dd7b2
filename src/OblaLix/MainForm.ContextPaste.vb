' Pastes the files held in the copy and cut buffers into the level folder chosen in the tree view
' or the list view, and records each paste in the in-memory result table. Copied names become new
' rows cloned from the first matching row under a fresh seq. Cut entries are seq numbers whose
' existing rows are moved by rewriting their level columns. Before either, Checkiffileexists is
' asked whether the file already sits at the target levels, and a reply of "1" skips it.
' Afterwards the table's changes are accepted, the cut buffer is cleared, and the list view, tree
' sort and report are refreshed.
Imports System.Data.SqlClient
Imports System.IO
Imports System.Runtime.InteropServices
Imports Microsoft.WindowsAPICodePack.Shell

Namespace OblaLix
Partial Public Class MainForm
    Inherits Form

    ''' <summary>
    ''' Shown once after the paste when at least one file was skipped because the target already
    ''' held it.
    ''' </summary>
    Private Const PasteSkippedMessage As String = "Some files already exist in the target folder and were not pasted."
    Private Const PasteCaption As String = "Paste"

    Private Sub PasteFromContextMenu(ByVal sender As Object, ByVal e As EventArgs) Handles pasteToolStripMenuItem.Click
        Try
            Dim levelValues() As String
            ' Three empty slots by default; the tree view replaces the array with the parts of the
            ' selected node name, so Count may be 1, 2, 3 or more, e.g. a node named "A|B" gives
            ' two levels and leaves the third level column as the source had it.
            ReDim levelValues(2)
            If _activeListView Is treeresultListView Then _
                levelValues = outputTreeView.SelectedNode.Name.Split(CChar("|"))

            ' The flat list view always supplies all three levels from the form's current level
            ' values.
            If _activeListView Is outputListView Then
                levelValues(0) = _level1Value
                levelValues(1) = _level2Value
                levelValues(2) = _level3Value
            End If

            ' Becomes "Special Error" when any file is skipped; no other value is checked
            ' afterwards.
            Dim pasteStatus As String = "File"

            If Not _copyBuffer Is "" Then
                ' Names are tab-separated, and empty pieces are passed over below.
                Dim tobecopiedpath() As String = _copyBuffer _
                    .Split(CChar(vbTab))

                'tobecopiedpath holds the files to be pasted plus an empty string.
                For Each f As String In tobecopiedpath

                    If Not f = "" Then

                        ' Single quotes are doubled for the filter syntax, so O'Brien.txt is
                        ' matched as 'O''Brien.txt'; rows come back in seq order, the first one is
                        ' used as the source, and an empty result throws into the Catch.
                        Dim matchingRows() As DataRow = _resultTable.Select("fname" & " = '" & f.Replace("'", "''") & "'",
                                                                                 "seq", DataViewRowState.CurrentRows)

                        ' Only level counts of 1 to 3 are checked, with empty strings passed for
                        ' the levels the target lacks.
                        If levelValues.Count = 1 Then

                            If Checkiffileexists(matchingRows(0)!loc & matchingRows(0)!fname, levelValues(0), "", "") = "1" Then
                                pasteStatus = "Special Error"
                                ' Skips only this file; the rest of the buffer is still pasted.
                                Continue For
                            End If

                        End If

                        If levelValues.Count = 2 Then
                            If Checkiffileexists(matchingRows(0)!loc & matchingRows(0)!fname, levelValues(0), levelValues(1), "") = "1" Then
                                pasteStatus = "Special Error"
                                Continue For
                            End If

                        End If
                        If levelValues.Count = 3 Then
                            If Checkiffileexists(matchingRows(0)!loc & matchingRows(0)!fname, levelValues(0), levelValues(1), levelValues(2)) = "1" Then
                                pasteStatus = "Special Error"
                                Continue For
                            End If
                        End If

                        Dim row As DataRow = _resultTable.NewRow()
                        ' The new row takes the number after the largest seq, for example a largest
                        ' seq of 10 gives 11, even after rows were deleted.
                        row!seq = Val(_resultTable.Compute("Max(seq)", "").ToString) + 1

                        row!num = matchingRows(0)!num
                        row!loc = matchingRows(0)!loc
                        row!fname = matchingRows(0)!fname
                        row!remark = matchingRows(0)!remark
                        row!dupdate = matchingRows(0)!dupdate
                        row!ddate = matchingRows(0)!ddate
                        row!thlevel1 = matchingRows(0)!thlevel1
                        row!thlevel2 = matchingRows(0)!thlevel2
                        row!thlevel3 = matchingRows(0)!thlevel3
                        row!fsize = matchingRows(0)!fsize
                        ' Only copies grow the running total; a cut below moves an existing row
                        ' whose size is already counted.
                        _runningTotal = CLng(_runningTotal + matchingRows(0)!fsize)
                        ' Overwrites as many level columns as the target has, leaving deeper
                        ' levels as copied from the source.
                        For x As Integer = 0 To levelValues.Count - 1


                            If x = 0 Then
                                row(thlevel1) = levelValues(0)


                            End If
                            If x = 1 Then
                                row(thlevel2) = levelValues(1)

                            End If
                            If x = 2 Then
                                row(thlevel3) = levelValues(2)

                            End If
                        Next
                        If row!thlevel1 Is DBNull.Value Then _
                            row!thlevel1 = matchingRows(0)!thlevel1
                        If row!thlevel2 Is DBNull.Value Then _
                            row!thlevel2 = matchingRows(0)!thlevel2
                        If row!thlevel3 Is DBNull.Value Then _
                            row!thlevel3 = matchingRows(0)!thlevel3
                        ' docreator is taken from the source only when the new row has no value
                        ' for it.
                        If row!docreator Is DBNull.Value Then _
                            row!docreator = matchingRows(0)!docreator
                        row!Itemtype = matchingRows(0)!Itemtype
                        ' The row enters the table as Added until AcceptChanges at the end marks
                        ' it Unchanged.
                        _resultTable.Rows.Add(row)
                    End If
                Next
            End If


            If Not _cutBuffer Is "" Then
                ' Cut entries are seq numbers rather than names, so each one is located by
                ' scanning every row for that seq.
                Dim foldertoBecopiedArray() As String = _cutBuffer.Split(CChar(vbTab))

                For Each f As String In foldertoBecopiedArray
                    If Not f = "" Then
                        For Each x In _resultTable.Rows
                            If x!seq = CInt(f) Then
                                If levelValues.Count = 1 Then
                                    If Checkiffileexists(x!loc & x!fname, levelValues(0), "", "") = "1" Then
                                        pasteStatus = "Special Error"
                                        ' Inside the row loop this moves on to the next row,
                                        ' leaving the found row at its old levels.
                                        Continue For
                                    End If

                                End If
                                If levelValues.Count = 2 Then
                                    If Checkiffileexists(x!loc & x!fname, levelValues(0), levelValues(1), "") = "1" Then
                                        pasteStatus = "Special Error"
                                        Continue For
                                    End If
                                End If

                                If levelValues.Count = 3 Then
                                    If Checkiffileexists(x!loc & x!fname, levelValues(0), levelValues(1), levelValues(2)) = "1" Then
                                        pasteStatus = "Special Error"
                                        Continue For
                                    End If
                                End If
                                ' Moving only rewrites the row's level columns in place; loc,
                                ' fname and seq stay the same.
                                For yy As Integer = 0 To levelValues.Count - 1

                                    If yy = 0 Then
                                        x(thlevel1) = levelValues(0)


                                    End If
                                    If yy = 1 Then
                                        x(thlevel2) = levelValues(1)


                                    End If
                                    If yy = 2 Then
                                        x(thlevel3) = levelValues(2)


                                    End If

                                Next
                            End If

                        Next

                    End If
                Next

            End If

            If pasteStatus = "Special Error" Then _
                MessageBox.Show(PasteSkippedMessage, PasteCaption, MessageBoxButtons.OK)

            ' Commits the added and moved rows so the table holds no pending changes before the
            ' view reloads.
            _resultTable.AcceptChanges()
            ' Only the cut buffer is cleared, so the same copied files can be pasted again
            ' elsewhere.
            _cutBuffer = ""
            LoadFolderListView("paste")
            ' StartNodeSort runs only for the tree view, on the node that received the paste.
            If _activeListView Is treeresultListView Then _
                StartNodeSort(outputTreeView.SelectedNode)
            UpdateReport()

        Catch ex As Exception

            ' Any failure, such as a copied name with no matching row, shows its message and skips
            ' the commit and refresh steps.
            MessageBox.Show(ex.Message)

        End Try
    End Sub

End Class
End Namespace
