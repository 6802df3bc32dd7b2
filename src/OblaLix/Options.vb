' Loads the stored display and file-type settings into checkboxes, and on OK writes them back and
' applies the visible ones straight to MainForm's controls: the prompt panels, the directory-files
' tab control and its pages, the table view tab, and the media details group box. Showing or
' hiding a control also moves or resizes its neighbours by that control's height, so each layout
' step is guarded by a visibility or old-setting check to keep the shift from being applied twice.
' Closing the form by any route re-enables MainForm.
Namespace OblaLix
Public Class Options
    ''' <summary>
    ''' Each checkbox starts from the current stored value; nothing is written back until
    ''' SaveChanges runs.
    ''' </summary>
    Private Sub Options_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = My.Settings.ApplicationName & " preferences"
        jpgCheckBox.Checked = My.Settings.thjpg
        gifCheckBox.Checked = My.Settings.thgif
        pngCheckBox.Checked = My.Settings.thpng
        bmpCheckBox.Checked = My.Settings.thbmp
        psdCheckBox.Checked = My.Settings.thpsd
        rawCheckBox.Checked = My.Settings.thraw
        tifCheckBox.Checked = My.Settings.thtif
        mp4CheckBox.Checked = My.Settings.thmp4
        movCheckBox.Checked = My.Settings.thmov
        aviCheckBox.Checked = My.Settings.thavi
        wmaCheckBox.Checked = My.Settings.thwma
        mp3CheckBox.Checked = My.Settings.thmp3
        wavCheckBox.Checked = My.Settings.thwav
        m4aCheckBox.Checked = My.Settings.thm4a
        showpromptsCheckBox.Checked = My.Settings.thprompts
        showavailablefilesCheckBox.Checked = My.Settings.availablefiles
        showselectedfilesCheckBox.Checked = My.Settings.selectedfiles
        showselecteddirectoriesCheckBox.Checked = My.Settings.selecteddirectories
        showtableviewCheckBox.Checked = My.Settings.tableview
        showduplicatetableCheckBox.Checked = My.Settings.duplicatesview
        showmediadetailsCheckBox.Checked = My.Settings.mediadetails
    End Sub

    Public Sub SaveChanges()
        My.Settings.thjpg = jpgCheckBox.Checked
        My.Settings.thgif = gifCheckBox.Checked
        My.Settings.thpng = pngCheckBox.Checked
        My.Settings.thbmp = bmpCheckBox.Checked
        My.Settings.thpsd = psdCheckBox.Checked
        My.Settings.thraw = rawCheckBox.Checked
        My.Settings.thtif = tifCheckBox.Checked
        My.Settings.thmp4 = mp4CheckBox.Checked
        My.Settings.thmov = movCheckBox.Checked
        My.Settings.thavi = aviCheckBox.Checked
        My.Settings.thwma = wmaCheckBox.Checked
        My.Settings.thmp3 = mp3CheckBox.Checked
        My.Settings.thwav = wavCheckBox.Checked
        My.Settings.thm4a = m4aCheckBox.Checked
        My.Settings.thprompts = showpromptsCheckBox.Checked
        ' At most one panel is shown here, because the three conditions exclude each other: panel
        ' 1 needs the directories group hidden, while panels 2 and 3 need it visible and differ
        ' only by whether the main group is visible. Panels that are already showing are not
        ' hidden.
        If showpromptsCheckBox.Checked Then
            If MainForm.mydirectoriesGroupBox.Visible = False Then
                MainForm.prompt1panel.Visible = True
            End If
            If MainForm.mainGroupBox.Visible = True _
                And MainForm.mydirectoriesGroupBox.Visible _
                And MainForm.analysefilesButton.Visible Then
                MainForm.prompt2panel.Visible = True
            End If
            If MainForm.mainGroupBox.Visible = False _
                And MainForm.mydirectoriesGroupBox.Visible _
                And MainForm.analysefilesButton.Visible = True Then
                MainForm.prompt3panel.Visible = True
            End If
        End If
        ' Unchecking hides all three panels whatever the current layout is.
        If showpromptsCheckBox.Checked = False Then
            MainForm.prompt1panel.Visible = False
            MainForm.prompt2panel.Visible = False
            MainForm.prompt3panel.Visible = False
        End If
        My.Settings.selectedfiles = showselectedfilesCheckBox.Checked
        My.Settings.availablefiles = showavailablefilesCheckBox.Checked
        My.Settings.selecteddirectories = showselecteddirectoriesCheckBox.Checked
        ' This has to run after the three assignments above, because setdirectoryfiles reads
        ' My.Settings rather than the checkboxes.
        setdirectoryfiles()
        My.Settings.tableview = showtableviewCheckBox.Checked
        ' The Contains check keeps the page from being added twice when the option was already on.
        If showtableviewCheckBox.Checked And MainForm.outputTabControl.TabPages.Contains(MainForm.tableviewTabPage) = False Then
            MainForm.outputTabControl.TabPages.Add(MainForm.tableviewTabPage)
        End If
        ' The page is removed only while outputTabControl is visible, so with the control hidden
        ' the page stays in place.
        If showtableviewCheckBox.Checked = False And MainForm.outputTabControl.TabPages.Contains(MainForm.tableviewTabPage) And MainForm.outputTabControl.Visible Then
            MainForm.outputTabControl.TabPages.Remove(MainForm.tableviewTabPage)
        End If
        ' The old setting is compared here because My.Settings.mediadetails is not updated until
        ' the end of this method. The height shift therefore happens only on a real change: with a
        ' 120-pixel group box, a 400-pixel output control shrinks to 280 when the box is shown and
        ' grows back to 400 when it is hidden.
        If showmediadetailsCheckBox.Checked And MainForm.mediadetailsGroupBox.Visible = False And My.Settings.mediadetails = False Then
            MainForm.mediadetailsGroupBox.Visible = True
            MainForm.outputTabControl.Height -= MainForm.mediadetailsGroupBox.Height
        End If
        If showmediadetailsCheckBox.Checked = False And MainForm.mediadetailsGroupBox.Visible And My.Settings.mediadetails Then
            MainForm.mediadetailsGroupBox.Visible = False
            MainForm.outputTabControl.Height += MainForm.mediadetailsGroupBox.Height
        End If
        ' This must stay after both checks above, or they would compare against the new value and
        ' skip the resize.
        My.Settings.mediadetails = showmediadetailsCheckBox.Checked
    End Sub

    ''' <summary>
    ''' The tab control is shown when any of the three flags is set and hidden when none is. Showing
    ''' it raises the analyse button and prompt panel 2 and shortens the tree view by the tab
    ''' control's height; hiding it reverses this. For a 150-pixel tab control, a button at Top 500
    ''' moves to 350. Each page is then added or removed on its own, guarded by Contains. Added
    ''' pages are appended, so tab order follows the order in which the options were switched on.
    ''' </summary>
    Sub setdirectoryfiles()
        If My.Settings.availablefiles = True Or My.Settings.selectedfiles = True Or My.Settings.selecteddirectories = True Then
            If MainForm.directoryfilesTabControl.Visible = False Then
                MainForm.directoryfilesTabControl.Visible = True
                MainForm.analysefilesButton.Top -= MainForm.directoryfilesTabControl.Height
                MainForm.mydirectoriesTreeView.Height -= MainForm.directoryfilesTabControl.Height
                MainForm.prompt2panel.Top -= MainForm.directoryfilesTabControl.Height
            End If
        End If
        If My.Settings.availablefiles = False And My.Settings.selectedfiles = False And My.Settings.selecteddirectories = False And MainForm.directoryfilesTabControl.Visible Then
            MainForm.directoryfilesTabControl.Visible = False
            MainForm.analysefilesButton.Top += MainForm.directoryfilesTabControl.Height
            MainForm.mydirectoriesTreeView.Height += MainForm.directoryfilesTabControl.Height
            MainForm.prompt2panel.Top += MainForm.directoryfilesTabControl.Height
        End If
        If My.Settings.availablefiles = True Then
            If MainForm.directoryfilesTabControl.TabPages.Contains(MainForm.AvailablefilesTabPage) = False Then
                MainForm.directoryfilesTabControl.TabPages.Add(MainForm.AvailablefilesTabPage)
            End If
        End If
        If My.Settings.availablefiles = False Then
            If MainForm.directoryfilesTabControl.TabPages.Contains(MainForm.AvailablefilesTabPage) = True Then
                MainForm.directoryfilesTabControl.TabPages.Remove(MainForm.AvailablefilesTabPage)
            End If
        End If
        If My.Settings.selectedfiles = True Then
            If MainForm.directoryfilesTabControl.TabPages.Contains(MainForm.selectedfilesTabPage) = False Then
                MainForm.directoryfilesTabControl.TabPages.Add(MainForm.selectedfilesTabPage)
            End If
        End If
        If My.Settings.selectedfiles = False Then
            If MainForm.directoryfilesTabControl.TabPages.Contains(MainForm.selectedfilesTabPage) = True Then
                MainForm.directoryfilesTabControl.TabPages.Remove(MainForm.selectedfilesTabPage)
            End If
        End If
        If My.Settings.selecteddirectories = True Then
            If MainForm.directoryfilesTabControl.TabPages.Contains(MainForm.selecteddirectoriesTabPage) = False Then
                MainForm.directoryfilesTabControl.TabPages.Add(MainForm.selecteddirectoriesTabPage)
            End If
        End If
        If My.Settings.selecteddirectories = False Then
            If MainForm.directoryfilesTabControl.TabPages.Contains(MainForm.selecteddirectoriesTabPage) = True Then
                MainForm.directoryfilesTabControl.TabPages.Remove(MainForm.selecteddirectoriesTabPage)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Settings are applied before closing, so MainForm already shows the new layout when it is
    ''' enabled again.
    ''' </summary>
    Private Sub okButton_Click(sender As Object, e As EventArgs) Handles okButton.Click
        SaveChanges()
        MainForm.Enabled = True
        Me.Close()
    End Sub

    ''' <summary>
    ''' The checkbox edits are dropped, because the stored settings and MainForm are left as they
    ''' were.
    ''' </summary>
    Private Sub cancelButton_Click(sender As Object, e As EventArgs) Handles cancelButton.Click
        MainForm.Enabled = True
        Me.Close()
    End Sub

    ''' <summary>
    ''' This runs on every close, including the title-bar close button, so MainForm is re-enabled
    ''' even when neither button was used.
    ''' </summary>
    Private Sub OptionsFormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        MainForm.Enabled = True
    End Sub
End Class
End Namespace
