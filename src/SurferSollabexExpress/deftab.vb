Imports Awesomium.Core
Imports System.Net
Imports System.IO
Public NotInheritable Class deftab
    Dim currenthost As String
    Private Sub deftab_Resize(sender As System.Object, e As System.EventArgs) Handles Me.Resize
        ' The address box is the toolstrip's size minus a size kept in settings, so it grows and
        ' shrinks with the tab.
        adcmbo.Size = ToolStrip1.Size - My.Settings.adcmboredsize
    End Sub

    Private Sub butgo_Click(sender As System.Object, e As System.EventArgs) Handles butgo.Click
        If adcmbo.Text.Contains(".com") Or adcmbo.Text.Contains(".net") Or adcmbo.Text.Contains(".org") Then
            Try
                WebBrowser1.Source = New Uri(adcmbo.Text)
            Catch ex As UriFormatException When Uri.TryCreate("https://" + adcmbo.Text, UriKind.Absolute, Nothing)
                WebBrowser1.Source = New Uri("https://" + adcmbo.Text)
                ' The prefix is also written back to the box, so the user sees the address that
                ' was loaded.
                adcmbo.Text = "https://" + adcmbo.Text
            Catch ex As UriFormatException
                ' Text such as "learn .net fast" is no address, so it is searched for.
                WebBrowser1.Source = New Uri("https://www.google.ae/?gfe_rd=ctrl&ei=Jw04U87eMYPf8geaxoCwCg&gws_rd=cr#q=" + Uri.EscapeDataString(adcmbo.Text))
            End Try
        Else
            WebBrowser1.Source = New Uri("https://www.google.ae/?gfe_rd=ctrl&ei=Jw04U87eMYPf8geaxoCwCg&gws_rd=cr#q=" + Uri.EscapeDataString(adcmbo.Text))

        End If

    End Sub
    Private Sub butrefresh_Click(sender As System.Object, e As System.EventArgs) Handles butrefresh.Click
        WebBrowser1.Refresh()
    End Sub
    Private Sub butstop_Click(sender As System.Object, e As System.EventArgs) Handles butstop.Click
        WebBrowser1.Stop()
        webprogress.Visible = False
    End Sub
    Private Sub butback_Click(sender As System.Object, e As System.EventArgs) Handles butback.Click
        ' Any error GoBack raises is ignored and the click does nothing.
        On Error GoTo L0
        WebBrowser1.GoBack()
L0:
    End Sub
    Private Sub butforward_Click(sender As System.Object, e As System.EventArgs) Handles butforward.Click
        WebBrowser1.GoForward()
    End Sub
    
    Private Sub adcmbo_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles adcmbo.KeyPress
        ' Enter arrives as character 13. The steps match butgo_Click, but the search goes to a
        ' different search URL.
        If e.KeyChar = Convert.ToChar(Keys.Enter) Then
            If adcmbo.Text.Contains(".com") Or adcmbo.Text.Contains(".net") Or adcmbo.Text.Contains(".org") Then
                Try
                    WebBrowser1.Source = New Uri(adcmbo.Text)
                Catch ex As UriFormatException When Uri.TryCreate("https://" + adcmbo.Text, UriKind.Absolute, Nothing)
                    WebBrowser1.Source = New Uri("https://" + adcmbo.Text)
                    adcmbo.Text = "https://" + adcmbo.Text
                Catch ex As UriFormatException
                    WebBrowser1.Source = New Uri("https://www.google.com/search?q=" + Uri.EscapeDataString(adcmbo.Text))
                End Try
            Else
                WebBrowser1.Source = New Uri("https://www.google.com/search?q=" + Uri.EscapeDataString(adcmbo.Text))
            End If
        End If
    End Sub

    Private Sub WebBrowser1_DocumentReady(sender As System.Object, e As Awesomium.Core.DocumentReadyEventArgs) Handles WebBrowser1.DocumentReady
        On Error GoTo L0
        ' The icon is fetched only when the host changes, and a host whose icon fails is not asked
        ' again: L0 sets currenthost too.
        If WebBrowser1.Source.Host <> currenthost Then
            ' The icon is always requested over http from the site root, whatever scheme the page
            ' itself uses.
            Dim myimagelink As String = "http://" + WebBrowser1.Source.Host + "/favicon.ico"

            Dim Request As WebRequest = WebRequest.Create(myimagelink)
            Dim Response As HttpWebResponse = Request.GetResponse
            Dim ResponseStream As Stream = Response.GetResponseStream
            Dim IconImage As Drawing.Image = Drawing.Bitmap.FromStream(ResponseStream)
            frmMain.tabimage.Images.Add(WebBrowser1.Source.Host, IconImage)
            ' An open response holds one of the two connections a host gets.
            Response.Close()
            CType(Me.Parent, TabPage).ImageKey = WebBrowser1.Source.Host
            currenthost = WebBrowser1.Source.Host
        End If
L1:
        ' Runs after every ready page, whether the icon was fetched or not.
        adcmbo.Text = WebBrowser1.Source.ToString
        Me.Parent.Text = WebBrowser1.Title
        frmMain.Text = WebBrowser1.Title + " - Surfer Sollabex Express"
        adcmbo.URL = WebBrowser1.Source

        webprogress.Visible = False
        Exit Sub
' Reached when the icon cannot be fetched or read; the page is then shown as ready from L1.
L0:
        ' Falls back to the image at index 1 in the tab control's image list.
        CType(Me.Parent, TabPage).ImageIndex = 1
        currenthost = WebBrowser1.Source.Host
        Resume L1

    End Sub

    Private Sub WebBrowser1_LoadingFrame(sender As System.Object, e As Awesomium.Core.LoadingFrameEventArgs) Handles WebBrowser1.LoadingFrame
        webprogress.Visible = True
        Dim b As Integer
        With webprogress
            .Minimum = 0
            .Maximum = 50
            .Step = 5
        End With

        ' Steps b through 0, 5, … 50, which is 11 values. Each waits 35 ms, so the handler holds
        ' its thread for about 385 ms per frame load.
        For b = 0 To webprogress.Maximum Step webprogress.Step
            webprogress.Value = b
            System.Threading.Thread.Sleep(35)
        Next
    End Sub

    Private Sub WebBrowser1_ShowCreatedWebView(sender As System.Object, e As Awesomium.Core.ShowCreatedWebViewEventArgs) Handles WebBrowser1.ShowCreatedWebView

        frmMain.addtab(True, True)
        ' The code sets the source on the tab third from the end. The cast expects that tab's
        ' first control to hold a WebControl as its first child, and throws InvalidCastException
        ' if it does not.
        CType(frmMain.tabs.TabPages(frmMain.tabs.TabPages.Count - 3).Controls(0).Controls(0), Awesomium.Windows.Forms.WebControl).Source = e.TargetURL()


    End Sub

    Private Sub AboutUsToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles AboutUsToolStripMenuItem.Click
        About.Show()
    End Sub
End Class
