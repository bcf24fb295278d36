''' <summary>
''' A TabControlV3 with three pages is rendered to a bitmap on the UI thread with the middle tab
''' selected. The test then checks that points away from the tabs are pure black. It also compares
''' the 16x16 square just inside the right end of each tab, spanning Right-19 to Right-4 and Y+2 to
''' Y+17. SquareRedness averages red minus the mean of green and blue over those 256 pixels, so a
''' pure red pixel scores 255 and any grey scores 0. The selected tab's square must score more than
''' 30 above the first tab's square.
''' </summary>
Public Class TabControlV3Tests
    ''' <summary>Mean of red over the other channels inside a tab's 16x16 square.</summary>
    Private Shared Function SquareRedness(drawn As Bitmap, tab As Rectangle) As Double
        Dim sum As Double = 0
        For x = tab.Right - 19 To tab.Right - 4
            For y = tab.Y + 2 To tab.Y + 17
                Dim c = drawn.GetPixel(x, y)
                sum += c.R - (CInt(c.G) + c.B) / 2
            Next
        Next
        Return sum / 256
    End Function

    <Fact>
    Public Sub PaintsBlackControlAndRedderSquareOnSelectedTab()
        Dim shot = OnUi(Function()
                            Dim form As New Form With {.ClientSize = New Size(400, 200)}
                            Dim tabs As New TabControlV3.TabControlV3 With {.Dock = DockStyle.Fill}
                            tabs.TabPages.Add("First")
                            tabs.TabPages.Add("Second")
                            tabs.TabPages.Add("Third")
                            form.Controls.Add(tabs)
                            form.Show()
                            tabs.SelectedIndex = 1
                            Dim drawn As New Bitmap(tabs.Width, tabs.Height)
                            tabs.DrawToBitmap(drawn, New Rectangle(Point.Empty, tabs.Size))
                            Dim tabRects = {tabs.GetTabRect(0), tabs.GetTabRect(1)}
                            form.Close()
                            Return Tuple.Create(drawn, tabRects)
                        End Function)
        Dim bitmap = shot.Item1
        Assert.Equal(Color.Black.ToArgb(), bitmap.GetPixel(200, 100).ToArgb())
        Assert.Equal(Color.Black.ToArgb(), bitmap.GetPixel(5, 190).ToArgb())
        Assert.True(SquareRedness(bitmap, shot.Item2(1)) > SquareRedness(bitmap, shot.Item2(0)) + 30)
    End Sub
End Class
