Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading.Tasks
Imports Microsoft.Win32
Imports Upgrade

Public Class UpgradeToolsTests

    <Fact>
    Public Sub DownloadWritesWhatTheServerSendsAndMakesTheInstallFolder()
        ' Body(20000) gives 20001 bytes, filled from a fixed seed so each run sends the same
        ' content.
        Dim Body(20000) As Byte
        Call New Random(1).NextBytes(Body)
        Dim InstallPath = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Dim FileName = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        ' The install path is a fresh temp name stored under HKEY_CURRENT_USER\Normevia; the last
        ' assertion expects Download to create an InstallFiles folder beneath it.
        Registry.SetValue("HKEY_CURRENT_USER\Normevia", "ApplicationInstallPath", InstallPath)

        ' Binding to port 0 lets the system choose a free port, and the listener is stopped at
        ' once so HttpListener can claim that port for its prefix.
        Dim Free As New TcpListener(IPAddress.Loopback, 0)
        Free.Start()
        Dim Prefix = "http://127.0.0.1:" & CType(Free.LocalEndpoint, IPEndPoint).Port & "/"
        Free.Stop()

        Using Listener As New HttpListener()
            Listener.Prefixes.Add(Prefix)
            Listener.Start()
            ' Serves exactly one request with the whole body; Server.Wait rethrows any failure
            ' from this task.
            Dim Server = Task.Run(Sub()
                                      Dim Context = Listener.GetContext()
                                      Context.Response.OutputStream.Write(Body, 0, Body.Length)
                                      Context.Response.Close()
                                  End Sub)
            Assert.True(New UpgradeTools().Download(Prefix & "update.bin", FileName))
            Server.Wait()
        End Using

        Assert.Equal(Body, File.ReadAllBytes(FileName))
        Assert.True(Directory.Exists(Path.Combine(InstallPath, "InstallFiles")))
        File.Delete(FileName)
        Directory.Delete(InstallPath, True)
        ' Removes the key the test created so later runs start without it.
        Registry.CurrentUser.DeleteSubKey("Normevia")
    End Sub

    ' A refused connection, or one reset halfway through the file, shows the error box; once it is closed,
    ' Download returns False.
    <Theory>
    <InlineData(False)>
    <InlineData(True)>
    Public Sub DownloadShowsTheBoxAndReturnsFalseOnAFailure(ByVal Reset As Boolean)
        ' With Reset False this loopback port 1 URL is the refused-connection case.
        Dim Url = "http://127.0.0.1:1/update.bin"
        If Reset Then
            Dim Server As New TcpListener(IPAddress.Loopback, 0)
            Server.Start()
            Url = "http://127.0.0.1:" & CType(Server.LocalEndpoint, IPEndPoint).Port & "/update.bin"
            Task.Run(Sub()
                         Dim Client = Server.AcceptSocket()
                         Client.Receive(New Byte(8191) {})
                         ' Promises 100000 bytes but sends only 10000, then waits so the client is
                         ' reading when the reset comes.
                         Client.Send(Text.Encoding.ASCII.GetBytes("HTTP/1.1 200 OK" & vbCrLf & "Content-Length: 100000" &
                                                                  vbCrLf & vbCrLf & New String("x"c, 10000)))
                         Threading.Thread.Sleep(500)
                         ' Lingering with a zero timeout makes Close reset the connection instead
                         ' of ending it normally, so the download breaks partway.
                         Client.LingerState = New LingerOption(True, 0)
                         Client.Close()
                         Server.Stop()
                     End Sub)
        End If
        ' Polls every 100 ms for up to about 30 seconds for an open form with a handle, closes it
        ' on its own thread through Invoke, and returns False if none appeared.
        Dim Closer = Task.Run(Function()
                                  For Tries = 1 To 300
                                      Threading.Thread.Sleep(100)
                                      For Each Box As Form In Application.OpenForms
                                          If Box.IsHandleCreated Then
                                              Box.Invoke(New MethodInvoker(AddressOf Box.Close))
                                              Return True
                                          End If
                                      Next
                                  Next
                                  Return False
                              End Function)
        Assert.False(New UpgradeTools().Download(Url, Path.GetTempFileName()))
        Assert.True(Closer.Result)
    End Sub

End Class
