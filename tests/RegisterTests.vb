Public Class RegisterTests
    Implements IDisposable

    Dim Stub As Diagnostics.Process

    ' Starts the service's stand-in on a free local port and points the system proxy setting at it.
    Sub StartStub(Optional ByVal Crdntls As String = "")
        Dim Lstnr As New Sockets.TcpListener(IPAddress.Loopback, 0)
        Lstnr.Start()
        Dim Prt As Integer = CType(Lstnr.LocalEndpoint, IPEndPoint).Port
        Lstnr.Stop()
        Dim Info As New Diagnostics.ProcessStartInfo("mono", IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "AddinService.exe") & " " & Prt & " " & Crdntls)
        Info.UseShellExecute = False
        Info.RedirectStandardOutput = True
        Stub = Diagnostics.Process.Start(Info)
        Stub.StandardOutput.ReadLine()
        WebRequest.DefaultWebProxy = New WebProxy("127.0.0.1", Prt)
    End Sub

    Sub Dispose() Implements IDisposable.Dispose
        Stub.Kill()
    End Sub

    <Fact>
    Sub RegisterGetsTheServiceAnswerThroughTheSystemProxy()
        StartStub()
        Assert.Equal("Registration refused by the stand-in service: add-in 42", New CysaNex.CollabAddin.RENRAVELRgstr().Register("add-in 42"))
    End Sub

End Class
