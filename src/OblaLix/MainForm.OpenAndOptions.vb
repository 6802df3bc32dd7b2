' Menu, button and closing handlers for the main form. ImportSaveFile reads a saved XML session
' into NewSave, restores the level combo boxes, clears the grids and collections, then rebuilds
' _resultTable with thumbnails and sizes for files still on disk before handing it to
' ApplyCompileResult. Other handlers open FormHost or Options, show or hide the prompt panels, and
' recolor the resort button when a level choice changes. LoadHelpPage probes the network before
' navigating the help browser. CopyArguments is a plain holder of a tree node, paths, level
' choices and one flag per file type, and nothing in this file fills or reads it.
Imports OblaLix
Imports System.Linq
Imports OblaLix.MainForm
Imports Microsoft.WindowsAPICodePack.Shell

Namespace OblaLix
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    Public Class CopyArguments
        Public thtreenodearg As TreeNode
        Public outlistloadpath As String
        Public thLImagelist As ImageList
        Public thcopylocation As String
        Public thcurrentLevel1 As String
        Public thcurrentlevel2 As String
        Public thcurrentlevel3 As String
        Public thtopdirectory As String
        Public selecteddirectory As String
        Public selectednodechecked As Boolean
        Public checkednode As TreeNode
        Public JpgSwitch As Boolean
        Public gifswitch As Boolean
        Public pngswitch As Boolean
        Public bmpswitch As Boolean
        Public psdswitch As Boolean
        Public rawswitch As Boolean
        Public tifswitch As Boolean
        Public mp4switch As Boolean
        Public movswitch As Boolean
        Public aviswitch As Boolean
        Public wmaswitch As Boolean
        Public mp3switch As Boolean
        Public wavswitch As Boolean
        Public m4aswitch As Boolean

    End Class
    Private Sub ImportSaveFile(sender As Object, e As EventArgs) Handles OpenToolStripMenuItem.Click
        Dim OpenFileDialog1 As New OpenFileDialog
        OpenFileDialog1.Filter = ChrW(49) + ChrW(46) + ChrW(120) + Char.ConvertFromUtf32(109) + Char.ConvertFromUtf32(108) + ChrW(124) + ChrW(120) + Char.ConvertFromUtf32(109) + ChrW(108) + ChrW(124) _
           + ChrW(65) + ChrW(108) + ChrW(108) + ChrW(32) + Char.ConvertFromUtf32(70) + ChrW(105) + Char.ConvertFromUtf32(108) + ChrW(101) + Char.ConvertFromUtf32(115) + ChrW(124) + ChrW(42) + ChrW(46) + ChrW(42)
        ' FilterIndex is 1-based, so 2 selects the second description and pattern pair of the
        ' filter string.
        OpenFileDialog1.FilterIndex = 2
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            ' Choosing Cancel returns before anything is read, so the current grids and totals
            ' stay as they are.
            Dim OFResult As DialogResult = MessageBox.Show("CAUTION" + vbCrLf + vbCrLf + ChrW(68) + ChrW(111) + ChrW(32) + Char.ConvertFromUtf32(121) + Char.ConvertFromUtf32(111) + Char.ConvertFromUtf32(117) + ChrW(32) + Char.ConvertFromUtf32(119) + ChrW(105) + Char.ConvertFromUtf32(115) + Char.ConvertFromUtf32(104) + ChrW(32) + Char.ConvertFromUtf32(116) + ChrW(111) + ChrW(32) + Char.ConvertFromUtf32(99) + _
                                                           Char.ConvertFromUtf32(111) + Char.ConvertFromUtf32(110) + Char.ConvertFromUtf32(116) + Char.ConvertFromUtf32(105) + Char.ConvertFromUtf32(110) + Char.ConvertFromUtf32(117) + Char.ConvertFromUtf32(101) + ChrW(32) + Char.ConvertFromUtf32(119) + ChrW(105) + Char.ConvertFromUtf32(116) + _
                                                           Char.ConvertFromUtf32(104) + ChrW(32) + Char.ConvertFromUtf32(79) + ChrW(112) + Char.ConvertFromUtf32(101) + Char.ConvertFromUtf32(110) + ChrW(63), "CAUTION", MessageBoxButtons.OKCancel)
            If OFResult = DialogResult.Cancel Then

                Return
            Else
                ' ReadSchema applies the file's inline schema, so the tables come back with their
                ' columns and types. NewSave is emptied at the end of this branch, so each load
                ' starts from an empty set of tables.
                NewSave.ReadXml(OpenFileDialog1.FileName, XmlReadMode.ReadSchema)

                Dim currentTable = New DataTable


                If NewSave.Tables.Contains("currentTable") Then

                    currentTable = NewSave.Tables("currentTable")

                    ' Only the first row of currentTable holds the saved level choices. A DBNull
                    ' cell leaves that combo box as it was.
                    If currentTable(0)("currentLevel1") IsNot DBNull.Value Then
                        Me.level1ComboBox.Text = currentTable(0)("currentLevel1").ToString
                    End If

                    If currentTable(0)("currentlevel2") IsNot DBNull.Value Then
                        level2ComboBox.Text = currentTable(0)("currentlevel2").ToString
                    End If

                    If currentTable(0)("currentlevel2") IsNot DBNull.Value Then
                        level2ComboBox.Text = currentTable(0)("currentlevel2").ToString
                    End If

                End If


                ' The previous session is cleared before the new table is loaded, so its rows,
                ' checked items and paths do not mix with the new ones.
                ResetFilterState()
                _resultTable.Clear()
                mainDataGridView.DataSource = Nothing
                duplicatesDataGridView.DataSource = Nothing
                ' The grids are unbound first because Rows.Clear throws on a grid that still has a
                ' DataSource.
                mainDataGridView.Rows.Clear()
                duplicatesDataGridView.Rows.Clear()
                _checkedItems.Clear()
                _availableFilePaths.Clear()

                If NewSave.Tables.Contains("OutputTable") Then
                    ' _resultTable now refers to the loaded table itself, which replaces the one
                    ' cleared above.
                    _resultTable = NewSave.Tables("OutputTable")
                    If Not _resultTable.Columns.Contains("ImageColumn") Then
                        ' SetOrdinal(11) puts the column twelfth, so the saved table needs at
                        ' least eleven other columns or it throws ArgumentOutOfRangeException.
                        Dim imagecolumn As DataColumn = _resultTable.Columns.Add("ImageColumn", GetType(System.Drawing.Image))
                        imagecolumn.SetOrdinal(11)
                    End If
                    For Each row In _resultTable.Rows
                        ' A listed file that was moved or deleted since the save is left out of
                        ' the files to copy, so FileLen and the thumbnail never read it.
                        If Not IO.File.Exists(CStr(row("FilePath"))) Then Continue For
                        _availableFilePaths.Add(CStr(row("FilePath")))
                        ' FileLen returns bytes, so two files of 1,000 and 2,500 bytes add 3,500
                        ' to _runningTotal.
                        _runningTotal += FileLen(CType(row("FilePath"), String))
                        ' Populate the ImageColumn With thumbnail images
                        Using f As ShellFile = ShellFile.FromFilePath(row("FilePath"))
                            ' The Using block disposes the ShellFile once its small thumbnail
                            ' bitmap has been stored in the row.
                            row("ImageColumn") = f.Thumbnail.SmallBitmap
                        End Using

                    Next
                    ' The rebuilt table and the filter text are passed on together, and the prompt
                    ' panel is shown only when an OutputTable was loaded.
                    ApplyCompileResult(_resultTable, "duplicates = @Stay")
                    prompt1panel.Visible = True
                End If
                ' Removing the tables from NewSave does not free them; _resultTable still refers
                ' to the loaded OutputTable.
                NewSave.Tables.Clear()


            End If


        End If

    End Sub

    Private Sub OpenSecondaryForm(sender As Object, e As EventArgs) Handles ActivateToolStripMenuItem.Click

        ' myform is set before Show so FormHost knows which view to open. The buy button below
        ' does the same.
        FormHost.myform = "updates"
        FormHost.Show()
    End Sub

    ''' <summary>
    ''' Opens both prompt panels. Clicking the tree view prompt keeps them open, and clicking the
    ''' sort prompt hides both.
    ''' </summary>
    Private Sub SetPromptPanelsVisible(sender As Object, e As EventArgs) Handles ShowPromptToolStripMenuItem1.Click
        treeviewpromptpanel.Visible = True
        sortpromptpanel.Visible = True
    End Sub

    Private Sub UpdateResortButtonColor(sender As Object, e As EventArgs) Handles level1ComboBox.SelectedIndexChanged
        ' Each level combo box gives the resort button its own color. Each one also dims the copy
        ' button to ControlLight, but only while resorting is enabled.
        If resortButton.Enabled = True Then
            resortButton.BackColor = Color.FromArgb(255, 139, 60)
            copyfilesButton.BackColor = SystemColors.ControlLight
        End If
    End Sub

    Private Sub UpdateLevelSelectionState(sender As Object, e As EventArgs) Handles level2ComboBox.SelectedIndexChanged
        If resortButton.Enabled = True Then

            resortButton.BackColor = Color.FromArgb(208, 231, 40)

            copyfilesButton.BackColor = SystemColors.ControlLight
        End If
        ' An empty second level clears and disables the third level, and any other value enables
        ' it, so the third level can never be set without a second.
        If level2ComboBox.Text = "" Then
            level3ComboBox.Text = ""
            level3ComboBox.Enabled = False
        End If
        If level2ComboBox.Text <> "" Then
            level3ComboBox.Enabled = True
        End If
    End Sub

    Private Sub SetResortButtonHighlight(sender As Object, e As EventArgs) Handles level3ComboBox.SelectedIndexChanged
        If resortButton.Enabled = True Then

            resortButton.BackColor = Color.FromArgb(0, 200, 83)

            copyfilesButton.BackColor = SystemColors.ControlLight
        End If
    End Sub
    ''' <summary>
    ''' The main form stays disabled until something re-enables it after Options.
    ''' </summary>
    Private Sub ShowFormAndDisableMain(sender As Object, e As EventArgs) Handles advancedoptionsbutton.Click
        ' Show returns at once, so disabling this form blocks its input while Options stays
        ' usable.
        Options.Show()
        Me.Enabled = False

    End Sub

    Private Sub OpenMyForm(sender As Object, e As EventArgs) Handles buyoblalixButton.Click
        FormHost.myform = "updates"
        FormHost.Show()
    End Sub

    Private Sub LoadHelpPage()
        Dim helloBool As Boolean = False
        ' The probe opens a stream to a web address. Any exception, or any failure to connect,
        ' leaves helloBool False.
        Try
            Using client = New Net.WebClient()
                Using stream = client.OpenRead("http://www.google.com")
                    helloBool = True
                End Using
            End Using
        Catch
            helloBool = False
        End Try
        If helloBool = True Then
            ' The help address is built from two settings and DecodeKey.
            helloWebBrowser.Navigate("https://calvolin.github.io/doc/" + My.Settings.Myunlock + "/" + My.Settings.ApplicationVersion + "/" + DecodeKey)

        Else
            ' With no connection the browser is only made visible, and nothing is navigated.
            helloWebBrowser.Visible = True
        End If
    End Sub
    Public Sub invalid()
        ' The unlock setting is cleared before _genFunctions.initiate runs.
        My.Settings.Myunlock = ""
        _genFunctions.initiate()
    End Sub

    Private Sub DisposeControls(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        ' The result table, grids, tree views and list view are disposed one by one before the
        ' form's own Dispose.
        _resultTable.Dispose()
        mainDataGridView.Dispose()
        outputTreeView.Dispose()
        mydirectoriesTreeView.Dispose()
        outputListView.Dispose()
        duplicatesDataGridView.Dispose()
        MyBase.Dispose()
    End Sub

    Private Sub ResetPromptPanels(sender As Object, e As EventArgs) Handles treeviewpromptpanel.Click
        treeviewpromptpanel.Visible = True
        sortpromptpanel.Visible = True
    End Sub

    Private Sub ClearPromptPanels(sender As Object, e As EventArgs) Handles sortpromptpanel.Click
        treeviewpromptpanel.Visible = False
        sortpromptpanel.Visible = False
    End Sub


End Class
End Namespace
