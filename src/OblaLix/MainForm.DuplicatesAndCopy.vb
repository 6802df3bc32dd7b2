' Flags duplicate result rows on a background worker, reports totals on the form and starts the
' file copy once checks pass. checkforDuplicates resets the report labels and starts the duplicate
' worker, whose DoWork handler edits only _resultTable. UpdateReport then reads the "bytes" marker
' that this handler appends to the level-1 column. CopyFilesClick refuses to run while that worker
' is busy, warns about the drive, then passes a CopyArguments object to the copy worker and
' disables the form. CopyProgressChanged shows the copy worker's progress in ProgressForm.
Namespace OblaLix
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on the duplicate-check worker thread and touches only _resultTable, never controls. A
    ''' duplicate is marked by setting statuscolumn and appending "bytes" to the row's level-1
    ''' value, which UpdateReport later counts.
    ''' </summary>
    Private Sub MarkDuplicateRows(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles checkduplicatesBackgroundWorker.DoWork
        ' The first pass strips every marker left by an earlier run, so each check starts from
        ' unflagged rows and a marker is never doubled.
        For ri = _resultTable.Rows.Count - 1 To 0 Step -1
            'clear any columns status irrespective of what it is
            _resultTable.Rows(ri)("statuscolumn") = ""
            _resultTable.Rows(ri).Item("sizecolumn") = _resultTable.Rows(ri).Item("sizecolumn").ToString().Replace("bytes", "")
            _resultTable.Rows(ri).Item("sourcecolumn") = _resultTable.Rows(ri).Item("sourcecolumn").ToString().Replace("bytes", "")
            _resultTable.Rows(ri).Item(thlevel1) = _resultTable.Rows(ri).Item(thlevel1).ToString().Replace("bytes", "")
        Next
        ' Commits the cleared values so that all rows are in the Unchanged state before the
        ' duplicate passes begin.
        _resultTable.AcceptChanges()
        ' if level 3 is filled
        If thlevel3 IsNot "" Then
            For ri = _resultTable.Rows.Count - 1 To 0 Step -1
                ' Counts rows that share level 1, 2 and 3, name and checksum; single quotes are
                ' doubled so that they are valid inside the filter literal. Because the loop runs
                ' backwards and a flagged row's level 1 gains "bytes", three identical rows at 0,
                ' 1 and 2 give counts of 3, 2 and 1. Rows 2 and 1 are flagged and row 0 stays as
                ' the unflagged original.
                If _resultTable.Select(thlevel1 & " = '" & Replace(_resultTable.Rows(ri).Item(thlevel1) & "", "'", "''") & "' AND " & thlevel2 & " = '" & Replace(_resultTable.Rows(ri).Item(thlevel2) & "", "'", "''") & "' AND " & thlevel3 & " = '" & Replace(_resultTable.Rows(ri).Item(thlevel3) & "", "'", "''") & "' AND namecolumn = '" & Replace(_resultTable.Rows(ri).Item("namecolumn") & "", "'", "''") & "' AND checksumcolumn = '" & Replace(_resultTable.Rows(ri).Item("checksumcolumn") & "", "'", "''") & "'", "", DataViewRowState.CurrentRows).Count > 1 Then
                    ' flag as duplicate
                    _resultTable.Rows(ri)("statuscolumn") = "duplicate"

                    If _resultTable.Rows(ri).Item(thlevel1).ToString.Contains("bytes") = True Then
                        ' An existing marker is kept as it is, so "bytes" is appended at most once
                        ' per row.
                        _resultTable.Rows(ri).Item(thlevel1) = _resultTable.Rows(ri).Item(thlevel1)
                    Else
                        _resultTable.Rows(ri).Item(thlevel1) = _resultTable.Rows(ri).Item(thlevel1) & "bytes"
                    End If
                End If
            Next
        End If
        ' if level3 empty but level2 filled
        If thlevel2 Is "" = False And thlevel3 = "" = True = True Then
            ' Same backward pass as above, but it matches on level 1 and 2 only, because no third
            ' level is set.
            For ri = _resultTable.Rows.Count - 1 To 0 Step -1
                If _resultTable.Select(thlevel1 & " = '" & Replace(_resultTable.Rows(ri).Item(thlevel1) & "", "'", "''") & "' AND " & thlevel2 & " = '" & Replace(_resultTable.Rows(ri).Item(thlevel2) & "", "'", "''") & "' AND namecolumn = '" & Replace(_resultTable.Rows(ri).Item("namecolumn") & "", "'", "''") & "' AND checksumcolumn = '" & Replace(_resultTable.Rows(ri).Item("checksumcolumn") & "", "'", "''") & "'", "", DataViewRowState.CurrentRows).Count > 1 Then
                    ' flag as duplicate
                    _resultTable.Rows(ri)("statuscolumn") = "duplicate"

                    If _resultTable.Rows(ri).Item(thlevel1).ToString.Contains("bytes") = True Then
                        _resultTable.Rows(ri).Item(thlevel1) = _resultTable.Rows(ri).Item(thlevel1)
                    Else
                        _resultTable.Rows(ri).Item(thlevel1) = _resultTable.Rows(ri).Item(thlevel1) & "bytes"
                    End If
                End If

            Next
        End If
        ' if level 2 is empty
        If thlevel2 = "" Then
            For ri = _resultTable.Rows.Count - 1 To 0 Step -1
                ' Only level 1, name and checksum are matched when no second level is set.
                If _resultTable.Select(thlevel1 & " = '" & Replace(_resultTable.Rows(ri).Item(thlevel1) & "", "'", "''") & "' AND namecolumn = '" & Replace(_resultTable.Rows(ri).Item("namecolumn") & "", "'", "''") & "' AND checksumcolumn = '" & Replace(_resultTable.Rows(ri).Item("checksumcolumn") & "", "'", "''") & "'", "", DataViewRowState.CurrentRows).Count > 1 Then
                    ' flag as duplicate
                    _resultTable.Rows(ri)("statuscolumn") = "duplicate"

                    If _resultTable.Rows(ri).Item(thlevel1).ToString.Contains("bytes") = True Then
                        _resultTable.Rows(ri).Item(thlevel1) = _resultTable.Rows(ri).Item(thlevel1)
                    Else
                        _resultTable.Rows(ri).Item(thlevel1) = _resultTable.Rows(ri).Item(thlevel1) & "bytes"
                    End If
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Each total shows "..." until UpdateReport fills it in after the worker's check.
    ''' </summary>
    Public Sub checkforDuplicates()
        reporttotalfilesLabel.Text = "..."
        reporttotaldirectoriesLabel.Text = "..."
        duplicatecountLinkLabel.Text = "..."
        totalsizeLabel.Text = "..."

        'background check for any duplicates
        If checkduplicatesBackgroundWorker.IsBusy = True Then
            ' The "busy" value makes CopyFilesClick turn away a copy request while the check is
            ' still running.
            _currentTaskName = "busy"
            duplicatecountLinkLabel.Text = "(duplicates checking)"
        Else

            copyfilesButton.Enabled = True
            ' RunWorkerAsync would throw if the worker were already running, which is why it sits
            ' in the Else branch after the IsBusy test.
            checkduplicatesBackgroundWorker.RunWorkerAsync()
        End If

    End Sub
    ''' <summary>
    ''' Fills the report labels from _resultTable and the tree; it must run after MarkDuplicateRows
    ''' has added its markers, or the duplicate count will be out of date.
    ''' </summary>
    Private Sub UpdateReport()
        'report number of files pending to be copied
        Dim sourceview = _resultTable.AsDataView()
        reporttotalfilesLabel.Text = _resultTable.Rows.Count
        ' GetNodeCount(True) counts nested nodes as well as top-level ones.
        reporttotaldirectoriesLabel.Text = outputTreeView.GetNodeCount(True)
        'get number of duplicates
        sourceview.RowFilter = thlevel1 & " like '%bytes%'"
        duplicatecountLinkLabel.Text = sourceview.ToTable.Rows.Count
        If CInt(duplicatecountLinkLabel.Text) > 0 Then
            Me.duplicatefreeLabel.Visible = True
        Else
            Me.duplicatefreeLabel.Visible = False
        End If
        ' The label ends up visible exactly when at least one duplicate row was found.
        If sourceview.ToTable.Rows.Count > 0 Then
            Me.duplicatefreeLabel.Visible = True
        Else
            Me.duplicatefreeLabel.Visible = False
        End If
        totalsizeLabel.Text = _genFunctions.SetBytes(_resultTable.Compute("Sum(sizecolumn)", Nothing))
    End Sub
    Private Sub CopyFilesClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles copyfilesButton.Click
        ' While the check is still running, the user is shown its status and no copy starts.
        If _currentTaskName = "busy" = True Or checkduplicatesBackgroundWorker.IsBusy = True Then
            checkforDuplicates()
            MessageBox.Show("Checking for duplicates I pray.Please try once checking your Drive settings is completed. Thank you for using our software", "Message", MessageBoxButtons.OK)
            Exit Sub
        End If
        ' If the stored setting differs from the decoded value, _genFunctions.close is called
        ' before any copy checks are made.
        If String.Compare(My.Settings.Myunlock, CStr(_genFunctions.Decode(Reg, DecodeKey)), False) <> 0 Then
            _genFunctions.close()
        End If
        'check if available destination drive is capable of handling the total file sizes
        Dim copyWarnings As String
        copyWarnings = "SUCCESS"
        ' An NTFS drive type brings up an OK/Cancel prompt, and Cancel stops the copy.
        If thmydrivetype = "NTFS" = True Then
            Dim answer As DialogResult = MessageBox.Show("If your Flash drive is NOT formatted using NTFS some files", "Message", MessageBoxButtons.OKCancel)
            If answer = DialogResult.Cancel Then
                Exit Sub
            End If
        End If
        ' Warnings are added after "SUCCESS", so any missing destination or capacity problem
        ' changes the text and brings up the dialog below.
        If Not (System.IO.Directory.Exists(destinationTextBox.Text)) = True Then
            copyWarnings = copyWarnings & vbNewLine & "-destination drive"
            copyWarnings = copyWarnings & " is unavailable"
        End If
        ' With a capacity of 100 and a running total of 150, the capacity warning is added and the
        ' user can still press OK to go on.
        If thmydrivecapacity < _runningTotal = True Then
            copyWarnings = copyWarnings & vbNewLine & "-capacity doesn't match"
            copyWarnings = copyWarnings & " file sizes"
        End If
        If copyWarnings IsNot "SUCCESS" Then
            Dim answer As DialogResult = MessageBox.Show(copyWarnings, "Message", MessageBoxButtons.OKCancel)
            If answer = DialogResult.Cancel Then
                Exit Sub
            End If
        End If


        ' A positive file limit needs an extra confirmation; pressing OK then runs the same
        ' start-up as the Else branch.
        If thfilelimit > 0 = True Then
            Dim answer As DialogResult = MessageBox.Show("Current range of files will be ruled out by " & My.Settings.ApplicationName & ". File size cannot be greater than " & thfilelimit & "MB. Alternatively copy the single file manually.", "Message", MessageBoxButtons.OKCancel)
            If answer = DialogResult.OK Then
                ' Level and destination values are copied into the arguments, so the copy worker
                ' gets them without reading form fields from its thread.
                Dim gbargs As New CopyArguments
                gbargs.thcopylocation = destinationTextBox.Text
                gbargs.thcurrentLevel1 = thlevel1
                gbargs.thcurrentlevel2 = thlevel2
                gbargs.thcurrentlevel3 = thlevel3
                'clear existing duplicatestable for both new iteration and reuse purpose
                _copyReportTable.Clear()
                'remove report tab until copying is completed
                outputTabControl.TabPages.Remove(copyreportTabPage)
                ' The copy report is cleared and its tab removed before the worker starts, so it
                ' only shows results from this run.
                copyfilesBackgroundWorker.RunWorkerAsync(gbargs)
                thcurrentbackgroundprogress = ""
                ' Disabling the main form stops the user from starting a second copy while
                ' ProgressForm is on screen.
                Me.Enabled = False
                'show progress report screen here
                ProgressForm.Show()
            End If
        Else
            Dim gbargs As New CopyArguments
            gbargs.thcopylocation = destinationTextBox.Text
            gbargs.thcurrentLevel1 = thlevel1
            gbargs.thcurrentlevel2 = thlevel2
            gbargs.thcurrentlevel3 = thlevel3
            'clear existing duplicatestable for both new iteration and reuse purpose
            _copyReportTable.Clear()
            'remove report tab until copying is completed
            outputTabControl.TabPages.Remove(copyreportTabPage)
            copyfilesBackgroundWorker.RunWorkerAsync(gbargs)
            thcurrentbackgroundprogress = ""
            Me.Enabled = False
            'show progress report screen here
            ProgressForm.Show()
        End If
    End Sub
    ''' <summary>
    ''' BackgroundWorker raises this event on the UI thread, so ProgressForm controls can be updated
    ''' here directly.
    ''' </summary>
    Private Sub CopyProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles copyfilesBackgroundWorker.ProgressChanged
        ProgressForm.Text = My.Settings.ApplicationName & " - " & e.ProgressPercentage & "%"
        'update progress bar
        ProgressForm.mainProgressBar.Value = e.ProgressPercentage
        Dim viewableprogressreport As String = e.UserState
        ' Reports longer than 140 characters keep their first and last 50 characters joined by
        ' dots; shorter ones are shown unchanged.
        If Len(viewableprogressreport) > 140 Then
            viewableprogressreport = Strings.Left(viewableprogressreport, 50) & ".................." & Strings.Right(viewableprogressreport, 50)
        End If
        'report current activity
        ProgressForm.progressreportLabel.Text = viewableprogressreport
        ' Refresh repaints the form right away so each update shows up while the copy continues.
        ProgressForm.Refresh()
    End Sub
End Class
End Namespace
