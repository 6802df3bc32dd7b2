Namespace OblaLix
Public Class ImageListFunctions
    Public Function AddCenteredImage(ByVal list As ImageList, ByVal image As Image)

        Dim bmp As New Bitmap(list.ImageSize.Width, list.ImageSize.Height)

        Dim gr As Graphics = Graphics.FromImage(bmp)

        'Size of the image to draw
        Dim drawSize As Size = image.Size

        If drawSize.Width > list.ImageSize.Width Or drawSize.Height > list.ImageSize.Height Then

            'Bigger than the ImageSize, so need to be resized
            Dim kx As Double = list.ImageSize.Width / drawSize.Width
            Dim ky As Double = list.ImageSize.Height / drawSize.Height

            'Always use the smallest scale so the entire image fits inside
            '(most probably the nearest square in a treeview)
            Dim k As Double = Math.Min(kx, ky)
            drawSize = New Size(CInt(k * drawSize.Width), CInt(k * drawSize.Height))

        End If

        'Setup position of image so that it's centre matches the centre of the bitmap
        Dim rect As New Rectangle((list.ImageSize.Width - drawSize.Width) / 2, _
                                    (list.ImageSize.Height - drawSize.Height) / 2, _
                                    drawSize.Width, drawSize.Height)

        'Draw the image centred in the bitmap
        gr.DrawImage(image, rect)
        gr.Dispose()

        'Add the new image to the list
        list.Images.Add(bmp)

        Return list

    End Function
End Class
End Namespace
