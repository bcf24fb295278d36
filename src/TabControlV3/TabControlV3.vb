Public Class TabControlV3
    Inherits TabControl

    Sub New()
        ' Opaque skips the background erase and UserPaint routes all drawing through OnPaint, so
        ' the black fill in OnPaint must cover the whole control.
        Me.SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.ResizeRedraw Or ControlStyles.UserPaint Or ControlStyles.Opaque, True)
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)
        Dim ControlRect As New Rectangle(0, 0, Width, Height)
        Dim backBrush As Brush = New SolidBrush(Color.Black)

        e.Graphics.FillRectangle(backBrush, ControlRect)
        backBrush.Dispose()

        ' Painting from the last tab to the first puts lower-index tabs over their right
        ' neighbours where they overlap.
        For i As Integer = TabPages.Count - 1 To 0 Step -1
            If Not SelectedIndex = i Then
                Dim tabRect As Rectangle = GetTabRect(i)
                Dim tabRect2 As Rectangle = GetTabRect(i)
                Dim tabRect3 As Rectangle = GetTabRect(i)
                Dim tabRect4 As Rectangle = GetTabRect(i)
                Dim Fuente As New Font("Arial", 8)

                tabRect = New Rectangle(tabRect.X, tabRect.Y, tabRect.Width, tabRect.Height)
                Dim myLinearGradientBrush2 As New Drawing2D.LinearGradientBrush(tabRect, Color.DarkGray, Color.Black, 90.0F, True)

                ' The lighter top band is 1/2.5 of the tab height, for example 22 / 2.5 = 8.8,
                ' which becomes 9 px.
                tabRect2 = New Rectangle(tabRect2.X, tabRect2.Y, tabRect2.Width, CInt(tabRect2.Height / 2.5))
                Dim myLinearGradientBrush As New Drawing2D.LinearGradientBrush(tabRect2, Color.Gray, Color.DarkGray, 90.0F, True)

                ' The 16x16 square ends 3 px inside the right edge, so a tab at X=0 with width 80
                ' gets the square at X=61.
                tabRect3 = New Rectangle(tabRect3.X + tabRect.Width - 19, tabRect3.Y + 2, 16, 16)
                Dim myLinearGradientBrush3 As New Drawing2D.LinearGradientBrush(tabRect3, Color.Gray, Color.DarkRed, 90.0F, True)

                e.Graphics.FillRectangle(myLinearGradientBrush2, tabRect)
                e.Graphics.FillRectangle(myLinearGradientBrush, tabRect2)
                e.Graphics.FillRectangle(myLinearGradientBrush3, tabRect3)
                e.Graphics.DrawString(TabPages(i).Text, Fuente, Brushes.White, tabRect.X, tabRect.Y + 1)
                Fuente.Dispose()
                myLinearGradientBrush.Dispose()
                myLinearGradientBrush2.Dispose()
                myLinearGradientBrush3.Dispose()

            End If
        Next

        ' The selected tab is drawn after the loop so it sits on top of every other tab;
        ' SelectedIndex is -1 when there is no selection.
        If Not SelectedIndex = -1 Then
            Dim tabRect As Rectangle = GetTabRect(SelectedIndex)
            Dim tabRect2 As Rectangle = GetTabRect(SelectedIndex)
            Dim tabRect3 As Rectangle = GetTabRect(SelectedIndex)
            Dim Fuente As New Font("Arial", 8)

            tabRect = New Rectangle(tabRect.X, tabRect.Y, tabRect.Width, tabRect.Height)
            Dim myLinearGradientBrush2 As New Drawing2D.LinearGradientBrush(tabRect, Color.Gray, Color.Black, 90.0F, True)

            tabRect2 = New Rectangle(tabRect2.X, tabRect2.Y, tabRect2.Width, CInt(tabRect2.Height / 2.5))
            Dim myLinearGradientBrush As New Drawing2D.LinearGradientBrush(tabRect2, Color.White, Color.Gray, 90.0F, True)

            tabRect3 = New Rectangle(tabRect3.X + tabRect.Width - 19, tabRect3.Y + 2, 16, 16)
            Dim myLinearGradientBrush3 As New Drawing2D.LinearGradientBrush(tabRect3, Color.White, Color.Red, 90.0F, True)

            e.Graphics.FillRectangle(myLinearGradientBrush2, tabRect)
            e.Graphics.FillRectangle(myLinearGradientBrush, tabRect2)
            e.Graphics.FillRectangle(myLinearGradientBrush3, tabRect3)
            e.Graphics.DrawString(TabPages(SelectedIndex).Text, Fuente, Brushes.White, tabRect.X, tabRect.Y + 1)
            Fuente.Dispose()
            myLinearGradientBrush.Dispose()
            myLinearGradientBrush2.Dispose()
            myLinearGradientBrush3.Dispose()
        End If
    End Sub


    Protected Overrides Sub OnDrawItem(ByVal e As System.Windows.Forms.DrawItemEventArgs)
        MyBase.OnDrawItem(e)
        Dim backBrush As Brush = New SolidBrush(Color.Black)
        Dim tabRect As Rectangle = GetTabRect(e.Index) 'get the bounds of the tab being drawn.

        e.Graphics.FillRectangle(backBrush, tabRect)
        backBrush.Dispose()

    End Sub
End Class
