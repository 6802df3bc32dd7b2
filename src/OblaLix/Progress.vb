' Gives a form whose cancel button stops the running background job on MainForm. The job is picked
' by comparing the MainForm.thcurrentbackgroundprogress string.
Namespace OblaLix
Public Class ProgressForm

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub cancelproressButton_Click(sender As Object, e As EventArgs) Handles cancelproressButton.Click
        If MainForm.thcurrentbackgroundprogress = "compileimages" Then
            ' CancelAsync only requests cancellation, and it throws unless
            ' WorkerSupportsCancellation is set. It is therefore called only on a busy worker that
            ' allows it.
            If MainForm.compileFilesBackgroundWorker.IsBusy Then
                If MainForm.compileFilesBackgroundWorker.WorkerSupportsCancellation Then MainForm.compileFilesBackgroundWorker.CancelAsync()
            End If
        End If
        If MainForm.thcurrentbackgroundprogress = "decompileFilesBackgroundWorker" Then
            If MainForm.compileFilesBackgroundWorker.IsBusy Then
                If MainForm.compileFilesBackgroundWorker.WorkerSupportsCancellation Then MainForm.compileFilesBackgroundWorker.CancelAsync()
            End If
        End If
    End Sub
End Class
End Namespace
