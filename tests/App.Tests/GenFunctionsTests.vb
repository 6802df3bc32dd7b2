Namespace OblaLix
Public Class GenFunctionsTests
    Private ReadOnly _genFunctions As New GenFunctions

    <Fact>
    Public Sub FileTypeCheckKeepsOnlyTypesWhoseSwitchIsOn()
        ' Only the jpg and tif switches are on, so each file is judged by whether its extension
        ' falls under an enabled switch.
        Dim args As New MainForm.CopyArguments With {.JpgSwitch = True, .mp3switch = False, .tifswitch = True}
        ' Upper-case ".JPG" passes, so extensions are matched without regard to case.
        Assert.True(_genFunctions.FileTypeCheck("/photos/a.JPG", args))
        ' The four-letter ".tiff" is accepted under the tif switch.
        Assert.True(_genFunctions.FileTypeCheck("/photos/b.tiff", args))
        Assert.False(_genFunctions.FileTypeCheck("/music/c.mp3", args))
        ' An extension with no switch at all is rejected.
        Assert.False(_genFunctions.FileTypeCheck("/notes/d.txt", args))
    End Sub

    <Fact>
    Public Sub ReturnFileTypeNamesTheKindOfMedia()
        Assert.Equal("Photo", _genFunctions.ReturnFileType("a.png"))
        ' "b.MOV" shows that case is ignored here too.
        Assert.Equal("Video", _genFunctions.ReturnFileType("b.MOV"))
        Assert.Equal("Music", _genFunctions.ReturnFileType("c.m4a"))
        ' Any extension outside the known groups falls back to "Other".
        Assert.Equal("Other", _genFunctions.ReturnFileType("d.doc"))
    End Sub

    <Fact>
    Public Sub SetBytesUsesTheLargestWholeUnit()
        Assert.Equal("512 bytes", _genFunctions.SetBytes(512L))
        ' The size may come in as a numeric string, and 1536 / 1024 gives 1.5, so it is shown in
        ' KB.
        Assert.Equal("1.5 KB", _genFunctions.SetBytes("1536"))
        ' Starting with the Long 5L keeps the whole product a Long, so 5 * 1024^3 does not
        ' overflow Integer and shows as a whole "5 GB".
        Assert.Equal("5 GB", _genFunctions.SetBytes(5L * 1024 * 1024 * 1024))
        ' A database null is reported as zero bytes rather than raising an error.
        Assert.Equal("0 bytes", _genFunctions.SetBytes(DBNull.Value))
    End Sub

    <Fact>
    Public Sub SetmonthNamesTheMonthNumber()
        Assert.Equal("March", _genFunctions.Setmonth("3"))
        Assert.Equal("December", _genFunctions.Setmonth("12"))
    End Sub

    <Fact>
    Public Sub CenteredImagetobitmapFitsALargeImageAndCentresASmallOne()
        Using wide As New Bitmap(100, 50), small As New Bitmap(10, 10)
            Using g As Graphics = Graphics.FromImage(wide)
                g.Clear(Color.Red)
            End Using
            Using g As Graphics = Graphics.FromImage(small)
                g.Clear(Color.Red)
            End Using
            ' The 100x50 image is scaled by 0.4 to 40x20 and centred with a 10-pixel band above
            ' and below, so rows 5 and 34 stay transparent while row 20 is red.
            Using fitted As Bitmap = _genFunctions.CenteredImagetobitmap(wide, 40, 40)
                Assert.Equal(New Size(40, 40), fitted.Size)
                Assert.Equal(0, fitted.GetPixel(20, 5).A)
                Assert.Equal(Color.Red.ToArgb(), fitted.GetPixel(20, 20).ToArgb())
                Assert.Equal(0, fitted.GetPixel(20, 34).A)
            End Using
            ' The 10x10 image is not stretched, so it covers only 15 to 24, and x=12 stays
            ' transparent.
            Using centred As Bitmap = _genFunctions.CenteredImagetobitmap(small, 40, 40)
                Assert.Equal(Color.Red.ToArgb(), centred.GetPixel(20, 20).ToArgb())
                Assert.Equal(0, centred.GetPixel(12, 20).A)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub DecodeRefusesALicenceNotMadeForThisMachine()
        Dim machineKey As String = "0A1B2C3D4E5F"
        Assert.Equal("", _genFunctions.Decode(Nothing, machineKey))
        ' Missing or malformed licence text yields "" instead of an exception.
        Assert.Equal("", _genFunctions.Decode("not a licence", machineKey))
        Dim storedLicence As String = Convert.ToBase64String(Text.Encoding.UTF8.GetBytes("Licensee"))
        ' A licence that is only the Base64 of a name must not decode back to that name.
        Assert.NotEqual("Licensee", _genFunctions.Decode(storedLicence, machineKey))
        Assert.Equal("", _genFunctions.Decode(storedLicence, ""))
    End Sub

    <Fact>
    Public Sub SavetoexcelWritesTheCopyReport()
        Dim report As New DataTable("copylog")
        report.Columns.Add("CLNO", GetType(String))
        report.Columns.Add("Status", GetType(String))
        report.Rows.Add("holiday, 1.jpg", "Copied")
        report.Rows.Add("say ""cheese"".jpg", "fail")
        ' GetTempFileName creates the file, and the Finally block removes it even when an
        ' assertion fails.
        Dim path As String = IO.Path.GetTempFileName()
        Try
            _genFunctions.Savetoexcel(report, path, "Report")
            ' The expected lines put the header first and wrap every field in double quotes,
            ' keeping the comma inside one field and doubling embedded quotes.
            Assert.Equal({"""CLNO"",""Status""", """holiday, 1.jpg"",""Copied""", """say """"cheese"""".jpg"",""fail"""}, File.ReadAllLines(path))
        Finally
            File.Delete(path)
        End Try
    End Sub

    <Fact>
    Public Sub GetFilesListListsAFolderAndOnlyWhenAskedItsSubfolders()
        ' A new Guid gives each run its own folder, and creating "sub" also creates its parent.
        Dim folder As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString())
        Directory.CreateDirectory(IO.Path.Combine(folder, "sub"))
        Try
            File.WriteAllText(IO.Path.Combine(folder, "a.jpg"), "a")
            File.WriteAllText(IO.Path.Combine(folder, "b.mp3"), "b")
            File.WriteAllText(IO.Path.Combine(folder, "sub", "c.png"), "c")
            ' Without recursion, sub/c.png is left out, so only the two top-level files are
            ' counted.
            Assert.Equal(2, _genFunctions.GetFilesList(folder, False).Count)
            Assert.Equal(3, _genFunctions.GetFilesList(folder, True).Count)
            ' A folder that does not exist gives an empty list instead of an exception.
            Assert.Empty(_genFunctions.GetFilesList(IO.Path.Combine(folder, "missing"), False))
        Finally
            Directory.Delete(folder, True)
        End Try
    End Sub
End Class
End Namespace
