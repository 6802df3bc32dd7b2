' Writes a finished label edit in the output tree back into `_resultTable` and renames the edited
' node's key along with the keys of the nodes below it. Node names are keys of one to three parts
' joined by "¦", so the number of parts decides which level column is filtered and updated.
' Matching rows are found with a `DataTable.Select` filter built from the old key parts, with
' single quotes doubled.
Namespace OblaLix
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    Private Sub HandleNodeLabelEdit(sender As Object, e As NodeLabelEditEventArgs) Handles outputTreeView.AfterLabelEdit

        ' The old key is read from the selected node, before anything is renamed; for example,
        ' "A¦B¦C" splits into three parts.
        Dim nameparts As String() = outputTreeView.SelectedNode.Name.Split("¦"c)
        Dim rowitem As DataRow()

        If nameparts.Count = 3 Then
            ' For the parts A, B and O'Neil, the filter compares the third column against
            ' 'O''Neil', so a quote inside a value cannot end the literal early.
            rowitem = _resultTable.Select(thlevel1 & "='" & nameparts(0).Replace("'", "''") & "' AND " & thlevel2 & "='" & nameparts(1).Replace("'", "''") & "' AND " & thlevel3 & "='" & nameparts(2).Replace("'", "''") & "'", "", DataViewRowState.CurrentRows)

            If rowitem.Count > 0 Then
                For Each matchingRow As DataRow In rowitem
                    ' `Label` is Nothing when the edit was cancelled or the text was left
                    ' unchanged, and then no row or node changes.
                    If Not e.Label Is Nothing Then
                        matchingRow.Item(thlevel3) = e.Label.ToString

                        ' `Text` gets the full joined key, not only the new label, so a
                        ' third-level node displays its parents' parts as well.
                        e.Node.Name = nameparts(0) & "¦" & nameparts(1) & "¦" & e.Label.ToString
                        e.Node.Text = nameparts(0) & "¦" & nameparts(1) & "¦" & e.Label.ToString

                    End If
                Next
            End If
        End If


        If nameparts.Count = 2 Then

            rowitem = _resultTable.Select(thlevel1 & "='" & nameparts(0).Replace("'", "''") & "' AND " & thlevel2 & "='" & nameparts(1).Replace("'", "''") & "'", "", DataViewRowState.CurrentRows)
            If rowitem.Count > 0 Then

                For Each matchingRow As DataRow In rowitem

                    If Not e.Label Is Nothing Then
                        matchingRow.Item(thlevel2) = e.Label.ToString
                        e.Node.Name = nameparts(0) & "¦" & e.Label.ToString

                        e.Node.Text = nameparts(0) & "¦" & e.Label.ToString


                        For Each activechildnode As TreeNode In e.Node.Nodes
                            ' A child key is rewritten only when it begins with the parent's old
                            ' key.
                            If Strings.Left(activechildnode.Name, Len(nameparts(0) & "¦" & nameparts(1))) = nameparts(0) & "¦" & nameparts(1) Then
                                ' `Replace` changes every occurrence of the old part; for example,
                                ' key A¦B¦B1 renamed to X becomes A¦X¦X1.
                                activechildnode.Name = activechildnode.Name.Replace(nameparts(1), e.Label.ToString)

                            End If
                        Next

                    End If
                Next
            End If
        End If
        If nameparts.Count = 1 Then

            rowitem = _resultTable.Select(thlevel1 & "='" & nameparts(0).Replace("'", "''") & "'", "", DataViewRowState.CurrentRows)

            If rowitem.Count > 0 Then


                For Each matchingRow As DataRow In rowitem

                    If Not e.Label Is Nothing Then
                        matchingRow.Item(thlevel1) = e.Label.ToString
                        e.Node.Text = e.Label.ToString

                        e.Node.Name = e.Label.ToString
                        ' Grandchild keys are renamed before their parent's key, and both are
                        ' matched only by a prefix equal to the old first part.
                        For Each activemembernode As TreeNode In e.Node.Nodes
                            For Each activechildnode As TreeNode In activemembernode.Nodes
                                If Strings.Left(activechildnode.Name, Len(nameparts(0))) = nameparts(0) Then
                                    activechildnode.Name = activechildnode.Name.Replace(nameparts(0), e.Label.ToString)

                                End If
                            Next
                            If Strings.Left(activemembernode.Name, Len(nameparts(0))) = nameparts(0) Then
                                activemembernode.Name = activemembernode.Name.Replace(nameparts(0), e.Label.ToString)

                            End If

                        Next

                    End If

                Next

            End If

        End If
        ' After any label edit, the current task name is cleared and the duplicate count shown is
        ' reset to zero.
        _currentTaskName = ""

        duplicatecountLinkLabel.Text = "0"
    End Sub

End Class
End Namespace
