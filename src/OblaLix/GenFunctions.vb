Imports System.Globalization
Imports System.IO
Imports System.Net.NetworkInformation

Namespace OblaLix
''' <summary>
''' The shared helpers of the main window: licence state, file types and sizes, thumbnails, media
''' details and the copy report.
''' </summary>
Public Class GenFunctions

    ''' <summary>
    ''' How many files an unlicensed copy copies at a time.
    ''' </summary>
    Private Const TrialFileLimit As Long = 50

    ''' <summary>
    ''' The address of the first working network adapter, or "" where there is none.
    ''' </summary>
    Public Function getMacAddress() As String
        For Each adapter As NetworkInterface In NetworkInterface.GetAllNetworkInterfaces()
            If adapter.OperationalStatus = OperationalStatus.Up AndAlso adapter.NetworkInterfaceType <> NetworkInterfaceType.Loopback Then
                Dim address As String = adapter.GetPhysicalAddress().ToString()
                If address <> "" Then Return address
            End If
        Next
        Return ""
    End Function

    ''' <summary>
    ''' Sets the main window's file limit from the licence and returns the text for its title. The
    ''' copy is licensed only when the stored licence decodes, with this machine's key, to the
    ''' unlock name; anything else is a trial.
    ''' </summary>
    Public Function initiate() As String
        If My.Settings.Myunlock <> "" AndAlso My.Settings.Myunlock = Decode(MainForm.Reg, MainForm.DecodeKey) Then
            MainForm.thfilelimit = 0
            Return " - " & My.Settings.Myunlock
        End If
        MainForm.thfilelimit = TrialFileLimit
        Return " - Trial"
    End Function

    ''' <summary>
    ''' Shows the activation page for an expired trial.
    ''' </summary>
    Public Sub open()
        FormHost.myform = "trialex"
        FormHost.Show()
    End Sub

    ''' <summary>
    ''' Ends the program at once, as a licence that does not belong to this machine is refused.
    ''' The callers go on to use the window's controls, so it is not closed the usual way.
    ''' </summary>
    Public Sub close()
        MessageBox.Show("The stored licence is not valid on this computer.", My.Settings.ApplicationName, MessageBoxButtons.OK, MessageBoxIcon.Stop)
        End
    End Sub

    ''' <summary>
    ''' The unlock name held in a stored licence: Base64 text whose bytes are XORed with the
    ''' machine key. A missing or unreadable licence, or no key, gives "".
    ''' </summary>
    Public Function Decode(storedLicence As String, machineKey As String) As String
        If String.IsNullOrEmpty(storedLicence) OrElse String.IsNullOrEmpty(machineKey) Then Return ""
        Dim data As Byte()
        Try
            data = Convert.FromBase64String(storedLicence)
        Catch ex As FormatException
            Return ""
        End Try
        Dim keyBytes As Byte() = Text.Encoding.UTF8.GetBytes(machineKey)
        For i As Integer = 0 To data.Length - 1
            data(i) = data(i) Xor keyBytes(i Mod keyBytes.Length)
        Next
        Return Text.Encoding.UTF8.GetString(data)
    End Function

    Public Function GetDriveINFO(path As String) As String
        Try
            Select Case New DriveInfo(IO.Path.GetPathRoot(path)).DriveType
                Case DriveType.Network
                    Return "Network Drives"
                Case DriveType.Fixed
                    Return "Local Drives"
                Case DriveType.Removable
                    Return "Removable Drives"
                Case DriveType.CDRom
                    Return "CD Drives"
            End Select
        Catch ex As Exception
        End Try
        Return "Other Drives"
    End Function

    ''' <summary>
    ''' True when the file's extension is one of the media types whose switch is on.
    ''' </summary>
    Public Function FileTypeCheck(path As String, args As MainForm.CopyArguments) As Boolean
        Select Case IO.Path.GetExtension(path).ToLowerInvariant()
            Case ".jpg", ".jpeg" : Return args.JpgSwitch
            Case ".gif" : Return args.gifswitch
            Case ".png" : Return args.pngswitch
            Case ".bmp" : Return args.bmpswitch
            Case ".psd" : Return args.psdswitch
            Case ".raw" : Return args.rawswitch
            Case ".tif", ".tiff" : Return args.tifswitch
            Case ".mp4" : Return args.mp4switch
            Case ".mov" : Return args.movswitch
            Case ".avi" : Return args.aviswitch
            Case ".wma" : Return args.wmaswitch
            Case ".mp3" : Return args.mp3switch
            Case ".wav" : Return args.wavswitch
            Case ".m4a" : Return args.m4aswitch
        End Select
        Return False
    End Function

    ''' <summary>
    ''' The files of a folder that can be read, with its subfolders' when asked; a folder that
    ''' cannot be read adds nothing.
    ''' </summary>
    Public Function GetFilesList(folder As String, includeSubfolders As Boolean) As List(Of String)
        Dim files As New List(Of String)
        Try
            files.AddRange(Directory.GetFiles(folder))
            If includeSubfolders Then
                For Each subfolder As String In Directory.GetDirectories(folder)
                    files.AddRange(GetFilesList(subfolder, True))
                Next
            End If
        Catch ex As Exception When TypeOf ex Is IOException OrElse TypeOf ex Is UnauthorizedAccessException
        End Try
        Return files
    End Function

    ''' <summary>
    ''' The label of a grouping value; an empty value is shown as "Unknown".
    ''' </summary>
    Public Function SetFiletypes(level As String, value As Object) As String
        If IsDBNull(value) OrElse CStr(value) = "" Then Return "Unknown"
        Return CStr(value)
    End Function

    ''' <summary>
    ''' A width by height bitmap with the image in its middle, scaled down to fit when it is
    ''' larger; the rest stays transparent. ImageListFunctions.AddCenteredImage draws it.
    ''' </summary>
    Public Function CenteredImagetobitmap(image As Image, width As Integer, height As Integer) As Bitmap
        Dim list As New ImageList With {.ImageSize = New Size(width, height), .ColorDepth = ColorDepth.Depth32Bit}
        Dim centring As New ImageListFunctions
        centring.AddCenteredImage(list, image)
        Return CType(list.Images(0), Bitmap)
    End Function

    ''' <summary>
    ''' The name, place, kind, size and dates of a file, with a picture's dimensions and date
    ''' taken, as Property and Value rows.
    ''' </summary>
    Public Function File_Data(path As String) As DataTable
        Dim details As New DataTable("filedetails")
        details.Columns.Add("Property", GetType(String))
        details.Columns.Add("Value", GetType(String))
        Dim info As New FileInfo(path)
        details.Rows.Add("Name", info.Name)
        details.Rows.Add("Folder", info.DirectoryName)
        details.Rows.Add("Type", ReturnFileType(path))
        details.Rows.Add("Size", SetBytes(info.Length))
        details.Rows.Add("Created", info.CreationTime.ToString())
        details.Rows.Add("Modified", info.LastWriteTime.ToString())
        If ReturnFileType(path) = "Photo" Then
            Try
                Using picture As Image = Image.FromFile(path)
                    details.Rows.Add("Dimensions", picture.Width & " x " & picture.Height)
                End Using
                details.Rows.Add("Date taken", DateTime_GetDateTakenFromImage(path).ToString())
            Catch ex As Exception
            End Try
        End If
        Return details
    End Function

    ''' <summary>
    ''' "Photo", "Video" or "Music" by the file's extension, else "Other".
    ''' </summary>
    Public Function ReturnFileType(path As String) As String
        Select Case IO.Path.GetExtension(path).ToLowerInvariant()
            Case ".jpg", ".jpeg", ".gif", ".png", ".bmp", ".psd", ".raw", ".tif", ".tiff"
                Return "Photo"
            Case ".mp4", ".mov", ".avi"
                Return "Video"
            Case ".wma", ".mp3", ".wav", ".m4a"
                Return "Music"
        End Select
        Return "Other"
    End Function

    ''' <summary>
    ''' The Exif date the picture was taken (tag 0x9003). Throws when the picture has none.
    ''' </summary>
    Public Function DateTime_GetDateTakenFromImage(path As String) As Date
        Using picture As Image = Image.FromFile(path)
            Dim taken As String = Text.Encoding.ASCII.GetString(picture.GetPropertyItem(&H9003).Value).TrimEnd(ControlChars.NullChar)
            Return Date.ParseExact(taken, "yyyy:MM:dd HH:mm:ss", CultureInfo.InvariantCulture)
        End Using
    End Function

    ''' <summary>
    ''' A byte count as text in bytes, KB, MB, GB or TB, for example 1536 gives "1.5 KB".
    ''' </summary>
    Public Function SetBytes(size As Object) As String
        If IsDBNull(size) OrElse size Is Nothing Then size = 0
        Dim amount As Double = CDbl(size)
        Dim units As String() = {"bytes", "KB", "MB", "GB", "TB"}
        Dim unit As Integer = 0
        While amount >= 1024 AndAlso unit < units.Length - 1
            amount /= 1024
            unit += 1
        End While
        Return amount.ToString("0.##", CultureInfo.InvariantCulture) & " " & units(unit)
    End Function

    ''' <summary>
    ''' The English name of a month number, for example "3" gives "March".
    ''' </summary>
    Public Function Setmonth(month As String) As String
        Return CultureInfo.InvariantCulture.DateTimeFormat.GetMonthName(CInt(month))
    End Function

    ''' <summary>
    ''' Fills the folder view's path bar with one item per level above and at the current one.
    ''' Each item's Tag is the level that a click on it opens.
    ''' </summary>
    Public Sub buildmenu(currentLevel As String, level1Value As String, level2Value As String, level3Value As String)
        Dim levels As String() = {MainForm.thlevel1, MainForm.thlevel2, MainForm.thlevel3, currentLevel}
        Dim texts As String() = {My.Settings.ApplicationName, level1Value, level2Value, level3Value}
        MainForm.folderMenuStrip.Items.Clear()
        For i As Integer = 0 To Array.IndexOf(levels, currentLevel)
            Dim item As New ToolStripMenuItem(texts(i))
            item.Tag = levels(i)
            MainForm.folderMenuStrip.Items.Add(item)
        Next
    End Sub

    ''' <summary>
    ''' Writes a table as comma-separated text, a header line first, to the path given. The
    ''' third argument is passed by the callers and not read.
    ''' </summary>
    Public Sub Savetoexcel(table As DataTable, path As String, sheetName As String)
        Using writer As New StreamWriter(path)
            writer.WriteLine(String.Join(",", table.Columns.Cast(Of DataColumn)().Select(Function(column) CsvField(column.ColumnName))))
            For Each row As DataRow In table.Rows
                writer.WriteLine(String.Join(",", row.ItemArray.Select(Function(value) CsvField(value.ToString()))))
            Next
        End Using
    End Sub

    ''' <summary>
    ''' A file's details in a plain dialog, in place of the shell's properties window.
    ''' </summary>
    Public Sub Showfileproperties(path As String)
        Dim lines As String = ""
        For Each row As DataRow In File_Data(path).Rows
            lines &= row("Property") & ": " & row("Value") & vbCrLf
        Next
        MessageBox.Show(lines, "Properties", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Function CsvField(value As String) As String
        Return """" & value.Replace("""", """""") & """"
    End Function

End Class
End Namespace
