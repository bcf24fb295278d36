Imports System.Collections.Concurrent
Imports System.Net
Imports System.Threading

''' <summary>A small HTTP server on this machine for the tests: serves the bodies it holds by path.</summary>
Public Class PageServer
    Implements IDisposable

    ''' <summary>
    ''' Bodies are keyed by the URL's absolute path, such as "/page". The dictionary is concurrent
    ''' because tests fill it while pool threads read it.
    ''' </summary>
    Public ReadOnly Bodies As New ConcurrentDictionary(Of String, Byte())
    ''' <summary>Milliseconds that each answer waits.</summary>
    Public Property Delay As Integer
    ''' <summary>Whether answers leave out the length of the body.</summary>
    Public Property WithoutLength As Boolean
    Private ReadOnly Listener As New HttpListener()

    Public Sub New(prefix As String)
        Listener.Prefixes.Add(prefix)
        Listener.Start()
        ' A background thread does not keep the test process alive if the server is never
        ' disposed.
        Dim serving As New Thread(AddressOf Serve) With {.IsBackground = True}
        serving.Start()
    End Sub

    ''' <summary>A free port on 127.0.0.1.</summary>
    Public Shared Function FreePort() As Integer
        ' Port 0 lets the system choose an unused port. The probe stops at once so the server can
        ' bind that port, though something else could take it in between.
        Dim probe As New Sockets.TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        FreePort = CType(probe.LocalEndpoint, IPEndPoint).Port
        probe.Stop()
    End Function

    Private Sub Serve()
        Do
            Dim context As HttpListenerContext
            Try
                ' After Dispose closes the listener, GetContext throws. The filter ends the loop
                ' only in that case, and leaves other failures uncaught.
                context = Listener.GetContext()
            Catch ex As Exception When Not Listener.IsListening
                Return
            End Try
            ' Each request is answered on a pool thread, so a Delay on one answer does not hold up
            ' accepting the next.
            ThreadPool.QueueUserWorkItem(AddressOf Answer, context)
        Loop
    End Sub

    Private Sub Answer(state As Object)
        Dim context = CType(state, HttpListenerContext)
        ' Delay is read on every answer, so a change affects later requests. A value of 0 means no
        ' wait.
        Thread.Sleep(Delay)
        Dim body As Byte() = Nothing
        If Bodies.TryGetValue(context.Request.Url.AbsolutePath, body) Then
            If Not WithoutLength Then context.Response.ContentLength64 = body.Length
            context.Response.OutputStream.Write(body, 0, body.Length)
        Else
            ' An unknown path gets a 404 with an empty body.
            context.Response.StatusCode = 404
        End If
        ' Close sends the response and releases the connection, and it is needed on both branches.
        context.Response.Close()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Listener.Close()
    End Sub
End Class
