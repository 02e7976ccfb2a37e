''' <summary>
''' Drives the updatelable control and the Updateing window against the local server from the
''' UpdateServer fixture, which every WebRequest reaches through the default proxy. The tests check
''' label texts, link visibility, message boxes and saved files. Each test gets a new shown Host
''' form and a temporary Target file, both removed in Dispose. Search builds an English control for
''' one info file and version and clicks its button, so CheckforUpdates runs to completion before
''' the asserts. Tests that replace the default proxy restore it in Finally, because the fixture's
''' proxy serves the whole class.
''' </summary>
Public Class UpdateCheckTests
    Implements IClassFixture(Of UpdateServer), IDisposable

    Private ReadOnly Server As UpdateServer
    ' The control sits on a shown window, as on the DNS window.
    Private ReadOnly Host As New Form
    Private ReadOnly Target As String = IO.Path.GetTempFileName()

    Public Sub New(ByVal Server As UpdateServer)
        Me.Server = Server
        Host.Show()
    End Sub

    Private Function Search(ByVal URL As String, ByVal Version As String) As updatelable
        Dim control As New updatelable With {.URL = URL, .Language = updatelable.Languages.English, .UserToolVersion = Version}
        Host.Controls.Add(control)
        control.Button1.PerformClick()
        Return control
    End Function

    <Fact>
    Public Sub SearchFindsANewerVersion()
        ' The minor part decides before the build and revision parts.
        Dim control As updatelable = Search("DNS.txt", "1.0.9.9")
        Assert.Equal("A new version 1.1.0.0" & vbCr & "is downloadable!", control.Label4.Text)
        Assert.True(control.LinkLabel1.Visible)
    End Sub

    <Theory>
    <InlineData("1.1.0.0")>
    <InlineData("2.0.0.0")>
    <InlineData("1.1.0")>
    Public Sub SearchFindsNoNewerVersion(ByVal Version As String)
        ' Each version is at least the served 1.1.0.0. "1.1.0" has five characters, so it passes
        ' the length test, and its missing revision counts as 0.
        Dim control As updatelable = Search("DNS.txt", Version)
        Assert.Equal("There isn't a new version.", control.Label4.Text)
        Assert.False(control.LinkLabel1.Visible)
    End Sub

    <Fact>
    Public Sub SearchShowsAThirdLineThatIsNoAddress()
        ' The server serves Folder, so a file written there is reachable at once under its name.
        IO.File.WriteAllText(IO.Path.Combine(Server.Folder, "info.txt"), "[DNS]" & vbCrLf & "1.2.0.0" & vbCrLf & "Moved to another site.")
        Using dialogs As New ModalDialogs
            Dim control As updatelable = Search("info.txt", "1.0.0.0")
            Assert.Equal({"Moved to another site."}, dialogs.Texts)
            Assert.Equal("-", control.Label4.Text)
            Assert.False(control.LinkLabel1.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub SearchFailsWithoutAnInfoFileOrItsHeader()
        IO.File.WriteAllText(IO.Path.Combine(Server.Folder, "noheader.txt"), "DNS" & vbCrLf & "1.2.0.0" & vbCrLf & "http://www.toolupdates.example/DNS.zip")
        Using dialogs As New ModalDialogs
            Assert.Equal("Can't search for Updates.", Search("noheader.txt", "1.0.0.0").Label4.Text)
            ' CheckforUpdates shows a header without brackets in a message box, exactly as it is.
            Assert.Equal({"DNS"}, dialogs.Texts)
            Dim proxy As Net.IWebProxy = Net.WebRequest.DefaultWebProxy
            ' A proxy at a port that was freed again refuses the connection, so
            ' DownloadDatatoString shows its error and returns an empty string.
            Net.WebRequest.DefaultWebProxy = New Net.WebProxy("http://127.0.0.1:" & UpdateServer.FreePort())
            Try
                Assert.Equal("Can't search for Updates.", Search("DNS.txt", "1.0.0.0").Label4.Text)
            Finally
                Net.WebRequest.DefaultWebProxy = proxy
            End Try
            ' The second text is the connection error, so only the count is checked.
            Assert.Equal(2, dialogs.Texts.Count)
        End Using
    End Sub

    ''' <summary>
    ''' Runs the download window on the package's address until it closes and returns its messages.
    ''' </summary>
    Private Function RunDownloadWindow() As List(Of String)
        Dim dlw As New Updateing
        Using dialogs As New ModalDialogs
            dlw.start_bgdownload("http://www.toolupdates.example/DNS.zip", Target, "Downloading new Version...", "New version downloaded!")
            Dim deadline As Date = Now.AddSeconds(20)
            ' DoEvents lets the BackgroundWorker's progress and completion events run on this
            ' thread. Without it the window would never close, and the deadline limits a hang to
            ' 20 seconds.
            Do Until dlw.IsDisposed OrElse Now > deadline
                Application.DoEvents()
                Threading.Thread.Sleep(10)
            Loop
            Assert.True(dlw.IsDisposed)
            Return dialogs.Texts
        End Using
    End Function

    <Fact>
    Public Sub UpdateingSavesTheServedFileAndCloses()
        Assert.Equal({"New version downloaded!"}, RunDownloadWindow())
        Assert.Equal(IO.File.ReadAllBytes(IO.Path.Combine(Server.Shipped, "DNS.zip")), IO.File.ReadAllBytes(Target))
    End Sub

    <Fact>
    Public Sub UpdateingReportsSuccessWhenTheServerSendsNoLength()
        ' This server sends no Content-Length and ends the body by closing the connection.
        Dim body() As Byte = IO.File.ReadAllBytes(IO.Path.Combine(Server.Shipped, "DNS.zip"))
        Dim listener As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        listener.Start()
        listener.BeginAcceptTcpClient(Sub(r)
                                          Using client As Net.Sockets.TcpClient = listener.EndAcceptTcpClient(r), stream As IO.Stream = client.GetStream()
                                              Dim request As New IO.StreamReader(stream)
                                              ' The request headers are read up to the blank line
                                              ' before the answer is written.
                                              Do Until request.ReadLine() = ""
                                              Loop
                                              ' This is HTTP/1.0 with no Content-Length, so the
                                              ' body ends when Using closes the connection.
                                              ' Updateing therefore reads -1 as the length until
                                              ' its last report sets it to the copied size.
                                              Dim head() As Byte = Text.Encoding.ASCII.GetBytes("HTTP/1.0 200 OK" & vbCrLf & vbCrLf)
                                              stream.Write(head, 0, head.Length)
                                              stream.Write(body, 0, body.Length)
                                          End Using
                                      End Sub, Nothing)
        Dim proxy As Net.IWebProxy = Net.WebRequest.DefaultWebProxy
        ' Every WebRequest now goes through this listener, so the package address reaches it
        ' instead of the update server.
        Net.WebRequest.DefaultWebProxy = New Net.WebProxy("http://127.0.0.1:" & CType(listener.LocalEndpoint, Net.IPEndPoint).Port)
        Try
            Assert.Equal({"New version downloaded!"}, RunDownloadWindow())
        Finally
            Net.WebRequest.DefaultWebProxy = proxy
            listener.Stop()
        End Try
        Assert.Equal(body, IO.File.ReadAllBytes(Target))
    End Sub

    <Fact>
    Public Sub DownloaddataSavesTheServedFile()
        Assert.True(download.Downloaddata("http://www.toolupdates.example/DNS.txt", Target))
        Assert.Equal(IO.File.ReadAllBytes(IO.Path.Combine(Server.Shipped, "DNS.txt")), IO.File.ReadAllBytes(Target))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Host.Dispose()
        IO.File.Delete(Target)
    End Sub
End Class
