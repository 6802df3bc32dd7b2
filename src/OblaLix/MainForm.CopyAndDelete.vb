' Finishes a background copy run and drives an optional background deletion of the source files,
' both working from the shared _copyReportTable. A successful copy saves that table as a report
' named after the destination folder and today's date. Depending on the copy worker's result
' string, the user may then confirm deletion, which starts deletefilesBackgroundWorker, disables
' the form and shows ProgressForm. The delete worker marks rows it removes, reports progress per
' row, and on completion the report is saved again before both tables are cleared and OnFormLoad
' resets the form.
Imports System.ComponentModel
Imports AssemblyMetadata

Namespace OblaLix
Partial Public Class MainForm
  Inherits System.Windows.Forms.Form

#Region "Buttons clicks and selected index changes "


  ''' <summary>
  ''' Every outcome closes ProgressForm; an error or a cancellation only re-enables the form and
  ''' keeps the tables as they are.
  ''' </summary>
  Private Sub CopyFilesCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles copyfilesBackgroundWorker.RunWorkerCompleted


    If Not (e.Error Is Nothing) Then
      MessageBox.Show(e.Error.Message)
      ProgressForm.Close()
      Me.Enabled = True
    ElseIf e.Cancelled Then
      ProgressForm.Close()
      Me.Enabled = True
    Else
      ProgressForm.Close()
      ' The report is saved before any prompt, so it exists even if the user declines deletion.
      _genFunctions.Savetoexcel(_copyReportTable, destinationTextBox.Text & ResourceStrings.ReadString(13704) & My.Settings.ApplicationName & ResourceStrings.ReadString(13707) & Date.Today.ToString(ResourceStrings.ReadString(13738)), ResourceStrings.ReadString(3801))
      ' Each of the two possible result strings leads to its own prompt; the second offers
      ' Yes/No/Cancel, where Cancel shows a help message.
      If e.Result = ResourceStrings.ReadString(13678) Then
        Dim clickedDeleteoldfiles = MessageBox.Show(ResourceStrings.ReadString(13757), ResourceStrings.ReadString(14203), MessageBoxButtons.YesNo)
        Select Case clickedDeleteoldfiles
          Case DialogResult.No
          Case DialogResult.Yes
            Dim clickedDeleteoldfiles2 = MessageBox.Show(ResourceStrings.ReadString(14244), ResourceStrings.ReadString(14321), MessageBoxButtons.YesNo)
            Select Case clickedDeleteoldfiles2
              Case DialogResult.Yes
                ' Exit Sub skips the clearing below, so _copyReportTable still holds the rows the
                ' delete worker walks through.
                deletefilesBackgroundWorker.RunWorkerAsync()
                thcurrentbackgroundprogress = ResourceStrings.ReadString(14350)
                Me.Enabled = False
                ProgressForm.Show()
                Exit Sub
            End Select
          Case DialogResult.Cancel
            Dim clickedDeleteoldfilesHelp = MessageBox.Show(ResourceStrings.ReadString(14363) & My.Settings.ApplicationName & ResourceStrings.ReadString(14424), ResourceStrings.ReadString(13661), MessageBoxButtons.OK)
        End Select
      End If
      If e.Result = ResourceStrings.ReadString(13689) Then
        Dim clickedDeleteoldfilestwo = MessageBox.Show(ResourceStrings.ReadString(14481), ResourceStrings.ReadString(13661), MessageBoxButtons.YesNoCancel)
        Select Case clickedDeleteoldfilestwo
          Case DialogResult.No
          Case DialogResult.Yes
            Dim clickedDeleteoldfilestwos = MessageBox.Show(ResourceStrings.ReadString(14244), ResourceStrings.ReadString(14321), MessageBoxButtons.YesNo)
            Select Case clickedDeleteoldfilestwos
              Case DialogResult.Yes
                deletefilesBackgroundWorker.RunWorkerAsync()
                thcurrentbackgroundprogress = ResourceStrings.ReadString(14350)
                Me.Enabled = False
                ProgressForm.Show()
                Exit Sub
            End Select
          Case DialogResult.Cancel
            Dim clickedDeleteoldfilestwosHelp = MessageBox.Show(ResourceStrings.ReadString(14363) & My.Settings.ApplicationName & ResourceStrings.ReadString(14424), ResourceStrings.ReadString(13661), MessageBoxButtons.OK)
        End Select
      End If
      ' The tables are cleared and the form reloaded only when no deletion was started.
      _copyReportTable.Clear()
      _resultTable.Clear()
      OnFormLoad(e, e)
    End If
  End Sub


  Private Sub BrowseDestinationClick(sender As Object, e As EventArgs) Handles selectdestnationButton.Click
    If FolderBrowserDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
      destinationTextBox.Text = FolderBrowserDialog1.SelectedPath
      Dim drive As IO.DriveInfo = My.Computer.FileSystem.GetDriveInfo(FolderBrowserDialog1.SelectedPath)
      ' Drive type and free space are kept in fields so later checks can use them without querying
      ' the drive again.
      thmydrivetype = drive.DriveType
      drivetypeLabel.Text = _genFunctions.GetDriveINFO(FolderBrowserDialog1.SelectedPath)
      thmydrivecapacity = drive.AvailableFreeSpace
      drivecapacityLabel.Text = _genFunctions.SetBytes(thmydrivecapacity)
      ' For example, 5 GB free against an _runningTotal of 8 GB turns the capacity label red, but
      ' copying is still enabled.
      If thmydrivecapacity < _runningTotal Then
        drivecapacityLabel.ForeColor = Color.Red
      Else
        drivecapacityLabel.ForeColor = Color.Black
      End If
      copyfilesButton.Enabled = True
      copyfilesButton.BackColor = Color.FromArgb(0, 192, 192)
      selectdestnationButton.BackColor = SystemColors.ControlLight
    End If
  End Sub

  ''' <summary>
  ''' Runs on a worker thread and rewrites the status column of _copyReportTable rows in place, so
  ''' nothing else should touch the table until the worker completes.
  ''' </summary>
  Private Sub DeleteFilesDoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles deletefilesBackgroundWorker.DoWork
    Dim counter As Integer = 0

    For Each row In _copyReportTable.Rows

      ' Cancellation is checked once per row, before that row's file is touched.
      If deletefilesBackgroundWorker.CancellationPending Then
        e.Cancel = True
        Return

      ElseIf row(ResourceStrings.ReadString(13588)) = ResourceStrings.ReadString(13661) Then
        Try
          IO.File.Delete(row(ResourceStrings.ReadString(10198)))
          row(ResourceStrings.ReadString(13588)) = ResourceStrings.ReadString(14661)
        Catch
          ' A file that still cannot be deleted keeps its status, and the next rows go on.
          Try
            ' The second attempt resets attributes such as read-only, which can make the first
            ' File.Delete fail.
            IO.File.SetAttributes(row(ResourceStrings.ReadString(10198)), IO.FileAttributes.Normal)
            IO.File.Delete(row(ResourceStrings.ReadString(10198)))
            row(ResourceStrings.ReadString(13588)) = ResourceStrings.ReadString(14661)
          Catch
          End Try
        End Try
      End If
      ' The counter advances for every row, skipped ones included, so with 4 rows the reports are
      ' 25, 50, 75 and 100 percent; an empty table never enters the loop or divides.
      counter += 1

      deletefilesBackgroundWorker.ReportProgress(CInt((counter / _copyReportTable.Rows.Count) * 100), row(ResourceStrings.ReadString(10198)))

    Next
  End Sub

  Private Sub DeleteFilesProgressChanged(sender As Object, e As System.ComponentModel.ProgressChangedEventArgs) Handles deletefilesBackgroundWorker.ProgressChanged

    ProgressForm.Text = My.Settings.ApplicationName & ResourceStrings.ReadString(683) & e.ProgressPercentage & ResourceStrings.ReadString(10944)
    ProgressForm.mainProgressBar.Value = e.ProgressPercentage
    Dim copyfilereporting As String = ResourceStrings.ReadString(14694) & e.UserState
    ' Labels longer than 120 characters keep their first and last 50 characters around a
    ' separator, so both the start of the path and the file name stay visible.
    If Len(copyfilereporting) > 120 Then copyfilereporting = Microsoft.VisualBasic.Left(copyfilereporting, 50) & ResourceStrings.ReadString(10947) & Microsoft.VisualBasic.Right(copyfilereporting, 50)
    ProgressForm.progressreportLabel.Text = copyfilereporting
    ProgressForm.Refresh()

  End Sub

  ''' <summary>
  ''' Unlike the copy handler, success re-enables the form here and shows the link so deletion can
  ''' be started again.
  ''' </summary>
  Private Sub DeleteFilesCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles deletefilesBackgroundWorker.RunWorkerCompleted
    If Not (e.Error Is Nothing) Then
      MessageBox.Show(e.Error.Message)
      ProgressForm.Close()
      Me.Enabled = True
    ElseIf e.Cancelled Then
      ProgressForm.Close()
      Me.Enabled = True
    Else
      ProgressForm.Close()
      Me.Enabled = True
      deleteoldfilesLinkLabel.Visible = True
      ' The report is written with the same path expression as after the copy, now including the
      ' updated statuses.
      _genFunctions.Savetoexcel(_copyReportTable, destinationTextBox.Text & ResourceStrings.ReadString(13704) & My.Settings.ApplicationName & ResourceStrings.ReadString(13707) & Date.Today.ToString(ResourceStrings.ReadString(13738)), ResourceStrings.ReadString(3801))
      MessageBox.Show(ResourceStrings.ReadString(14715) & My.Settings.ApplicationName & ResourceStrings.ReadString(14424), ResourceStrings.ReadString(13661), MessageBoxButtons.OK)


      _copyReportTable.Clear()
      _resultTable.Clear()
      OnFormLoad(e, e)
    End If

  End Sub

  ''' <summary>
  ''' Skips the first question asked after a copy and goes straight to the final confirmation before
  ''' starting the delete worker.
  ''' </summary>
  Private Sub DeleteOldFilesLinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles deleteoldfilesLinkLabel.LinkClicked
    Dim clickedDeleteoldfiles2 = MessageBox.Show(ResourceStrings.ReadString(14244), ResourceStrings.ReadString(14321), MessageBoxButtons.YesNo)
    Select Case clickedDeleteoldfiles2
      Case DialogResult.Yes
        deletefilesBackgroundWorker.RunWorkerAsync()
        thcurrentbackgroundprogress = ResourceStrings.ReadString(14350)
        Me.Enabled = False
        ProgressForm.Show()
    End Select
  End Sub
#End Region
End Class
End Namespace
