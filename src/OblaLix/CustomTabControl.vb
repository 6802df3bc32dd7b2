' Draws a vertical, left-side tab strip by hand instead of using the stock TabControl rendering.
' The constructor turns on user painting and fixed-size tabs, and CreateHandle forces left
' alignment. OnPaint composes every tab off-screen in two passes. The first pass paints selected
' and plain tabs, and the second repaints unselected ones, with a hover colour where it applies.
' The mouse handlers keep tbhoverindex current and invalidate the control, so each pointer move
' triggers a full repaint.
Namespace OblaLix
Public Class CustomTabControl
    Inherits TabControl

    ''' <summary>
    ''' Index of the tab under the pointer, or -1 for none; the mouse handlers write it and OnPaint
    ''' reads it.
    ''' </summary>
    Private tbhoverindex As Integer

    Public Sub New()
        tbhoverindex = -1
        ' UserPaint hands all drawing to OnPaint; AllPaintingInWmPaint skips the separate
        ' background erase.
        SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.UserPaint, True)
        DoubleBuffered = True
        ' Fixed mode gives every tab the same ItemSize, so GetTabRect returns equal rectangles for
        ' the paint loops.
        sizemode = TabSizeMode.Fixed
        ItemSize = New Size(28, 108)
    End Sub

    Protected Overrides Sub CreateHandle()
        MyBase.CreateHandle()
        Me.Alignment = TabAlignment.Left
        Me.Appearance = TabAppearance.Normal

    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        ' Everything is drawn into this bitmap first, then copied to the screen in one DrawImage
        ' call.
        Dim bg As New Bitmap(Me.Width, Me.Height)
        Dim g As Graphics = Graphics.FromImage(bg)
        Dim pnb As Pen = New Pen(Brushes.Gold)
        Dim solid As SolidBrush = New SolidBrush(SystemColors.Control)
        ' With no tabs SelectedTab is Nothing, and the resulting exception is swallowed so
        ' painting continues.
        Try
            Me.SelectedTab.BackColor = SystemColors.Control
        Catch
        End Try
        g.Clear(Color.White)

        For i As Integer = 0 To (TabCount - 1)
            Dim rect As Rectangle = Me.GetTabRect(i)
            Dim rectb As Rectangle = Me.GetTabRect(i)
            If i = SelectedIndex Then
                g.FillRectangle(Brushes.Black, rect)
                g.DrawRectangle(pnb, rect)
                g.DrawRectangle(pnb, rectb)
            Else
                g.FillRectangle(solid, rect)
                g.DrawRectangle(pnb, rect)
            End If
            g.DrawString(Me.TabPages(i).Text, Me.Font, If(i = SelectedIndex, Brushes.White, Brushes.Black), rect, New StringFormat With {
                    .Alignment = StringAlignment.Center,
                    .LineAlignment = StringAlignment.Center
                })
        Next

        ' This pass paints over unselected tabs, so the hover colour replaces the first pass; the
        ' selected tab keeps its black fill and its white label.
        For t As Integer = 0 To (TabCount - 1)
            Dim t_rect As Rectangle = Me.GetTabRect(t)
            Dim t_rectb As Rectangle = Me.GetTabRect(t)

            If Not SelectedIndex = t Then
                If tbhoverindex = t Then
                    g.FillRectangle(Brushes.Silver, t_rect)
                    g.DrawRectangle(pnb, t_rectb)
                Else
                    g.FillRectangle(solid,
                    t_rect)
                    g.DrawRectangle(pnb, t_rectb)
                End If
            End If
            ' Labels are drawn again for every tab because this pass's fills cover the text drawn
            ' in the first pass.
            g.DrawString(Me.TabPages(t).Text, Me.Font, If(SelectedIndex = t, Brushes.White, Brushes.Black), t_rect, New StringFormat With {
                    .Alignment = StringAlignment.Center,
                    .LineAlignment = StringAlignment.Center
                })
        Next
        e.Graphics.DrawImage(bg, 0, 0)
        g.Dispose()
        bg.Dispose()
        pnb.Dispose()
        solid.Dispose()
        ' The base call comes after drawing, so Paint subscribers draw on top of the tabs.
        MyBase.OnPaint(e)
    End Sub

    Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
        ' The index is reset before searching, so a point outside every tab leaves it at -1. For
        ' example, a point inside the second tab's rectangle sets it to 1 and stops the loop.
        tbhoverindex = -1
        For i As Integer = 0 To Me.TabPages.Count - 1
            Dim t_hover As Rectangle = Me.GetTabRect(i)
            If t_hover.Contains(e.Location) Then
                tbhoverindex = i
                Exit For
            End If
        Next
        Me.Invalidate()
        MyBase.OnMouseMove(e)
    End Sub

    Protected Overrides Sub OnMouseLeave(ByVal e As EventArgs)
        ' Clearing the index here stops a tab from staying silver after the pointer leaves.
        tbhoverindex = -1
        Me.Invalidate()
        MyBase.OnMouseLeave(e)
    End Sub

End Class
End Namespace
