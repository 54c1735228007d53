Public Class RegisterTests
    Implements IDisposable

    Const Answr As String = "Registration refused by the stand-in service: add-in 42"
    Dim Stub As Diagnostics.Process
    Dim Prt, Lgins, Bxs As Integer

    ' Starts the service's stand-in on a free local port and points the system proxy setting at it.
    Sub StartStub(Optional ByVal Crdntls As String = "")
        Dim Lstnr As New Sockets.TcpListener(IPAddress.Loopback, 0)
        Lstnr.Start()
        Prt = CType(Lstnr.LocalEndpoint, IPEndPoint).Port
        Lstnr.Stop()
        Dim Info As New Diagnostics.ProcessStartInfo("mono", IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "AddinService.exe") & " " & Prt & " " & Crdntls)
        Info.UseShellExecute = False
        Info.RedirectStandardOutput = True
        Stub = Diagnostics.Process.Start(Info)
        Stub.StandardOutput.ReadLine()
        WebRequest.DefaultWebProxy = New WebProxy("127.0.0.1", Prt)
    End Sub

    ' Registers, answering as a user would: each login dialog gets the stand-in's proxy, user "u" and the next
    ' password, then OK; Cancel when none is left. Each message box is closed. Counts both.
    Function Register(ByVal ParamArray Pws As String()) As String
        Dim Tmr As New Timer With {.Interval = 200}
        AddHandler Tmr.Tick,
            Sub()
                For Each Frm As Form In Application.OpenForms
                    If Not Frm.Visible Then Continue For
                    If TypeOf Frm Is CysaNex.CollabAddin.frmLgIn Then
                        Frm.Controls("txtAddress").Text = "127.0.0.1"
                        Frm.Controls("txtPrt").Text = Prt
                        Frm.Controls("UsernameTextBox").Text = "u"
                        If Lgins < Pws.Length Then Frm.Controls("PasswordTextBox").Text = Pws(Lgins)
                        CType(Frm.Controls(If(Lgins < Pws.Length, "OK", "Cancel")), Button).PerformClick()
                        Lgins += 1
                    Else
                        Bxs += 1
                        Frm.Close()
                    End If
                    Exit For
                Next
            End Sub
        Tmr.Start()
        Register = New CysaNex.CollabAddin.RENRAVELRgstr().Register("add-in 42")
        Tmr.Dispose()
    End Function

    Sub Dispose() Implements IDisposable.Dispose
        Stub.Kill()
    End Sub

    <Fact>
    Sub RegisterGetsTheServiceAnswerThroughTheSystemProxy()
        StartStub()
        Assert.Equal(Answr, Register())
        Assert.Equal(0, Lgins + Bxs)
    End Sub

    <Fact>
    Sub ProxySignInShowsTheLoginDialogAndRetriesThroughTheGivenProxy()
        StartStub("u:p")
        Assert.Equal(Answr, Register("p"))
        Assert.Equal(1, Lgins)
        Assert.Equal(0, Bxs)
    End Sub

    <Fact>
    Sub ProxySignInErrorPaths()
        StartStub("u:p")
        ' A wrong password shows one "Proxy Error" box and the dialog again; the right one then gets through.
        Assert.Equal(Answr, Register("wrong", "p"))
        Assert.Equal(2, Lgins)
        Assert.Equal(1, Bxs)
        ' Cancel gives up.
        Assert.Equal("", Register())
        Assert.Equal(3, Lgins)
        Assert.Equal(1, Bxs)
    End Sub

End Class
