Imports System.Net

''' <summary>
''' Runs the update-server stand-in (stubs/updateserver.py) on a free port for the tests, serving a
''' folder with the shipped DNS files and the tests' own info files, and makes every WebRequest
''' reach it as the program's would through http_proxy.
''' </summary>
Public Class UpdateServer
    Implements IDisposable

    Public ReadOnly Folder As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())
    Public ReadOnly Shipped As String
    Private ReadOnly Server As Process

    Public Sub New()
        Dim stubs As String = AppDomain.CurrentDomain.BaseDirectory
        Do Until IO.File.Exists(IO.Path.Combine(stubs, "stubs", "updateserver.py"))
            stubs = IO.Path.GetDirectoryName(stubs.TrimEnd("/"c))
        Loop
        stubs = IO.Path.Combine(stubs, "stubs")
        Shipped = IO.Path.Combine(stubs, "toolupdates")
        IO.Directory.CreateDirectory(Folder)
        For Each f As String In IO.Directory.GetFiles(Shipped)
            IO.File.Copy(f, IO.Path.Combine(Folder, IO.Path.GetFileName(f)))
        Next
        Dim port As Integer = FreePort()
        Server = Process.Start(New ProcessStartInfo("python3", String.Format("""{0}"" ""{1}"" {2}", IO.Path.Combine(stubs, "updateserver.py"), Folder, port)) With {.UseShellExecute = False})
        Dim deadline As Date = Now.AddSeconds(20)
        Do
            Try
                Using c As New Sockets.TcpClient("127.0.0.1", port)
                End Using
                Exit Do
            Catch ex As Sockets.SocketException When Now < deadline
                Threading.Thread.Sleep(100)
            End Try
        Loop
        WebRequest.DefaultWebProxy = New WebProxy("http://127.0.0.1:" & port)
    End Sub

    Public Shared Function FreePort() As Integer
        Dim l As New Sockets.TcpListener(IPAddress.Loopback, 0)
        l.Start()
        FreePort = CType(l.LocalEndpoint, IPEndPoint).Port
        l.Stop()
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Server.Kill()
        Server.WaitForExit()
        IO.Directory.Delete(Folder, True)
    End Sub
End Class
