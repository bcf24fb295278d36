''' <summary>
''' Draws a tab strip entirely by hand in a black, gradient style. The constructor turns on user
''' painting, so OnPaint covers the whole control: a black fill first, then every unselected tab
''' from last to first, then the selected tab last so it overlaps its neighbours. Each tab gets a
''' vertical gradient body, a lighter band over its upper part, a 16×16 square near its right edge
''' and its caption in white Arial 8. OnDrawItem only fills one tab's bounds with black.
''' </summary>
Public Class TabControlV3
    Inherits TabControl

    Sub New()
        ' With Opaque and UserPaint set, the system draws no background, so OnPaint must cover
        ' every pixel itself.
        Me.SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.ResizeRedraw Or ControlStyles.UserPaint Or ControlStyles.Opaque, True)
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)
        ' Spans the whole control, so the black fill below hides anything left from earlier
        ' frames.
        Dim ControlRect As New Rectangle(0, 0, Width, Height)
        Dim backBrush As Brush = New SolidBrush(Color.Black)

        e.Graphics.FillRectangle(backBrush, ControlRect)
        backBrush.Dispose()

        ' Walks backwards and skips the selected tab, which is drawn after the loop so it ends up
        ' on top.
        For i As Integer = TabPages.Count - 1 To 0 Step -1
            If Not SelectedIndex = i Then
                Dim tabRect As Rectangle = GetTabRect(i)
                Dim topBandRect As Rectangle = GetTabRect(i)
                Dim squareRect As Rectangle = GetTabRect(i)
                Dim Fuente As New Font("Arial", 8)

                Dim tabBrush As New Drawing2D.LinearGradientBrush(tabRect, Color.DarkGray, Color.Black, 90.0F, True)

                ' The band is the tab height divided by 2.5 and rounded by CInt: a 22-pixel tab
                ' gives 8.8, so the band is 9 pixels.
                topBandRect = New Rectangle(topBandRect.X, topBandRect.Y, topBandRect.Width, CInt(topBandRect.Height / 2.5))
                Dim topBandBrush As New Drawing2D.LinearGradientBrush(topBandRect, Color.Gray, Color.DarkGray, 90.0F, True)

                ' Puts the square 19 pixels in from the tab's right edge and 2 below its top. At X
                ' 10 with width 100, the square spans 91 to 107, leaving a 3-pixel margin.
                squareRect = New Rectangle(squareRect.X + tabRect.Width - 19, squareRect.Y + 2, 16, 16)
                Dim squareBrush As New Drawing2D.LinearGradientBrush(squareRect, Color.Gray, Color.DarkRed, 90.0F, True)

                e.Graphics.FillRectangle(tabBrush, tabRect)
                e.Graphics.FillRectangle(topBandBrush, topBandRect)
                e.Graphics.FillRectangle(squareBrush, squareRect)
                e.Graphics.DrawString(TabPages(i).Text, Fuente, Brushes.White, tabRect.X, tabRect.Y + 1)
                Fuente.Dispose()
                topBandBrush.Dispose()
                tabBrush.Dispose()
                squareBrush.Dispose()

            End If
        Next

        ' SelectedIndex is -1 when nothing is selected, as with no pages.
        If Not SelectedIndex = -1 Then
            Dim tabRect As Rectangle = GetTabRect(SelectedIndex)
            Dim topBandRect As Rectangle = GetTabRect(SelectedIndex)
            Dim squareRect As Rectangle = GetTabRect(SelectedIndex)
            Dim Fuente As New Font("Arial", 8)

            Dim tabBrush As New Drawing2D.LinearGradientBrush(tabRect, Color.Gray, Color.Black, 90.0F, True)

            topBandRect = New Rectangle(topBandRect.X, topBandRect.Y, topBandRect.Width, CInt(topBandRect.Height / 2.5))
            Dim topBandBrush As New Drawing2D.LinearGradientBrush(topBandRect, Color.White, Color.Gray, 90.0F, True)

            squareRect = New Rectangle(squareRect.X + tabRect.Width - 19, squareRect.Y + 2, 16, 16)
            Dim squareBrush As New Drawing2D.LinearGradientBrush(squareRect, Color.White, Color.Red, 90.0F, True)

            e.Graphics.FillRectangle(tabBrush, tabRect)
            e.Graphics.FillRectangle(topBandBrush, topBandRect)
            e.Graphics.FillRectangle(squareBrush, squareRect)
            e.Graphics.DrawString(TabPages(SelectedIndex).Text, Fuente, Brushes.White, tabRect.X, tabRect.Y + 1)
            Fuente.Dispose()
            topBandBrush.Dispose()
            tabBrush.Dispose()
            squareBrush.Dispose()
        End If
    End Sub


    Protected Overrides Sub OnDrawItem(ByVal e As System.Windows.Forms.DrawItemEventArgs)
        MyBase.OnDrawItem(e)
        Dim backBrush As Brush = New SolidBrush(Color.Black)
        ' Fills only this tab's bounds, with no caption or gradient.
        Dim tabRect As Rectangle = GetTabRect(e.Index) 'get the bounds of the tab being drawn.

        e.Graphics.FillRectangle(backBrush, tabRect)
        backBrush.Dispose()

    End Sub
End Class
