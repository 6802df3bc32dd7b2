' Keeps the main form's Edit, File and Help menus in step with what the user has focused and
' selected, and opens the Options, About and feedback windows. Each menu is recomputed when the
' pointer hovers over its top-level item, so its state reflects focus and selection at that
' moment. Flags and thresholds come from EmbeddedPayload by offset and are compared with zero to
' give Booleans. Saving copies the result table and a one-row table of the three level strings
' into NewSave, writes them as XML, then clears NewSave.
Option Explicit On

Imports AssemblyMetadata

Namespace OblaLix
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Blocks run top to bottom and several assign the same property, so the last assignment
    ''' reached decides each item's final state.
    ''' </summary>
    Private Sub UpdateEditMenuState(sender As Object, e As EventArgs) Handles EditToolStripMenuItem.MouseHover
        ViewInFolderViewToolStripMenuItem1.Visible = EmbeddedPayload.ReadInt32(11884) <> 0
        ViewInTreeViewToolStripMenuItem1.Visible = EmbeddedPayload.ReadInt32(11888) <> 0
        PasteToolStripMenuItem1.Visible = EmbeddedPayload.ReadInt32(11892) <> 0
        CutToolStripMenuItem1.Visible = EmbeddedPayload.ReadInt32(11896) <> 0
        CopyToolStripMenuItem1.Visible = EmbeddedPayload.ReadInt32(11900) <> 0
        RenameToolStripMenuItem1.Visible = EmbeddedPayload.ReadInt32(11904) <> 0
        DeleteToolStripMenuItem1.Visible = EmbeddedPayload.ReadInt32(11908) <> 0
        ' These are baseline Enabled values; the focus-specific blocks below override them for
        ' whichever control has focus.
        ViewInFolderViewToolStripMenuItem1.Enabled = EmbeddedPayload.ReadInt32(11912) <> 0
        ViewInTreeViewToolStripMenuItem1.Enabled = EmbeddedPayload.ReadInt32(11916) <> 0
        ' Paste's baseline is set only when the emptiness tests of both buffers match the stored
        ' pair; otherwise Paste keeps the Enabled value left from the previous hover.
        If (If(_copyBuffer Is "", 1, 0) = EmbeddedPayload.ReadInt32(11920)) And (If(_cutBuffer Is "", 1, 0) = EmbeddedPayload.ReadInt32(11924)) Then
            PasteToolStripMenuItem1.Enabled = EmbeddedPayload.ReadInt32(11928) <> 0
        End If
        CutToolStripMenuItem1.Enabled = EmbeddedPayload.ReadInt32(11932) <> 0
        CopyToolStripMenuItem1.Enabled = EmbeddedPayload.ReadInt32(11936) <> 0
        RenameToolStripMenuItem1.Enabled = EmbeddedPayload.ReadInt32(11940) <> 0
        DeleteToolStripMenuItem1.Enabled = EmbeddedPayload.ReadInt32(11944) <> 0
        ' SelectedNode is checked here because its Name is read below.
        If treeresultListView.Focused And outputTreeView.SelectedNode IsNot Nothing Then
            ' level starts at a default and each nonblank level string replaces it. The last
            ' nonblank one wins, so with thlevel1 and thlevel3 set, the value read for thlevel3 is
            ' kept.
            Dim level As Integer = EmbeddedPayload.ReadInt32(11948)
            If thlevel1 IsNot "" Then
                level = EmbeddedPayload.ReadInt32(11952)
            End If
            If thlevel2 IsNot "" Then
                level = EmbeddedPayload.ReadInt32(11956)
            End If
            If thlevel3 IsNot "" Then
                level = EmbeddedPayload.ReadInt32(11960)
            End If
            Dim canPaste As Boolean = EmbeddedPayload.ReadInt32(11964) <> 0
            Dim isFirstLevel As Boolean = level = EmbeddedPayload.ReadInt32(11968)
            Dim firstNodeName As String = outputTreeView.SelectedNode.Name
            ' A separator array is built with one character at a stored index, and the selected
            ' node's name is split on it. The part count is compared with a stored count for that
            ' level. The three blocks repeat this with their own values, and only the block whose
            ' level matches can change canPaste.
            Dim firstSeparators As Char() = New Char(EmbeddedPayload.ReadInt32(11972) - 1) {}
            firstSeparators(EmbeddedPayload.ReadInt32(11976)) = ChrW(EmbeddedPayload.ReadInt32(11980))
            If isFirstLevel And firstNodeName.Split(firstSeparators).Count() = EmbeddedPayload.ReadInt32(11984) Then
                canPaste = EmbeddedPayload.ReadInt32(11988) <> 0
            End If
            Dim isSecondLevel As Boolean = level = EmbeddedPayload.ReadInt32(11992)
            Dim secondNodeName As String = outputTreeView.SelectedNode.Name
            Dim secondSeparators As Char() = New Char(EmbeddedPayload.ReadInt32(11996) - 1) {}
            secondSeparators(EmbeddedPayload.ReadInt32(12000)) = ChrW(EmbeddedPayload.ReadInt32(12004))
            If isSecondLevel And secondNodeName.Split(secondSeparators).Count() = EmbeddedPayload.ReadInt32(12008) Then
                canPaste = EmbeddedPayload.ReadInt32(12012) <> 0
            End If
            Dim isThirdLevel As Boolean = level = EmbeddedPayload.ReadInt32(12016)
            Dim thirdNodeName As String = outputTreeView.SelectedNode.Name
            Dim thirdSeparators As Char() = New Char(EmbeddedPayload.ReadInt32(12020) - 1) {}
            thirdSeparators(EmbeddedPayload.ReadInt32(12024)) = ChrW(EmbeddedPayload.ReadInt32(12028))
            If isThirdLevel And thirdNodeName.Split(thirdSeparators).Count() = EmbeddedPayload.ReadInt32(12032) Then
                canPaste = EmbeddedPayload.ReadInt32(12036) <> 0
            End If
            ' Concatenating the buffers lets one emptiness test cover both; Paste is enabled only
            ' when that test and canPaste both pass.
            If (If((_copyBuffer & _cutBuffer) Is "", 1, 0) = EmbeddedPayload.ReadInt32(12040)) And canPaste Then
                PasteToolStripMenuItem1.Enabled = EmbeddedPayload.ReadInt32(12044) <> 0
            End If
            ' When canPaste is false, all three items are set whatever the buffers hold.
            If Not canPaste Then
                PasteToolStripMenuItem1.Enabled = EmbeddedPayload.ReadInt32(12048) <> 0
                CutToolStripMenuItem1.Enabled = EmbeddedPayload.ReadInt32(12052) <> 0
                CopyToolStripMenuItem1.Enabled = EmbeddedPayload.ReadInt32(12056) <> 0
            End If
            ' Cut and Copy are set on both branches, so their final state in this block follows
            ' the selection count.
            If treeresultListView.SelectedItems.Count > EmbeddedPayload.ReadInt32(12060) Then
                CutToolStripMenuItem1.Enabled = EmbeddedPayload.ReadInt32(12064) <> 0
                CopyToolStripMenuItem1.Enabled = EmbeddedPayload.ReadInt32(12068) <> 0
            Else
                CutToolStripMenuItem1.Enabled = EmbeddedPayload.ReadInt32(12072) <> 0
                CopyToolStripMenuItem1.Enabled = EmbeddedPayload.ReadInt32(12076) <> 0
            End If
        End If
        ' Rename needs the tree focused and a node selected.
        If outputTreeView.Focused And outputTreeView.SelectedNode IsNot Nothing Then
            RenameToolStripMenuItem1.Enabled = EmbeddedPayload.ReadInt32(12080) <> 0
        End If
        If outputListView.Focused Then
            ' Paste is enabled only when the buffer test passes and _currentLevel equals the
            ' stored level string.
            If (If((_copyBuffer & _cutBuffer) Is "", 1, 0) = EmbeddedPayload.ReadInt32(12084)) And (_currentLevel = ResourceStrings.ReadString(10055)) Then
                PasteToolStripMenuItem1.Enabled = EmbeddedPayload.ReadInt32(12096) <> 0
            End If
            ' At any other level, Paste, Cut and Copy are set here. The selection count check
            ' below then resets Cut and Copy.
            If _currentLevel IsNot ResourceStrings.ReadString(10055) Then
                PasteToolStripMenuItem1.Enabled = EmbeddedPayload.ReadInt32(12100) <> 0
                CutToolStripMenuItem1.Enabled = EmbeddedPayload.ReadInt32(12104) <> 0
                CopyToolStripMenuItem1.Enabled = EmbeddedPayload.ReadInt32(12108) <> 0
            End If
            If outputListView.SelectedItems.Count > EmbeddedPayload.ReadInt32(12112) Then
                CutToolStripMenuItem1.Enabled = EmbeddedPayload.ReadInt32(12116) <> 0
                CopyToolStripMenuItem1.Enabled = EmbeddedPayload.ReadInt32(12120) <> 0
            Else
                CutToolStripMenuItem1.Enabled = EmbeddedPayload.ReadInt32(12124) <> 0
                CopyToolStripMenuItem1.Enabled = EmbeddedPayload.ReadInt32(12128) <> 0
            End If
        End If
        ' Grid selection count picks the items: one count comparison sets the view and rename
        ' items, and a separate threshold sets Delete.
        If mainDataGridView.Focused Then
            If mainDataGridView.SelectedRows.Count = EmbeddedPayload.ReadInt32(12132) Then
                ViewInFolderViewToolStripMenuItem1.Enabled = EmbeddedPayload.ReadInt32(12136) <> 0
                ViewInTreeViewToolStripMenuItem1.Enabled = EmbeddedPayload.ReadInt32(12140) <> 0
                RenameToolStripMenuItem1.Enabled = EmbeddedPayload.ReadInt32(12144) <> 0
            End If
            If mainDataGridView.SelectedRows.Count > EmbeddedPayload.ReadInt32(12148) Then
                DeleteToolStripMenuItem1.Enabled = EmbeddedPayload.ReadInt32(12152) <> 0
            End If
        End If
    End Sub

    Private Sub UpdateSaveMenuState(sender As Object, e As EventArgs) Handles FileToolStripMenuItem.MouseHover
        ' _resultTable must be assigned before the File menu is hovered; Rows is read without a
        ' null check.
        If _resultTable.Rows.Count > EmbeddedPayload.ReadInt32(12156) Then
            ' Save follows the row count of _resultTable against the stored threshold.
            SaveToolStripMenuItem.Enabled = EmbeddedPayload.ReadInt32(12160) <> 0
        Else
            SaveToolStripMenuItem.Enabled = EmbeddedPayload.ReadInt32(12164) <> 0
        End If
    End Sub

    Private Sub UpdatePromptMenuState(sender As Object, e As EventArgs) Handles HelpToolStripMenuItem.MouseHover
        ' The prompt item's state follows whether mainGroupBox is showing.
        If mainGroupBox.Visible Then
            ShowPromptToolStripMenuItem1.Enabled = EmbeddedPayload.ReadInt32(12168) <> 0
        Else
            ShowPromptToolStripMenuItem1.Enabled = EmbeddedPayload.ReadInt32(12172) <> 0
        End If
    End Sub

    Private Sub OpenPreferences(sender As Object, e As EventArgs) Handles PreferencesToolStripMenuItem.Click
        ' Show returns without waiting, so the main form is switched off while Options is already
        ' open, and stays so until something sets Enabled again.
        My.Forms.Options.Show()
        Me.Enabled = EmbeddedPayload.ReadInt32(12176) <> 0
    End Sub

    Private Sub OpenAbout(sender As Object, e As EventArgs) Handles AboutToolStripMenuItem.Click
        My.Forms.About.Show()
        ' Same pattern as Options: About opens modelessly and the main form's Enabled is set right
        ' after.
        Me.Enabled = EmbeddedPayload.ReadInt32(12180) <> 0
    End Sub

    Private Sub OpenFeedbackPage(sender As Object, e As EventArgs) Handles FeedbackToolStripMenuItem.Click
        ' myform is set on the default FormHost instance before Show, so the value is in place
        ' when the window appears.
        My.Forms.FormHost.myform = ResourceStrings.ReadString(892)
        My.Forms.FormHost.Show()
        Me.Enabled = EmbeddedPayload.ReadInt32(12184) <> 0
    End Sub

    ''' <summary>
    ''' Nothing happens for an empty result table, so no dialog opens.
    ''' </summary>
    Private Sub ExportResultsToXml(sender As Object, e As EventArgs) Handles SaveToolStripMenuItem.Click
        If _resultTable.Rows.Count <> 0 Then
            Dim saveDialog As New SaveFileDialog()
            saveDialog.Filter = ResourceStrings.ReadString(16003)
            saveDialog.FilterIndex = EmbeddedPayload.ReadInt32(12188)
            ' The dialog result is compared with a stored value; any other result skips the
            ' export.
            If saveDialog.ShowDialog() = EmbeddedPayload.ReadInt32(12192) Then
                ' The copy is trimmed so removing a column leaves _resultTable, and anything bound
                ' to it, untouched.
                Dim resultCopy As Data.DataTable = _resultTable.Copy()
                resultCopy.Columns.Remove(ResourceStrings.ReadString(10094))
                ' A separate single-row table carries the three level strings so they are saved
                ' alongside the results.
                Dim levelTable As New Data.DataTable(ResourceStrings.ReadString(16030))
                Dim levelColumn1 As Data.DataColumn = levelTable.Columns.Add(ResourceStrings.ReadString(16051), GetType(String))
                Dim levelColumn2 As Data.DataColumn = levelTable.Columns.Add(ResourceStrings.ReadString(16064), GetType(String))
                Dim levelColumn3 As Data.DataColumn = levelTable.Columns.Add(ResourceStrings.ReadString(16077), GetType(String))
                Dim levelRows As Data.DataRowCollection = levelTable.Rows
                ' Array length and slot indexes come from the payload; each slot gets one level
                ' string in column order.
                Dim levelValues As Object() = New Object(EmbeddedPayload.ReadInt32(12196) - 1) {}
                levelValues(EmbeddedPayload.ReadInt32(12200)) = thlevel1
                levelValues(EmbeddedPayload.ReadInt32(12204)) = thlevel2
                levelValues(EmbeddedPayload.ReadInt32(12208)) = thlevel3
                levelRows.Add(levelValues)
                ' AcceptChanges marks the new row as unchanged before it is written.
                levelTable.AcceptChanges()
                NewSave.Tables.Add(resultCopy)
                NewSave.Tables.Add(levelTable)
                Try
                    ' The XmlWriteMode is cast from a stored integer, so it controls whether
                    ' schema or diff data goes into the file.
                    NewSave.WriteXml(saveDialog.FileName, CType(EmbeddedPayload.ReadInt32(12212), Data.XmlWriteMode))
                Finally
                    ' Both tables are removed again, even when writing fails, so the next export
                    ' can add tables with the same names.
                    NewSave.Tables.Clear()
                End Try
            End If
            ' The dialog is disposed whether or not the user confirmed.
            saveDialog.Dispose()
        End If
    End Sub

End Class
End Namespace
