Namespace OblaLix
Public Class CustomTabControlTests
    <Fact>
    Public Sub TheSelectedTabsLabelStandsOutFromItsBlackFill()
        Using tabs As New CustomTabControl With {.Size = New Size(300, 300)}
            tabs.TabPages.Add("Photos")
            tabs.TabPages.Add("Music")
            ' CreateControl creates the handle, so the tab rectangles and the drawn image come
            ' from a laid-out control.
            tabs.CreateControl()
            Using picture As New Bitmap(tabs.Width, tabs.Height)
                tabs.DrawToBitmap(picture, New Rectangle(0, 0, tabs.Width, tabs.Height))
                Dim selected As Rectangle = tabs.GetTabRect(tabs.SelectedIndex)
                ' Inflate(-3, -3) trims 3 pixels from every side, so a 60x20 tab rectangle becomes
                ' 54x14 and the tab border is left out of the count.
                selected.Inflate(-3, -3)
                Dim lightPixels As Integer = 0
                For x As Integer = selected.Left To selected.Right - 1
                    For y As Integer = selected.Top To selected.Bottom - 1
                        ' GetBrightness ranges from 0 to 1, so any pixel above 0.5 is far lighter
                        ' than the dark tab fill.
                        If picture.GetPixel(x, y).GetBrightness() > 0.5 Then lightPixels += 1
                    Next
                Next
                Assert.True(lightPixels > 0)
            End Using
        End Using
    End Sub
End Class
End Namespace
