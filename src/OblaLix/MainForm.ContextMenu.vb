' Sets up the one shared right-click menu to match the control that was clicked and what it holds.
' Every handler that opens the menu reacts only to the right button. Each one first calls
' UpdateMenuState to hide or disable the contextual entries, then turns on the entries that apply
' and shows the menu at the cursor. It then stores a resource string in _currentAction. The two
' list-view handlers also set _activeListView, so later menu commands can tell which list they act
' on.
Imports AssemblyMetadata

Namespace OblaLix
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Resets the menu to a common baseline before each handler turns on its own entries. Without
    ''' it, entries enabled by an earlier right-click on another control would carry over. Delete
    ''' and rename are disabled here but never hidden, so their visibility is left as it was.
    ''' </summary>
    Private Sub UpdateMenuState()
        ViewInFolderViewToolStripMenuItem.Visible = False
        ViewInTreeViewToolStripMenuItem.Visible = False
        deleteToolStripMenuItem.Enabled = False
        renameToolStripMenuItem.Enabled = False
        propertiesToolStripMenuItem.Enabled = False
        propertiesToolStripMenuItem.Visible = False
        pasteToolStripMenuItem.Visible = False
        pasteToolStripMenuItem.Enabled = False
        cutToolStripMenuItem.Visible = False
        cutToolStripMenuItem.Enabled = False
        copyToolStripMenuItem.Visible = False
        copyToolStripMenuItem.Enabled = False
        InsertToolStripMenuItem.Visible = False
        ToolStripSeparator3.Visible = False
        ' _selectedColumnIndex is reloaded from the payload on every menu refresh, not only when a
        ' column is chosen.
        _selectedColumnIndex = EmbeddedPayload.ReadInt32(8956)
    End Sub

    Private Sub MainDataGridColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles mainDataGridView.ColumnHeaderMouseClick
    End Sub

    Private Sub MainDataGridMouseClick(sender As Object, e As MouseEventArgs) Handles mainDataGridView.MouseClick
        If e.Button = MouseButtons.Right Then
            ' HitTest gives RowIndex -1 when the click lands on a header or on empty grid space,
            ' and the check below then skips the menu.
            Dim rowindex As Integer = mainDataGridView.HitTest(e.Location.X, e.Location.Y).RowIndex
            If rowindex > -1 Then
                ' Clearing first makes the clicked row the only selection, so menu commands act on
                ' that one row even if several rows were selected before.
                mainDataGridView.ClearSelection()
                mainDataGridView.Rows(rowindex).Selected = True
                ' This call must come before the lines below, because it would otherwise reset the
                ' entries they enable. Paste, cut and copy are made visible but stay disabled in
                ' this handler.
                UpdateMenuState()
                ViewInFolderViewToolStripMenuItem.Visible = True
                ViewInTreeViewToolStripMenuItem.Visible = True
                deleteToolStripMenuItem.Enabled = True
                renameToolStripMenuItem.Enabled = True
                propertiesToolStripMenuItem.Enabled = True
                propertiesToolStripMenuItem.Visible = True
                pasteToolStripMenuItem.Visible = True
                cutToolStripMenuItem.Visible = True
                copyToolStripMenuItem.Visible = True
                rightclickContextMenuStrip.Show(mainDataGridView, e.Location)
                ' _currentAction marks which control opened the menu, and each handler stores a
                ' different resource string.
                _currentAction = ResourceStrings.ReadString(3506)
            End If
        End If

    End Sub
    ''' <summary>
    ''' Enables the same set of entries as the main grid handler and differs only in the grid it
    ''' targets and the string stored in _currentAction.
    ''' </summary>
    Private Sub DuplicatesDataGridMouseClick(sender As Object, e As MouseEventArgs) Handles duplicatesDataGridView.MouseClick
        If e.Button = MouseButtons.Right Then
            Dim rowindex As Integer = duplicatesDataGridView.HitTest(e.Location.X, e.Location.Y).RowIndex
            If rowindex > -1 Then
                duplicatesDataGridView.ClearSelection()
                duplicatesDataGridView.Rows(rowindex).Selected = True
                UpdateMenuState()
                ViewInFolderViewToolStripMenuItem.Visible = True
                ViewInTreeViewToolStripMenuItem.Visible = True
                propertiesToolStripMenuItem.Enabled = True
                propertiesToolStripMenuItem.Visible = True
                pasteToolStripMenuItem.Visible = True
                cutToolStripMenuItem.Visible = True
                copyToolStripMenuItem.Visible = True
                deleteToolStripMenuItem.Enabled = True
                renameToolStripMenuItem.Enabled = True
                rightclickContextMenuStrip.Show(duplicatesDataGridView, e.Location)
                _currentAction = ResourceStrings.ReadString(3721)
            End If
        End If

    End Sub

    ''' <summary>
    ''' No hit test is done here, so the menu opens even when the click misses every node. Cut and
    ''' copy are enabled, while paste stays hidden.
    ''' </summary>
    Private Sub OutputTreeViewMouseUp(sender As Object, e As MouseEventArgs) Handles outputTreeView.MouseUp
        If e.Button = MouseButtons.Right Then
            UpdateMenuState()
            ViewInFolderViewToolStripMenuItem.Visible = True
            ViewInTreeViewToolStripMenuItem.Visible = True
            propertiesToolStripMenuItem.Enabled = True
            propertiesToolStripMenuItem.Visible = True
            cutToolStripMenuItem.Visible = True
            copyToolStripMenuItem.Visible = True
            cutToolStripMenuItem.Enabled = True
            copyToolStripMenuItem.Enabled = True
            deleteToolStripMenuItem.Enabled = True
            renameToolStripMenuItem.Enabled = True
            rightclickContextMenuStrip.Show(outputTreeView, e.Location)
            _currentAction = ResourceStrings.ReadString(14812)
        End If
    End Sub

    ''' <summary>
    ''' Exits before checking the button, so left clicks also pass through the depth test, but only
    ''' a right click changes the menu.
    ''' </summary>
    Private Sub TreeResultListMouseUp(sender As Object, e As MouseEventArgs) Handles treeresultListView.MouseUp
        If outputTreeView.SelectedNode Is Nothing Then Exit Sub
        ' t takes its value from the deepest thlevel that is not "". A later check overwrites an
        ' earlier one, so the deepest set level wins. If all three are "", t stays 0.
        Dim t As Integer = 0
        If thlevel1 IsNot "" Then
            t = 2
        End If
        If thlevel2 IsNot "" Then
            t = 3
        End If
        If thlevel3 IsNot "" Then
            t = 4
        End If
        Dim flag1 As Boolean = (t = 2)

        ' The menu goes on only when the selected node's name splits into t-1 parts. For example,
        ' thlevel1 and thlevel2 set with thlevel3 empty gives t = 3, so the name must split into
        ' exactly 2 parts on the payload character. Any other combination, including t = 0,
        ' reaches the Return.
        If Not (flag1 And outputTreeView.SelectedNode.Name.Split(ChrW(EmbeddedPayload.ReadInt32(9128))).Count() = 1) Then
            Dim flag As Boolean = t = 3

            If Not (flag And outputTreeView.SelectedNode.Name.Split(ChrW(EmbeddedPayload.ReadInt32(9148))).Count() = 2) Then
                Dim flag2 As Boolean = t = 4

                If Not (flag2 And outputTreeView.SelectedNode.Name.Split(ChrW(EmbeddedPayload.ReadInt32(9168))).Count() = 3) Then
                    Return
                End If
            End If
        End If
        ' The node-depth tests above run before this button check, so the menu opens only for a
        ' node at the depth t requires.
        If e.Button = MouseButtons.Right Then
            UpdateMenuState()
            ViewInFolderViewToolStripMenuItem.Visible = True
            ViewInTreeViewToolStripMenuItem.Visible = True
            propertiesToolStripMenuItem.Enabled = True
            propertiesToolStripMenuItem.Visible = True

            ' Paste is enabled only when the copy or the cut buffer holds text.
            If (_cutBuffer + _copyBuffer) IsNot "" Then
                pasteToolStripMenuItem.Enabled = True
            End If
            cutToolStripMenuItem.Enabled = True
            copyToolStripMenuItem.Enabled = True
            deleteToolStripMenuItem.Enabled = True
            pasteToolStripMenuItem.Visible = True
            cutToolStripMenuItem.Visible = True
            copyToolStripMenuItem.Visible = True
            deleteToolStripMenuItem.Visible = True
            renameToolStripMenuItem.Enabled = True
            ' Later menu commands read _activeListView to find the list they act on.
            _activeListView = treeresultListView
            ' Cut and copy need at least one selected item, and properties is allowed for at most
            ' one.
            If (treeresultListView.SelectedItems.Count < 1) Then
                cutToolStripMenuItem.Enabled = False
            End If
            If (treeresultListView.SelectedItems.Count < 1) Then
                copyToolStripMenuItem.Enabled = False
            End If
            If (treeresultListView.SelectedItems.Count > 1) Then
                propertiesToolStripMenuItem.Enabled = False
            End If
            If (_cutBuffer + _copyBuffer) IsNot "" Then
                pasteToolStripMenuItem.Enabled = True
            End If
            rightclickContextMenuStrip.Show(treeresultListView, e.Location)
            _currentAction = ResourceStrings.ReadString(14841)
        End If

    End Sub

    Private Sub OutputListViewMouseUp(sender As Object, e As MouseEventArgs) Handles outputListView.MouseUp
        If e.Button = MouseButtons.Right Then
            UpdateMenuState()

            ' Items whose name matches this resource string get the full menu. In that case paste
            ' depends on the copy and cut buffers, and properties needs a single selection.
            If outputListView.SelectedItems.Count > 0 Then
                ' Only the first selected item's name decides the branch, so a mixed selection
                ' follows whatever that first item is.
                If outputListView.SelectedItems(0).Name = ResourceStrings.ReadString(10055) Then
                    propertiesToolStripMenuItem.Visible = True
                    propertiesToolStripMenuItem.Enabled = True
                    pasteToolStripMenuItem.Visible = True
                    cutToolStripMenuItem.Visible = True
                    cutToolStripMenuItem.Enabled = True
                    copyToolStripMenuItem.Visible = True
                    copyToolStripMenuItem.Enabled = True
                    deleteToolStripMenuItem.Visible = True
                    deleteToolStripMenuItem.Enabled = True
                    renameToolStripMenuItem.Visible = True
                    renameToolStripMenuItem.Enabled = True
                    If (_cutBuffer + _copyBuffer) IsNot "" Then
                        pasteToolStripMenuItem.Enabled = True
                    End If
                    If (outputListView.SelectedItems.Count > 1) Then
                        propertiesToolStripMenuItem.Enabled = False
                    End If
                Else
                    ' For other items, paste is enabled whatever the buffers hold. Paste, cut and
                    ' copy are not made visible in this branch, so they stay hidden after
                    ' UpdateMenuState.
                    propertiesToolStripMenuItem.Enabled = True
                    propertiesToolStripMenuItem.Visible = True
                    pasteToolStripMenuItem.Enabled = True
                    cutToolStripMenuItem.Enabled = True
                    copyToolStripMenuItem.Enabled = True
                    renameToolStripMenuItem.Enabled = True
                    deleteToolStripMenuItem.Enabled = True
                End If
            End If
            ' A right-click on blank space, with nothing selected, still offers properties and a
            ' buffer-dependent paste when _currentLevel equals the same resource string. Cut and
            ' copy are enabled but remain hidden.
            If outputListView.SelectedItems.Count = 0 AndAlso _currentLevel = ResourceStrings.ReadString(10055) Then
                propertiesToolStripMenuItem.Enabled = True
                propertiesToolStripMenuItem.Visible = True
                pasteToolStripMenuItem.Visible = True
                If (_cutBuffer + _copyBuffer) IsNot "" Then
                    pasteToolStripMenuItem.Enabled = True
                End If
                cutToolStripMenuItem.Enabled = True
                copyToolStripMenuItem.Enabled = True
                renameToolStripMenuItem.Enabled = True
                deleteToolStripMenuItem.Enabled = True
            End If
            ' Set on every right-click in this list, even when no entry ended up enabled.
            _activeListView = outputListView
            rightclickContextMenuStrip.Show(outputListView, e.Location)
            _currentAction = ResourceStrings.ReadString(14878)
        End If
    End Sub
End Class
End Namespace
