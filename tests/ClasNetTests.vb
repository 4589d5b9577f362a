Imports System.Net
Imports System.Net.Sockets
Imports ClasMirevik

Public Class ClasNetTests
    Private ReadOnly net As New ClasNet

    ''' <summary>Serves "/file.txt" on 127.0.0.1 and 404 for any other path, until disposed.</summary>
    Private Shared Function Serve(ByRef prefix As String) As HttpListener
        ' Port 0 lets the system pick a free port. The probe is stopped so that HttpListener can
        ' bind the same port.
        Dim probe As New TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        Dim port As Integer = CType(probe.LocalEndpoint, IPEndPoint).Port
        probe.Stop()
        prefix = "http://127.0.0.1:" & port & "/"
        Dim server As New HttpListener
        server.Prefixes.Add(prefix)
        server.Start()
        ' listen is declared before it is assigned, so the callback can call it again.
        Dim listen As Action = Nothing
        listen = Sub()
                    server.BeginGetContext(Sub(result)
                                               ' Once the listener is disposed, a pending callback
                                               ' still runs, and EndGetContext must not be called
                                               ' then.
                                               If Not server.IsListening Then Return
                                               Dim context = server.EndGetContext(result)
                                               ' The next wait is armed before this request is
                                               ' answered, so a following request is not missed.
                                               listen()
                                               If context.Request.Url.AbsolutePath = "/file.txt" Then
                                                   Dim body() As Byte = Text.Encoding.UTF8.GetBytes("下载内容")
                                                   ' The length is set for every method, so a HEAD
                                                   ' request gets the length with no body.
                                                   context.Response.ContentLength64 = body.Length
                                                   If context.Request.HttpMethod = "GET" Then context.Response.OutputStream.Write(body, 0, body.Length)
                                               Else
                                                   context.Response.StatusCode = 404
                                               End If
                                               context.Response.Close()
                                           End Sub, Nothing)
                End Sub
        listen()
        Return server
    End Function

    <Fact>
    Sub DownloadWritesTheServedFileAndFailsForAMissingOne()
        Dim prefix As String = Nothing
        Using server = Serve(prefix)
            Dim file As String = IO.Path.GetTempFileName()
            Assert.True(net.DownloadFile(prefix & "file.txt", file))
            Assert.Equal("下载内容", IO.File.ReadAllText(file))
            ' The missing path is answered with 404, which gives False.
            Assert.False(net.DownloadFile(prefix & "missing.txt", file & ".2"))
        End Using
    End Sub

    <Fact>
    Sub PingOfAUrlGivesTheStatusOrTheErrorMessage()
        Dim prefix As String = Nothing
        Using server = Serve(prefix)
            ' A reachable URL gives its status code as text, here "200". A failed request gives a
            ' message that contains the code.
            Assert.Equal("200", net.PingIpOrDomainName(prefix & "file.txt", 5000))
            Assert.Contains("404", net.PingIpOrDomainName(prefix & "missing.txt", 5000))
        End Using
    End Sub

    <Fact>
    Sub PingIpAnswersForTheLoopback()
        Assert.True(net.PingIp("127.0.0.1"))
    End Sub

    <Fact>
    Sub HostNameAndIPv4Address()
        ' Index 0 gives the host name, and index 1 gives one of the host's IPv4 addresses.
        Assert.Equal(Dns.GetHostName(), net.GetHostNameAndIP(0))
        Dim ip As IPAddress = IPAddress.Parse(net.GetHostNameAndIP(1))
        Assert.Equal(AddressFamily.InterNetwork, ip.AddressFamily)
        Assert.Contains(ip, Dns.GetHostEntry(Dns.GetHostName()).AddressList)
    End Sub
End Class
