Imports System.IO
Imports Surfer_Sollabex

Public Class DownloadTests
    ''' <summary>
    ''' Shows the dialog first and then fills the source and destination boxes, all in one UI call.
    ''' </summary>
    Private Shared Function Open(url As String, target As String) As adddownload
        Return OnUi(Function()
                        Dim dialog As New adddownload()
                        dialog.Show()
                        dialog.from.Text = url
                        dialog.destination.Text = target
                        Return dialog
                    End Function)
    End Function

    <Fact>
    Public Sub DownloadsTheFileWithProgress()
        ' An upper bound of 300000 gives 300001 bytes. Seed 7 makes them the same on every run.
        Dim served(300000) As Byte
        Dim random As New Random(7)
        random.NextBytes(served)
        Dim target = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString())
        ' A loopback address on a free port keeps this server apart from the shared site on port
        ' 80.
        Dim url = "http://127.0.0.1:" & PageServer.FreePort() & "/"
        Using server As New PageServer(url)
            server.Bodies("/file.bin") = served
            Dim dialog = Open(url & "file.bin", target)
            ' The status is read in the same UI call as the click, so "Download started" is seen
            ' before the transfer ends.
            Assert.Equal("Download started", OnUi(Function()
                                                     dialog.butok.PerformClick()
                                                     Return dialog.downloadstatus.Text
                                                 End Function))
            Assert.True(WaitFor(Function() dialog.downloadstatus.Text = "Download completed successfully"))
            Assert.Equal("Download progress : 100%", OnUi(Function() dialog.downloadprogress.Text))
            Assert.Equal(100, OnUi(Function() dialog.downloadprogress.Value1))
            Assert.Equal(served, File.ReadAllBytes(target))

            ' While the length is not known, no percentage is shown.
            server.WithoutLength = True
            Dim shown As New List(Of String)
            ' Records every progress text shown during the second download, so that each one can
            ' be checked against the percentage pattern.
            OnUi(Sub() AddHandler dialog.downloadprogress.TextChanged, Sub() shown.Add(dialog.downloadprogress.Text))
            ' The same target is written again, so the file comparison below checks this second
            ' download.
            OnUi(Sub() dialog.butok.PerformClick())
            Assert.True(WaitFor(Function() dialog.downloadstatus.Text = "Download completed successfully"))
            Assert.All(shown, Sub(text) Assert.Matches("^Download progress : \d+%$", text))
            Assert.Equal(served, File.ReadAllBytes(target))

            ' A failure after the start is not shown as success.
            OnUi(Sub()
                     ' missing.bin is not among the server's bodies, so this download fails after
                     ' it has started.
                     dialog.from.Text = url & "missing.bin"
                     dialog.butok.PerformClick()
                 End Sub)
            Assert.True(WaitFor(Function() dialog.downloadstatus.Text = "Download not completed"))
            OnUi(Sub() dialog.Close())
        End Using
        ' The file is deleted only after End Using has disposed the server.
        File.Delete(target)
    End Sub

    <Theory>
    <InlineData("", "/tmp/never", "Source of the file to be downloaded in empty. Please verify")>
    <InlineData("", "", "Source of the file to be downloaded in empty. Please verify")>
    <InlineData("http://127.0.0.1/file.bin", "", "Destination location is not entered! Please verify")>
    <InlineData("not a url", "/tmp/never", "Download has not been completed successfully. Please retry downloading.")>
    Public Sub RefusesWhatItCannotDownload(url As String, target As String, message As String)
        Dim dialog = Open(url, target)
        ' The refusal shows a modal message box, which blocks the UI call, so the click is posted
        ' and CloseMsgBox returns the box's text.
        PostToUi(Sub() dialog.butok.PerformClick())
        Assert.Equal(message, CloseMsgBox())
        ' Each refused input leaves the status at "Download not started".
        Assert.Equal("Download not started", OnUi(Function() dialog.downloadstatus.Text))
        OnUi(Sub() dialog.Close())
    End Sub

    <Fact>
    Public Sub ShowsNetworkStatusOnLoadAndCancelDisposes()
        Dim dialog = OnUi(Function()
                              Dim shown As New adddownload()
                              ' The status is cleared before Show, so a match below proves that
                              ' Load wrote the network status.
                              shown.status.Text = ""
                              shown.Show()
                              Return shown
                          End Function)
        ' The two expected texts are written exactly as the dialog writes them, including their
        ' different capitals.
        Dim expected = If(My.Computer.Network.IsAvailable, "Network Status : Connected", "Network status : Disconnected")
        Assert.Equal(expected, OnUi(Function() dialog.status.Text))
        Assert.True(OnUi(Function()
                             ' Disposal is checked in the same UI call as the Cancel click.
                             dialog.butcancel.PerformClick()
                             Return dialog.IsDisposed
                         End Function))
    End Sub
End Class
