' Stand-in for the add-in's registration web service (the SOAP operation JCSOAddinReg), which can't be had here.
' It also plays the HTTP proxy in front of it on this machine: it takes the proxy-form requests the client sends.
' The service activates the add-in, so this stand-in always refuses the registration and makes no key.
' Usage: AddinService.exe PORT [USER:PASSWORD]; with USER:PASSWORD it answers 407 until Basic proxy credentials come.
Module AddinService

    Sub Main(ByVal args As String())
        Dim Lstnr As New HttpListener
        Lstnr.Prefixes.Add("http://*:" & args(0) & "/")
        Lstnr.Start()
        Dim Crdntls As String = Nothing
        If args.Length > 1 Then Crdntls = "Basic " & Convert.ToBase64String(Encoding.UTF8.GetBytes(args(1)))
        Console.WriteLine("AddinService stand-in listening on port " & args(0))

        Do
            Dim Ctx As HttpListenerContext = Lstnr.GetContext()
            Dim Rsp As HttpListenerResponse = Ctx.Response
            If Crdntls IsNot Nothing AndAlso Ctx.Request.Headers("Proxy-Authorization") <> Crdntls Then
                Rsp.StatusCode = HttpStatusCode.ProxyAuthenticationRequired
                Rsp.AddHeader("Proxy-Authenticate", "Basic realm=""AddinService""")
                Rsp.Close()
                Continue Do
            End If

            Dim Ns As XNamespace = "http://addinservice.example"
            Dim InptVl As String = XDocument.Load(Ctx.Request.InputStream).Descendants(Ns + "InputValue").First().Value
            Dim Answr As XElement =
                <s:Envelope xmlns:s="http://schemas.xmlsoap.org/soap/envelope/">
                    <s:Body>
                        <JCSOAddinRegResponse xmlns="http://addinservice.example">
                            <JCSOAddinRegResult>Registration refused by the stand-in service: <%= InptVl %></JCSOAddinRegResult>
                        </JCSOAddinRegResponse>
                    </s:Body>
                </s:Envelope>
            Dim Bts As Byte() = Encoding.UTF8.GetBytes(Answr.ToString())
            Rsp.ContentType = "text/xml; charset=utf-8"
            Rsp.OutputStream.Write(Bts, 0, Bts.Length)
            Rsp.Close()
        Loop
    End Sub

End Module
