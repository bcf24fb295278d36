''' <summary>
''' A form that downloads a file from an entered source address to an entered destination path and
''' shows network state and download progress in its labels. Loading subscribes to network
''' availability changes. Clicking OK checks both boxes and starts an asynchronous WebClient
''' download. That client's progress and completion events then update the progress bar and the
''' status label.
''' </summary>
Public Class adddownload

    Private Sub adddownload_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Subscribing keeps the status label current after the initial check below.
        AddHandler My.Computer.Network.NetworkAvailabilityChanged, AddressOf MyComputerNetwork_NetworkAvailabilityChanged
        If My.Computer.Network.IsAvailable Then
            status.Text = "Network Status : Connected"
        Else
            status.Text = "Network status : Disconnected"
        End If
    End Sub

    Private Sub MyComputerNetwork_NetworkAvailabilityChanged(ByVal sender As Object,
                                                             ByVal e As Devices.NetworkAvailableEventArgs)
        If e.IsNetworkAvailable Then
            status.Text = "Network Status : Connected"
        Else
            status.Text = "Network status : Disconnected"
        End If
    End Sub
    Private Sub butcancel_Click(sender As System.Object, e As System.EventArgs) Handles butcancel.Click
        Me.Dispose()
    End Sub

    Private Sub butok_Click(sender As System.Object, e As System.EventArgs) Handles butok.Click
        On Error GoTo L0
        If from.Text <> "" And destination.Text <> "" Then
            ' A new client per click, so each click starts its own download with its own handlers.
            Dim client As New Net.WebClient
            AddHandler client.DownloadProgressChanged, AddressOf client_ProgressChanged
            AddHandler client.DownloadFileCompleted, AddressOf client_DownloadCompleted
            client.DownloadFileAsync(New Uri(from.Text), destination.Text)
            downloadstatus.Text = "Download started"

        Else
            ' When both boxes are empty, only the missing-source message is shown.
            If from.Text = "" Then
                MsgBox("Source of the file to be downloaded in empty. Please verify", MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly, "Error - Surfer Sollabex ")
            Else
                MsgBox("Destination location is not entered! Please verify", MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "Error - Surfer Sollabex")
            End If
        End If
        Exit Sub
L0:
        MsgBox("Download has not been completed successfully. Please retry downloading.", MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "Download Not completed - Surfer Sollabex")
    End Sub

    Private Sub client_ProgressChanged(sender As Object, e As Net.DownloadProgressChangedEventArgs)
        Dim bytesin As Double = e.BytesReceived
        Dim totalbytes As Double = e.TotalBytesToReceive
        Dim percentage As Double
        ' The total is -1 while the length of the file is not known.
        If e.TotalBytesToReceive <= 0 Then Exit Sub
        ' For example, 512 of 2048 bytes gives 25.
        percentage = bytesin / totalbytes * 100
        downloadprogress.Value1 = CInt(Math.Truncate(percentage))
        downloadprogress.Text = "Download progress : " & Convert.ToInt32(percentage).ToString & "%"
    End Sub

    Private Sub client_DownloadCompleted(sender As Object, e As System.ComponentModel.AsyncCompletedEventArgs)
        ' Failures after the start, such as a missing file or a lost connection, arrive here.
        If e.Error IsNot Nothing Or e.Cancelled Then
            downloadstatus.Text = "Download not completed"
        Else
            downloadstatus.Text = "Download completed successfully"
        End If

    End Sub

End Class
