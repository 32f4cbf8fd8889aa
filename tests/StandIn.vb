''' <summary>Starts the stand-in search server once, in this process, on a free loopback port.</summary>
Friend Module StandIn
    ''' <summary>
    ''' The server starts once, on first use of Base, and all tests share it.
    ''' </summary>
    Friend ReadOnly Base As String = Start()

    Private Function Start() As String
        ' Port 0 makes the system choose a free port, which is released for HttpListener to take.
        Dim Probe As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        Probe.Start()
        Dim Prefix As String = "http://127.0.0.1:" & CType(Probe.LocalEndpoint, Net.IPEndPoint).Port & "/"
        Probe.Stop()
        Dim Site As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "site")
        Dim Server As New Thread(Sub() Global.SearchServer.SearchServer.Serve(Prefix, Site)) With {.IsBackground = True}
        Server.Start()
        ' Polls for up to 50 tries of 100 ms until the server answers.
        For Attempt = 1 To 50
            Try
                Using Client As New Net.WebClient
                    Client.DownloadString(Prefix & "river.html")
                End Using
                Exit For
            Catch ex As Net.WebException
                Thread.Sleep(100)
            End Try
        Next
        Return Prefix
    End Function
End Module
