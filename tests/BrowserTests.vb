Imports System.IO
Imports System.Reflection
Imports System.Text
Imports Awesomium.Windows.Forms
Imports Surfer_Sollabex_Express

''' <summary>The browser tab's work, through frmMain's default instance as the program opens it.</summary>
Public Class BrowserTests
    ''' <summary>
    ''' Home is typed with its http scheme and must come back unchanged as the tab's Source. The
    ''' same path typed without a scheme comes back with https instead.
    ''' </summary>
    Private Const Home = "http://www.example.com/index.html"
    Private Const Second = "http://www.example.com/second.html"
    ''' <summary>
    ''' Built once, the first time the class is used, and shared by every test here. Tests that
    ''' change its Bodies or Delay put them back, so later tests see the original pages.
    ''' </summary>
    Private Shared ReadOnly Site As PageServer = StartSite()

    ''' <summary>Pages of www.example.com, which stubs/start.sh points at this machine.</summary>
    Private Shared Function StartSite() As PageServer
        ' The wildcard host on port 80 answers requests for the example host made over plain http
        ' with no port given.
        Dim site As New PageServer("http://*:80/")
        ' The first link is rooted and opens in place. The second has a blank target and is
        ' relative: resolved against the index page it gives the third page's address, which the
        ' new-tab test expects.
        site.Bodies("/index.html") = Encoding.UTF8.GetBytes("<html><head><title>Example Home</title></head><body>" &
            "<a href=""/second.html"">Second</a> <a href=""third.html"" target=""_blank"">Third</a></body></html>")
        ' These pages hold only a title, and that title becomes the tab's text once the page is
        ' ready.
        site.Bodies("/second.html") = Encoding.UTF8.GetBytes("<html><head><title>Second Page</title></head></html>")
        site.Bodies("/third.html") = Encoding.UTF8.GetBytes("<html><head><title>Third Page</title></head></html>")
        site.Bodies("/favicon.ico") = Favicon()
        Return site
    End Function

    ''' <summary>
    ''' Encodes a blank 16x16 bitmap as PNG bytes, so the host serves a decodable image as its icon.
    ''' </summary>
    Private Shared Function Favicon() As Byte()
        Using icon As New Bitmap(16, 16), png As New MemoryStream()
            icon.Save(png, Imaging.ImageFormat.Png)
            ' ToArray runs before End Using disposes the stream, so the bytes survive the
            ' disposal.
            Return png.ToArray()
        End Using
    End Function

    ''' <summary>
    ''' Every browser test works on this one default window, so tabs opened by earlier tests stay
    ''' open in it.
    ''' </summary>
    Private Shared Function Main() As frmMain
        Return OnUi(Function()
                        Dim shown = Global.Surfer_Sollabex_Express.My.MyProject.Forms.frmMain
                        ' The first Show raises Load, whose addtab call creates the browsing page
                        ' at index 0 that FirstTab uses.
                        If Not shown.Visible Then shown.Show()
                        Return shown
                    End Function)
    End Function

    ''' <summary>A new browsing tab, as addtab places it: third from the end.</summary>
    Private Shared Function NewTab() As deftab
        Dim window = Main()
        Return OnUi(Function()
                        window.addtab(True, True)
                        ' addtab inserts before the Mailer and Download pages. With the pages
                        ' [first, new, Mailer, Download], Count is 4 and the new page sits at
                        ' index 4 - 3 = 1.
                        Return CType(window.tabs.TabPages(window.tabs.TabPages.Count - 3).Controls(0), deftab)
                    End Function)
    End Function

    Private Shared Function FirstTab() As deftab
        Dim window = Main()
        Return OnUi(Function()
                        ' Index 0 always holds the page that Load created. The first insert goes
                        ' to index Count - 2 = 0, and every later insert goes to an index of at
                        ' least 1.
                        window.tabs.SelectedIndex = 0
                        Return CType(window.tabs.TabPages(0).Controls(0), deftab)
                    End Function)
    End Function

    Private Shared Function Web(tab As deftab) As WebControl
        ' Relies on the WebControl being deftab's first child control.
        Return CType(tab.Controls(0), WebControl)
    End Function

    ''' <summary>Does the action on the UI thread and waits until the tab's page is ready.</summary>
    Private Shared Sub Ready(tab As deftab, action As Action)
        Dim done = False
        ' The handler is kept in a variable so that the same delegate can be removed afterwards; a
        ' second lambda would be a different delegate.
        Dim handler As EventHandler(Of Awesomium.Core.DocumentReadyEventArgs) = Sub() done = True
        OnUi(Sub()
                 ' Subscribing before the action runs, in the same UI call, means no DocumentReady
                 ' from this load can be missed.
                 AddHandler Web(tab).DocumentReady, handler
                 action()
             End Sub)
        ' A failed load still counts as ready, because WebControl raises DocumentReady on error
        ' too. A stopped load never does, so it would fail here.
        Assert.True(WaitFor(Function() done), "the page did not get ready")
        ' Removing the handler keeps handlers from piling up on a tab that several tests reuse.
        OnUi(Sub() RemoveHandler Web(tab).DocumentReady, handler)
    End Sub

    Private Shared Sub Go(tab As deftab, address As String)
        Ready(tab, Sub()
                       tab.adcmbo.Text = address
                       tab.butgo.PerformClick()
                   End Sub)
    End Sub

    Private Shared Sub PressEnter(tab As deftab, address As String)
        Ready(tab, Sub()
                       tab.adcmbo.Text = address
                       ' OnKeyPress is protected, so reflection invokes it on the address box's
                       ' inner TextBox. ChrW(Keys.Enter) is the carriage return (13) that pressing
                       ' Enter delivers.
                       GetType(Control).GetMethod("OnKeyPress", BindingFlags.NonPublic Or BindingFlags.Instance).
                           Invoke(tab.adcmbo.TextBox, {New KeyPressEventArgs(ChrW(Keys.Enter))})
                   End Sub)
    End Sub

    Private Shared Function Source(tab As deftab) As String
        ' Source is Nothing before the first load, so call this only after a Go or Ready on the
        ' tab.
        Return OnUi(Function() Web(tab).Source.ToString())
    End Function

    <Fact>
    Public Sub GoLoadsAddressesAndSearchesOtherText()
        Dim tab = FirstTab()
        Go(tab, Home)
        Assert.Equal(Home, Source(tab))
        ' Text without a scheme is loaded over https, and the address box is rewritten to show
        ' that full address.
        Go(tab, "www.example.com/second.html")
        Assert.Equal("https://www.example.com/second.html", Source(tab))
        Assert.Equal("https://www.example.com/second.html", OnUi(Function() tab.adcmbo.Text))
        Go(tab, "cheap flights")
        ' The expected address goes through Uri so that it is normalised the same way as
        ' Source.ToString. The Go button's search address differs from the one that Enter builds
        ' in the next test.
        Assert.Equal(New Uri("https://www.google.ae/?gfe_rd=ctrl&ei=Jw04U87eMYPf8geaxoCwCg&gws_rd=cr#q=cheap flights").ToString(), Source(tab))
        Go(tab, "learn .net fast")
        Assert.Equal(New Uri("https://www.google.ae/?gfe_rd=ctrl&ei=Jw04U87eMYPf8geaxoCwCg&gws_rd=cr#q=learn .net fast").ToString(), Source(tab))
    End Sub

    <Fact>
    Public Sub EnterInTheAddressBoxLoadsAddressesAndSearchesOtherText()
        Dim tab = FirstTab()
        PressEnter(tab, Second)
        Assert.Equal(Second, Source(tab))
        PressEnter(tab, "www.example.com/index.html")
        Assert.Equal("https://www.example.com/index.html", OnUi(Function() tab.adcmbo.Text))
        PressEnter(tab, "cheap flights")
        ' Enter builds a different search address from the Go button for the same words.
        Assert.Equal(New Uri("https://www.google.com/search?q=cheap flights").ToString(), Source(tab))
        PressEnter(tab, "learn .net fast")
        Assert.Equal(New Uri("https://www.google.com/search?q=learn .net fast").ToString(), Source(tab))
    End Sub

    <Fact>
    Public Sub ReadyPageShowsAddressTitleAndFavicon()
        ' A fresh tab, so the title and icon checked below can come only from this load.
        Dim tab = NewTab()
        Dim page = OnUi(Function() CType(tab.Parent, TabPage))
        Go(tab, Second)
        Assert.Equal(Second, OnUi(Function() tab.adcmbo.Text))
        Assert.Equal(Second, OnUi(Function() tab.adcmbo.URL.ToString()))
        Assert.Equal("Second Page", OnUi(Function() page.Text))
        ' The window's caption is the page title followed by the program's suffix.
        Assert.Equal("Second Page - Surfer Sollabex Express", OnUi(Function() Main().Text))
        ' The icon is stored in tabimage under the host name, and the page refers to it by that
        ' key.
        Assert.Equal("www.example.com", OnUi(Function() page.ImageKey))
        Assert.True(OnUi(Function() Main().tabimage.Images.ContainsKey("www.example.com")))
        Assert.False(OnUi(Function() tab.webprogress.Visible))

        ' Without an icon the page is shown as ready all the same, and the host is not asked again.
        tab = NewTab()
        page = OnUi(Function() CType(tab.Parent, TabPage))
        ' The removed icon is kept so that it can be put back, because Site is shared with later
        ' tests.
        Dim icon As Byte() = Nothing
        Site.Bodies.TryRemove("/favicon.ico", icon)
        Go(tab, Home)
        Site.Bodies("/favicon.ico") = icon
        ' With no icon served, the page falls back to image index 1.
        Assert.Equal(1, OnUi(Function() page.ImageIndex))
        Assert.Equal(Home, OnUi(Function() tab.adcmbo.Text))
        Assert.Equal("Example Home", OnUi(Function() page.Text))
        Assert.False(OnUi(Function() tab.webprogress.Visible))
        Go(tab, Second)
        ' The icon was put back before this load, so index 1 here shows that the host's icon was
        ' not fetched again.
        Assert.Equal(1, OnUi(Function() page.ImageIndex))
    End Sub

    <Fact>
    Public Sub ProgressShowsWhileLoadingAndStopHidesIt()
        Dim tab = FirstTab()
        Go(tab, Home)
        Site.Delay = 3000
        Try
            ' Clicking and reading Visible in one UI call checks the progress bar before the slow
            ' load can finish.
            Assert.True(OnUi(Function()
                                 tab.adcmbo.Text = Second
                                 tab.butgo.PerformClick()
                                 Return tab.webprogress.Visible
                             End Function))
            ' Stop cancels the load, and a cancelled load raises no DocumentReady, which is why
            ' Ready is not used here.
            OnUi(Sub() tab.butstop.PerformClick())
            Assert.False(OnUi(Function() tab.webprogress.Visible))
            ' Sleeping 3500 ms outlasts the 3000 delay. The unchanged title then shows that the
            ' cancelled load never replaced the shown page.
            Threading.Thread.Sleep(3500)
            Assert.Equal("Example Home", OnUi(Function() tab.Parent.Text))
        Finally
            ' Finally resets the delay even when an assertion fails.
            Site.Delay = 0
        End Try
    End Sub

    <Fact>
    Public Sub BackForwardAndRefreshMoveThroughTheHistory()
        Dim tab = FirstTab()
        Go(tab, Home)
        Go(tab, Second)
        ' Back reloads the earlier entry: WebControl's history is [Home, Second] and its place
        ' moves from 1 to 0.
        Ready(tab, Sub() tab.butback.PerformClick())
        Assert.Equal(Home, Source(tab))
        Assert.Equal("Example Home", OnUi(Function() tab.Parent.Text))
        Ready(tab, Sub() tab.butforward.PerformClick())
        Assert.Equal(Second, Source(tab))
        Dim original = Site.Bodies("/second.html")
        ' Swapping the body makes the title change prove that Refresh fetched the page again.
        Site.Bodies("/second.html") = Encoding.UTF8.GetBytes("<title>Second Page, again</title>")
        Ready(tab, Sub() tab.butrefresh.PerformClick())
        Assert.Equal("Second Page, again", OnUi(Function() tab.Parent.Text))
        Site.Bodies("/second.html") = original
    End Sub

    <Fact>
    Public Sub BlankTargetLinkOpensANewTabThirdFromTheEnd()
        Dim tab = FirstTab()
        Go(tab, Home)
        Dim window = Main()
        Dim count = OnUi(Function() window.tabs.TabPages.Count)
        OnUi(Sub()
                 Dim link = Web(tab).Controls(0).Controls.OfType(Of LinkLabel)().Single(Function(l) l.Text = "Third")
                 ' OnLinkClicked is protected, so reflection runs it with the link's first Link.
                 ' This calls the handler that ShowLink attached, and the blank target raises
                 ' ShowCreatedWebView.
                 GetType(LinkLabel).GetMethod("OnLinkClicked", BindingFlags.NonPublic Or BindingFlags.Instance).
                     Invoke(link, {New LinkLabelLinkClickedEventArgs(link.Links(0))})
             End Sub)
        Assert.Equal(count + 1, OnUi(Function() window.tabs.TabPages.Count))
        ' The new page goes to index newCount - 3, which is count + 1 - 3 = count - 2. For
        ' example, 5 pages become 6 and the new page lands at index 3.
        Dim opened = OnUi(Function() window.tabs.TabPages(count - 2))
        ' The new tab loads asynchronously, so the check waits for its title.
        Assert.True(WaitFor(Function() opened.Text = "Third Page"))
        Assert.True(OnUi(Function() opened.Visible AndAlso Not tab.Parent.Visible))
        Assert.Equal("http://www.example.com/third.html", Source(CType(OnUi(Function() opened.Controls(0)), deftab)))
    End Sub

    <Fact>
    Public Sub ResizeKeepsTheAddressBox225NarrowerThanTheToolbar()
        Dim tab = FirstTab()
        Dim window = Main()
        ' Shrinking the window by 100 must resize the toolbar and, with it, the address box.
        OnUi(Sub() window.Width -= 100)
        Assert.Equal(OnUi(Function() tab.ToolStrip1.Width - 225), OnUi(Function() tab.adcmbo.Width))
    End Sub

    <Fact>
    Public Sub AboutUsOpensAbout()
        Dim tab = FirstTab()
        OnUi(Sub() tab.AboutUsToolStripMenuItem.PerformClick())
        Assert.True(OnUi(Function() Global.Surfer_Sollabex_Express.My.MyProject.Forms.About.Visible))
        ' Closing the default About instance leaves no window open for later tests.
        OnUi(Sub() Global.Surfer_Sollabex_Express.My.MyProject.Forms.About.Close())
    End Sub

    <Fact>
    Public Sub MailerAndDownloadPagesOpenTheDialogs()
        Dim window = Main()
        ' The handler hands the selection back to this page. It can do so only because Load
        ' already selected a browsing page, which set browsingpage.
        Dim browsing = OnUi(Function() window.tabs.SelectedTab)
        OnUi(Sub() window.tabs.SelectedTab = window.mailerpage)
        Dim mailer = OnUi(Function() Application.OpenForms.OfType(Of Surfer_Sollabex.Mailer)().Single())
        Assert.Same(browsing, OnUi(Function() window.tabs.SelectedTab))
        OnUi(Sub() mailer.Close())
        ' The Download page opens its dialog with ShowDialog, which blocks the UI call until the
        ' dialog closes. The selection is therefore posted, and the test waits for the dialog to
        ' appear.
        PostToUi(Sub() window.tabs.SelectedTab = window.downloadpage)
        Assert.True(WaitFor(Function() Application.OpenForms.OfType(Of Surfer_Sollabex.adddownload)().Any()))
        Assert.Same(browsing, OnUi(Function() window.tabs.SelectedTab))
        OnUi(Sub() Application.OpenForms.OfType(Of Surfer_Sollabex.adddownload)().Single().butcancel.PerformClick())
        ' Cancel disposes the dialog, and frmMain's loop then re-enables every open form,
        ' including the window and the tab's deftab.
        Assert.True(WaitFor(Function() window.Enabled AndAlso browsing.Controls(0).Enabled))
    End Sub
End Class
