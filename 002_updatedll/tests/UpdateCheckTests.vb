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
    Public Sub SearchFindsNoNewerVersion(ByVal Version As String)
        Dim control As updatelable = Search("DNS.txt", Version)
        Assert.Equal("There isn't a new version.", control.Label4.Text)
        Assert.False(control.LinkLabel1.Visible)
    End Sub

    <Fact>
    Public Sub SearchShowsAThirdLineThatIsNoAddress()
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
            Assert.Equal({"DNS"}, dialogs.Texts)
            Dim proxy As Net.IWebProxy = Net.WebRequest.DefaultWebProxy
            Net.WebRequest.DefaultWebProxy = New Net.WebProxy("http://127.0.0.1:" & UpdateServer.FreePort())
            Try
                Assert.Equal("Can't search for Updates.", Search("DNS.txt", "1.0.0.0").Label4.Text)
            Finally
                Net.WebRequest.DefaultWebProxy = proxy
            End Try
            Assert.Equal(2, dialogs.Texts.Count)
        End Using
    End Sub

    <Fact>
    Public Sub UpdateingSavesTheServedFileAndCloses()
        Dim dlw As New Updateing
        Using dialogs As New ModalDialogs
            dlw.start_bgdownload("http://www.toolupdates.example/DNS.zip", Target, "Downloading new Version...", "New version downloaded!")
            Dim deadline As Date = Now.AddSeconds(20)
            Do Until dlw.IsDisposed OrElse Now > deadline
                Application.DoEvents()
                Threading.Thread.Sleep(10)
            Loop
            Assert.True(dlw.IsDisposed)
            Assert.Equal({"New version downloaded!"}, dialogs.Texts)
        End Using
        Assert.Equal(IO.File.ReadAllBytes(IO.Path.Combine(Server.Shipped, "DNS.zip")), IO.File.ReadAllBytes(Target))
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
