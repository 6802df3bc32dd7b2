Namespace OblaLix
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    Private Sub BuildTreeNodes()
        outputTreeView.Nodes.Clear()
        Dim row As DataRow
        Dim anodetext As String = ""
        Dim filterData As DataView = _resultTable.AsDataView
        ' Passing True to ToTable keeps only distinct values, so each first-level category becomes
        ' one root node however many files share it.
        Dim uniquelevelonecat As DataTable = filterData.ToTable(True, thlevel1)
        For Each row In uniquelevelonecat.Rows
            anodetext = _genFunctions.SetFiletypes(thlevel1, row(thlevel1))
            Dim tnode As TreeNode = New TreeNode(anodetext)
            outputTreeView.Nodes.Add(tnode)
            tnode.Name = row(thlevel1)
            tnode.ImageKey = "folder.png"
            ' An empty second-level column means the tree stays one level deep.
            If (thlevel2 = "") = False Then
                Dim tsubnode As TreeNode = New TreeNode
                Dim filtersubData As DataView = _resultTable.AsDataView
                ' Doubling single quotes keeps a category value containing an apostrophe from
                ' ending the RowFilter string literal early.
                filtersubData.RowFilter = thlevel1 & " = '" & Replace(row(thlevel1) & "", "'", "''") & "'"
                Dim uniquesameleveltwocat As DataTable = filtersubData.ToTable(True, thlevel2) 'should seperate level one cat and get all level 2 available for that level one cat
                For Each row2 As DataRow In uniquesameleveltwocat.Rows
                    anodetext = _genFunctions.SetFiletypes(thlevel2, row2(thlevel2))
                    tsubnode = tnode.Nodes.Add(anodetext)
                    tsubnode.Tag = anodetext.ToString
                    ' The node name is the dot-joined category path, for example "Audio" and
                    ' "Rock" give "Audio.Rock".
                    tsubnode.Name = row(thlevel1) & "." & row2(thlevel2)

                    If (thlevel3 = "") = False Then
                        Dim tsubsubnode As TreeNode = New TreeNode
                        Dim filtersubsubData As DataView = _resultTable.AsDataView
                        ' Both parent values are quoted the same way, so a third-level node only
                        ' lists values that occur under this exact first and second level pair.
                        filtersubsubData.RowFilter = thlevel1 & " = '" & Replace(row(thlevel1) & "", "'", "''") & "'" & " and " & thlevel2 & " = '" & Replace(row2(thlevel2) & "", "'", "''") & "'" 'should seperate level one cat and level two cat then get all level 3 available for those level cats
                        Dim uniquesamelevelthreecat As DataTable = filtersubsubData.ToTable(True, thlevel3) 'should seperate level one cat and level two cat then get all level 3 available for those level cats
                        For Each row3 As DataRow In uniquesamelevelthreecat.Rows
                            anodetext = _genFunctions.SetFiletypes(thlevel3, row3(thlevel3))
                            tsubsubnode = tsubnode.Nodes.Add(anodetext)
                            tsubsubnode.Tag = anodetext.ToString
                            tsubsubnode.Name = row(thlevel1) & "." & row2(thlevel2) & "." & row3(thlevel3)
                        Next
                    End If
                Next
            End If
        Next
    End Sub


    Private Sub OnOutputTreeNodeMouseClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles outputTreeView.NodeMouseClick
        treeviewpromptpanel.Visible = False
        sortpromptpanel.Visible = False
        mainPictureBox.Visible = False
        mediadetailsDataGridView.Visible = False
        Try
            If sortedtreeBackgroundWorker.IsBusy = True Then 'if it is already working then stop and start new
                ' CancelAsync only requests a stop, and the worker stays busy until its completion
                ' event runs, so the clicked node is not loaded here.
                sortedtreeBackgroundWorker.CancelAsync()
                ' Moving the selection away lets a second click on the same node raise a new click
                ' event, which then starts its load.
                outputTreeView.SelectedNode = e.Node.PrevVisibleNode    'move the selection to the previous visible node so that selecting the node again raises a new click event
            Else
                StartNodeSort(e.Node)
            End If

        Catch
        End Try
    End Sub

    Private Sub StartNodeSort(currentnode)
        Dim argms As New CopyArguments   'Use arguments object to easily pass multiple arguments into function
        argms.thtreenodearg = currentnode  'value of TreeNode
        If Not sortedtreeBackgroundWorker.IsBusy Then
            sortedtreeBackgroundWorker.RunWorkerAsync(argms)
        End If
        loadtreeresultsProgressBar.Visible = True
        treeloadingPictureBox.Visible = True
    End Sub


    Private Sub OnOutputTabControlMouseClick(sender As Object, e As MouseEventArgs) Handles outputTabControl.MouseClick
        treeviewpromptpanel.Visible = False
        mainPictureBox.Visible = False
        mediadetailsDataGridView.Visible = False

    End Sub

    Public Sub sortedtreefilesbackgroundworker_ProgressChanged(sender As Object, e As System.ComponentModel.ProgressChangedEventArgs) Handles sortedtreeBackgroundWorker.ProgressChanged
        ' The reported percentage must lie within the bar's Minimum and Maximum, or setting Value
        ' throws.
        loadtreeresultsProgressBar.Value = e.ProgressPercentage
        loadtreeresultsProgressBar.Refresh()
    End Sub

    Private Sub OnSortCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles sortedtreeBackgroundWorker.RunWorkerCompleted
        ' Error is checked before Cancelled, and e.Result is read only on success, because reading
        ' Result throws when the work failed or was cancelled.
        If Not (e.Error Is Nothing) Then
            MessageBox.Show(e.Error.Message)
        ElseIf e.Cancelled = True Then
            loadtreeresultsProgressBar.Visible = False
            treeloadingPictureBox.Visible = False
        Else
            loadtreeresultsProgressBar.Visible = False
            treeloadingPictureBox.Visible = False
            loadtreeresult(e.Result)
            _treeResultLoaded = True
        End If
    End Sub

    Public Sub loadtreeresult(ByVal result)
        treeresultListView.Items.Clear()
        treeresultListView.LargeImageList = result
        Dim listviewrow As ListViewItem = Nothing
        ' Rows come from _treeResultTable, not from result, so that table must already hold the
        ' selected node's files when this runs.
        For Each arow In _treeResultTable.Rows
            listviewrow = New ListViewItem(arow("icon").ToString, 0)
            listviewrow.Tag = arow("Path")
            listviewrow.Name = arow("Name")
            ' Setting ImageKey clears the image index given above, so each thumbnail is found by
            ' file name in the image list.
            listviewrow.ImageKey = arow("icon")
            treeresultListView.Items.Add(listviewrow)
        Next
    End Sub

End Class
End Namespace
