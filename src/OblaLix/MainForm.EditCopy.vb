' Builds a comma-separated list of the texts of the items selected in both list views, held in
' _copyBuffer.
Imports Microsoft.WindowsAPICodePack.Shell
Imports System.Data.SqlClient
Imports System.Runtime.InteropServices
Imports System.IO.Compression

Namespace OblaLix
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    Private Sub CopySelectedItems(ByVal sender As Object, ByVal e As EventArgs) Handles CopyToolStripMenuItem1.Click
        ' Each copy starts a new list, so an earlier copy is not pasted again.
        _copyBuffer = ""

        If treeresultListView.SelectedItems.Count > 0 Then
            ' A copy drops any pending cut, but only when something is selected.
            _cutBuffer = ""
            For Each item In treeresultListView.SelectedItems
                ' Items A and B give "A,B,", trailing comma included.
                _copyBuffer = _copyBuffer & item.Text & ","
            Next
        End If
        ' Both views append to the same buffer.
        If outputListView.SelectedItems.Count > 0 Then
            _cutBuffer = ""
            For Each item In outputListView.SelectedItems
                _copyBuffer = _copyBuffer & item.Text & ","
            Next
        End If
    End Sub

End Class
End Namespace
