' Stand-in for the Windows API Code Pack's shell wrapper (Microsoft.WindowsAPICodePack.Shell), which
' NuGet does not serve here and which needs the Windows shell. It holds only what OblaLix calls: a
' file opened by path, and thumbnails made from the file itself: a picture scaled down, any other
' file a plain grey square.
Imports System.Drawing
Imports System.IO

Namespace Microsoft.WindowsAPICodePack.Shell
    Public Class ShellFile
        Implements IDisposable

        Private ReadOnly _picture As Image

        Private Sub New(path As String)
            Try
                Using stream As New FileStream(path, FileMode.Open, FileAccess.Read)
                    _picture = New Bitmap(Image.FromStream(stream))
                End Using
            Catch ex As ArgumentException
                _picture = Nothing
            End Try
            Thumbnail = New ShellThumbnail(_picture)
        End Sub

        Public ReadOnly Property Thumbnail As ShellThumbnail

        ''' <summary>
        ''' Throws FileNotFoundException when no file stands at the path.
        ''' </summary>
        Public Shared Function FromFilePath(path As String) As ShellFile
            If Not File.Exists(path) Then Throw New FileNotFoundException("No file at " & path, path)
            Return New ShellFile(path)
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            If _picture IsNot Nothing Then _picture.Dispose()
        End Sub
    End Class

    Public Class ShellThumbnail
        Private ReadOnly _picture As Image

        Friend Sub New(picture As Image)
            _picture = picture
        End Sub

        Public ReadOnly Property SmallBitmap As Bitmap
            Get
                Return Scaled(32)
            End Get
        End Property

        Public ReadOnly Property MediumBitmap As Bitmap
            Get
                Return Scaled(96)
            End Get
        End Property

        Public ReadOnly Property LargeBitmap As Bitmap
            Get
                Return Scaled(256)
            End Get
        End Property

        ''' <summary>
        ''' The longer side becomes edge pixels and the other keeps the picture's proportions.
        ''' </summary>
        Private Function Scaled(edge As Integer) As Bitmap
            If _picture Is Nothing Then
                Dim placeholder As New Bitmap(edge, edge)
                Using g As Graphics = Graphics.FromImage(placeholder)
                    g.Clear(Color.LightGray)
                End Using
                Return placeholder
            End If
            Dim factor As Double = edge / Math.Max(_picture.Width, _picture.Height)
            Return New Bitmap(_picture, Math.Max(1, CInt(_picture.Width * factor)), Math.Max(1, CInt(_picture.Height * factor)))
        End Function
    End Class
End Namespace
