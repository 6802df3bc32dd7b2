' Runs on a background worker, copying each file listed in the result table into a folder tree
' built from up to three of that row's column values, and logging each attempted row into a fresh
' report table. Settings arrive as a CopyArguments object, and progress is reported after every
' row with the source path. A positive file limit caps how many rows are handled, and cancellation
' is checked before each row. The final result string tells the completion handler whether any
' copy failed.
Imports System.IO
Imports System.ComponentModel

Namespace OblaLix
    Partial Public Class MainForm
        Inherits Form

        Private Sub CopyFilesDoWork(sender As Object, e As DoWorkEventArgs) Handles copyfilesBackgroundWorker.DoWork
            Dim args As CopyArguments = CType(e.Argument, CopyArguments)
            Dim thcopylocation As String = args.thcopylocation
            Dim thcurrentLevel1 As String = args.thcurrentLevel1
            Dim thcurrentlevel2 As String = args.thcurrentlevel2
            Dim thcurrentlevel3 As String = args.thcurrentlevel3
            Dim locations As String = ""
            Dim itemcount As Integer = 0
            Dim hasfileerror As Boolean = False

            ' The previous report table must already exist here, because its columns are cleared
            ' before a new table replaces it.
            _copyReportTable.Columns.Clear()
            _copyReportTable = New DataTable("copylog")
            Dim thid As DataColumn = _copyReportTable.Columns.Add("id", GetType(Integer))
            Dim thidcol As DataColumn = _copyReportTable.Columns.Item("id")
            ' Ids start at the default seed of 0 and rise by 1 per added row.
            thidcol.AutoIncrement = True
            thidcol.AutoIncrementStep = 1

            Dim clnocol As DataColumn = _copyReportTable.Columns.Add("CLNO", GetType([String]))
            _copyReportTable.Columns.Add("Subject", GetType([String]))
            _copyReportTable.Columns.Add("sourcefile", GetType([String]))
            Dim locationcolumn As DataColumn = _copyReportTable.Columns.Add("Location", GetType([String]))
            Dim statuscolumn As DataColumn = _copyReportTable.Columns.Add("Status", GetType([String]))
            Dim copyerrorcolumn As DataColumn = _copyReportTable.Columns.Add("Error", GetType([String]))
            For Each row In _resultTable.Rows
                ' A limit of zero or less means no limit; with a limit of 5 the loop stops after
                ' five rows, counting failed ones.
                If thfilelimit > 0 Then
                    If itemcount = thfilelimit Then
                        Exit For
                    End If
                End If
                If copyfilesBackgroundWorker.CancellationPending = True Then
                    e.Cancel = True
                    Exit For
                Else
                    Try
                        locations = ""
                        locations = thcopylocation

                        ' Folder depth follows which level names are set, so with level columns
                        ' holding "A" and "B" and no third level, the target becomes
                        ' copylocation\A\B.
                        If thcurrentlevel3 <> "" Then
                            locations = locations & "\" & row(thcurrentLevel1) & "\" & row(thcurrentlevel2) & "\" & row(thcurrentlevel3)
                        End If

                        If thcurrentlevel3 = "" And thcurrentlevel2 <> "" Then
                            locations = locations & "\" & row(thcurrentLevel1) & "\" & row(thcurrentlevel2)
                        End If

                        If thcurrentlevel3 = "" And thcurrentlevel2 = "" Then
                            locations = locations & "\" & row(thcurrentLevel1)
                        End If
                        ' CreateDirectory also builds any missing parent folders.
                        If Not Directory.Exists(locations) Then
                            Directory.CreateDirectory(locations)
                        End If

                        ' If "123.pdf" already exists, the copy is saved as "123_.pdf"; if that
                        ' name also exists, File.Copy throws and the row is logged as failed.
                        If File.Exists(locations & "\" & row("CLNO") & row("Filetype")) Then
                            Dim sourcefile As String = row("sourcefile")
                            File.Copy(sourcefile, locations & "\" & row("CLNO") & "_" & row("Filetype"))
                        Else
                            Dim sourcefile As String = row("sourcefile")
                            File.Copy(sourcefile, locations & "\" & row("CLNO") & row("Filetype"))
                        End If

                        ' The logged Location is the folder only, and the logged CLNO joins the
                        ' number and file type, even when the underscore name was used.
                        Dim newRow = _copyReportTable.NewRow()
                        newRow("CLNO") = row("CLNO") & row("Filetype")
                        newRow("subject") = row("subject")
                        newRow("sourcefile") = row("sourcefile")
                        newRow("Location") = locations
                        newRow("Status") = "Copied"
                        _copyReportTable.Rows.Add(newRow)
                    Catch ex As Exception
                        Dim newRow = _copyReportTable.NewRow()
                        newRow("CLNO") = row("CLNO") & row("Filetype")
                        newRow("subject") = row("subject")
                        newRow("sourcefile") = row("sourcefile")
                        newRow("Location") = locations
                        newRow("Status") = "fail"
                        newRow("Error") = ex.Message
                        _copyReportTable.Rows.Add(newRow)
                        hasfileerror = True
                    End Try

                End If
                ' Percent is processed rows over total rows, so 3 of 8 gives 37.5, which CInt
                ' rounds to 38.
                itemcount += 1
                copyfilesBackgroundWorker.ReportProgress(CInt(itemcount / _resultTable.Rows.Count * 100), row("sourcefile"))
            Next
            ' One failed row makes the whole run report "fail", even when every other copy
            ' succeeded.
            If hasfileerror = True Then
                e.Result = "fail"
            Else
                e.Result = "success"
            End If

        End Sub

    End Class
End Namespace
