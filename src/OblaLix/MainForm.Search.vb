' Filters the results grid with a typed search and tests whether a file already sits under given
' level values in _resultTable. Search terms become a DataView RowFilter over the level columns,
' tag and thid. CheckForDuplicate and Checkiffileexists build Select filters from the shared
' thlevel1 to thlevel3 column names and return "1" or an empty string. When the duplicate-check
' worker completes, the report, folder list and tree are rebuilt in that order.
Imports System.ComponentModel

Namespace OblaLix
Partial Public Class MainForm
    Inherits Form

    ' Parts of the Select filters below: level = 'value' ... And filename = 'file'.
    Private Const FileNameColumn As String = "filename"
    Private Const Quote As String = "'"
    Private Const EqualsSign As String = " = "
    Private Const SpaceString As String = " "
    Private Const EmptyString As String = ""
    Private Const IntZero As Integer = 0
    ' What CheckForDuplicate and Checkiffileexists return when the file is already there.
    Private Const Duplicatetrue As String = "1"


    ''' <summary>
    ''' Each space-separated term must match at least one searched column, e.g. "cat dog" gives
    ''' (thlevel1 LIKE '%cat%' Or tag LIKE '%cat%' Or convert(thid, 'System.String') LIKE '%cat%')
    ''' AND (the same for dog).
    ''' </summary>
    Private Sub SearchButtonClick(sender As Object, e As EventArgs) Handles Button1.Click
        ' Empty text splits into one empty term, and LIKE '%%' then matches every non-null value.
        ' Doubled spaces also yield empty terms like this.
        Dim thsearchstrings As String() = filesearchTextBox.Text.Split(" ")
        Dim thgridsearchstring As String = ""
        For i As Integer = 0 To thsearchstrings.Count - 1
            thgridsearchstring = thgridsearchstring & "("
            ' Single quotes are doubled so a term cannot close the filter's string literal.
            thgridsearchstring = thgridsearchstring & thlevel1 & " LIKE '%" & thsearchstrings(i).Replace("'", "''") & "%'"
            If thlevel2 IsNot "" Then
                thgridsearchstring = thgridsearchstring & " Or " & thlevel2 & " LIKE '%" & thsearchstrings(i).Replace("'", "''") & "%'"
            End If
            If thlevel3 IsNot "" Then
                thgridsearchstring = thgridsearchstring & " Or " & thlevel3 & " LIKE '%" & thsearchstrings(i).Replace("'", "''") & "%'"
            End If
            thgridsearchstring = thgridsearchstring & " Or tag LIKE '%" & thsearchstrings(i).Replace("'", "''") & "%'"
            ' Converting thid to a string lets LIKE match numeric ids by their digits.
            thgridsearchstring = thgridsearchstring & " Or convert(thid, 'System.String') LIKE '%" & thsearchstrings(i).Replace("'", "''") & "%') AND "
        Next

        ' The loop ends every group with " AND ", so the last one is cut off to keep the filter
        ' valid.
        If Microsoft.VisualBasic.Right(thgridsearchstring, 5) = " AND " Then
            thgridsearchstring = Microsoft.VisualBasic.Left(thgridsearchstring, Len(thgridsearchstring) - 5)
        End If
        Dim thdv As DataView = _resultTable.AsDataView()
        thdv.RowFilter = thgridsearchstring
        ' ToTable copies the filtered rows, so the grid shows a snapshot and _resultTable itself
        ' is left unfiltered.
        mainDataGridView.DataSource = thdv.ToTable()
    End Sub
    ''' <summary>
    ''' Whatever path or command is stored in Tag is started; a Tag of Nothing throws on ToString.
    ''' </summary>
    Private Sub OpenMainPicture(sender As Object, e As EventArgs) Handles mainPictureBox.DoubleClick
        Process.Start(mainPictureBox.Tag.ToString)
    End Sub
    ''' <summary>
    ''' Any match at any level check sets "1". The thlevel1 plus filename filter matches every row
    ''' the longer filters match, so it decides the result whenever it runs.
    ''' </summary>
    Public Function CheckForDuplicate(thfile, strlevel1, strlevel2, strlevel3)
        Dim thdup As String = EmptyString
        If thlevel3 IsNot "" Then
            ' OriginalRows reads only the original row versions. Rows added since the last
            ' AcceptChanges are missed, and deleted rows are still counted.
            If _resultTable.Select(thlevel1 & EqualsSign & Quote & strlevel1 & Quote & SpaceString & "And" & SpaceString & thlevel2 & EqualsSign & Quote & strlevel2 & Quote & SpaceString & "And" & SpaceString & thlevel3 & EqualsSign & Quote & strlevel3 & Quote & SpaceString & "And" & SpaceString & FileNameColumn & EqualsSign & Quote & thfile.Replace("'", "''") & Quote & EmptyString, "", DataViewRowState.OriginalRows).Count > IntZero Then
                thdup = Duplicatetrue
            End If
        End If
        If thlevel2 IsNot "" Then
            If _resultTable.Select(thlevel1 & EqualsSign & Quote & strlevel1 & Quote & SpaceString & "And" & SpaceString & thlevel2 & EqualsSign & Quote & strlevel2 & Quote & SpaceString & "And" & SpaceString & FileNameColumn & EqualsSign & Quote & thfile.Replace("'", "''") & Quote & EmptyString, "", DataViewRowState.OriginalRows).Count > IntZero Then
                thdup = Duplicatetrue
            End If
        End If

        If thlevel1 <> "" Then
            If _resultTable.Select(thlevel1 & EqualsSign & Quote & strlevel1 & Quote & SpaceString & "And" & SpaceString & FileNameColumn & EqualsSign & Quote & thfile.Replace("'", "''") & Quote & EmptyString, "", DataViewRowState.OriginalRows).Count > IntZero Then
                thdup = Duplicatetrue
            End If
        End If

        CheckForDuplicate = thdup
    End Function
    ''' <summary>
    ''' Unlike CheckForDuplicate, each branch is chosen by which level columns are set, so a file
    ''' counts as existing only when it matches all configured levels. For example, with three
    ''' levels, file a.jpg under different level3 values is not a match.
    ''' </summary>
    Public Function Checkiffileexists(thfile, strlevel1, strlevel2, strlevel3)
        Dim thdup As String = EmptyString
        If thlevel3 IsNot "" Then
            If _resultTable.Select(thlevel1 & EqualsSign & Quote & strlevel1 & Quote & SpaceString & "And" & SpaceString & thlevel2 & EqualsSign & Quote & strlevel2 & Quote & SpaceString & "And" & SpaceString & thlevel3 & EqualsSign & Quote & strlevel3 & Quote & SpaceString & "And" & SpaceString & FileNameColumn & EqualsSign & Quote & thfile.Replace("'", "''") & Quote & EmptyString, "", DataViewRowState.OriginalRows).Count > IntZero Then
                thdup = Duplicatetrue
            End If
        End If
        ' This branch covers a second level with no third. The next branch covers level1 alone, so
        ' the three checks do not overlap.
        If thlevel2 IsNot "" And thlevel3 = "" Then
            If _resultTable.Select(thlevel1 & EqualsSign & Quote & strlevel1 & Quote & SpaceString & "And" & SpaceString & thlevel2 & EqualsSign & Quote & strlevel2 & Quote & SpaceString & "And" & SpaceString & FileNameColumn & EqualsSign & Quote & thfile.Replace("'", "''") & Quote & EmptyString, "", DataViewRowState.OriginalRows).Count > IntZero Then
                thdup = Duplicatetrue
            End If
        End If

        If thlevel2 = "" Then
            If _resultTable.Select(thlevel1 & EqualsSign & Quote & strlevel1 & Quote & SpaceString & "And" & SpaceString & FileNameColumn & EqualsSign & Quote & thfile.Replace("'", "''") & Quote & EmptyString, "", DataViewRowState.OriginalRows).Count > IntZero Then
                thdup = Duplicatetrue
            End If
        End If


        Checkiffileexists = thdup
    End Function

#Region "Check duplicates"

    ''' <summary>
    ''' Runs on the UI thread when the background duplicate check ends.
    ''' </summary>
    Private Sub OnDuplicateCheckCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles checkduplicatesBackgroundWorker.RunWorkerCompleted
        ' A failed check builds no report; a refresh runs it again.
        If e.Error IsNot Nothing Then
            MessageBox.Show(e.Error.Message)
            refreshingLabel.Visible = False
            Exit Sub
        End If
        ' Copying is enabled only after a check finishes without error.
        copyfilesButton.Enabled = True
        UpdateReport()
        _currentTaskName = ""
        ' The tree is rebuilt after the folder list, then sorted. Sorting starts from TopNode, the
        ' first visible node.
        LoadFolderListView("Writing to datagrid")
        BuildTreeNodes()
        StartNodeSort(outputTreeView.TopNode)
        refreshingLabel.Visible = False
    End Sub

#End Region

End Class
End Namespace
