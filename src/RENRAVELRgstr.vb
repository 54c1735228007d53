Option Compare Text

Imports System.ServiceModel
Imports System.Net

Public Class RENRAVELRgstr
    Implements IJCSRgstr

    Const Rgstr_marker As String = "^*|Rgstr.vb,$Revision: 7 $,$Date: 4/01/10 8:59p $|"

    Dim MyEndPntAdrs As EndpointAddress
    Dim MyUri As Uri
    Dim MyBndng As BasicHttpBinding

    Sub New()
        'Configure the EndPoint Address
        MyUri = New Uri("http://addinservice.example/addinservice.asmx")
        MyEndPntAdrs = New EndpointAddress(MyUri)

        'Configure the EndPoint Protocol: BasicHttpBinding
        MyBndng = New BasicHttpBinding
    End Sub
    Function Register(ByVal RgstrMsg As String) As String Implements IJCSRgstr.Register
        Dim Rslt As String = ""

        'Default System Proxy
        Dim iwbprxy As IWebProxy = WebRequest.DefaultWebProxy

        'Get the Default System Proxy
        Dim dfltPrxyUri As Uri = iwbprxy.GetProxy(MyUri)

        'Configure a new WebProxy to use Default Credentials
        Dim wbprxy As New WebProxy(dfltPrxyUri)
        wbprxy.UseDefaultCredentials = True

        'Tell WebRequests to use this WebProxy
        WebRequest.DefaultWebProxy = wbprxy

        Dim MyB2B As New CysaNex.CollabAddin.jcsnwsvc.JCSOAddinServiceSoapClient(MyBndng, MyEndPntAdrs)

        Try
            Rslt = MyB2B.JCSOAddinReg(RgstrMsg)
            MyB2B.Close()
        Catch ex As System.ServiceModel.ProtocolException
            If InStr(ex.InnerException.Message, "(407)", CompareMethod.Text) Then
                MyB2B.Close()
                Rslt = AuthViaPrxy(RgstrMsg)
            Else
                MsgBox("Protocol Exception on Activation: " & ex.ToString)
                MyB2B.Close()
            End If
        Catch ex As WebException When InStr(ex.Message, "407", CompareMethod.Text)
            MyB2B.Close()
            Rslt = AuthViaPrxy(RgstrMsg)
        Catch ex As Exception
            MsgBox("Exception on Activation: " & ex.ToString)
            MyB2B.Close()
        End Try

        Return Rslt

    End Function

    Friend Function AuthViaPrxy(ByVal RgstrMsg As String) As String

        Dim Rtng As Boolean = True

        Dim Rslt As String = ""

        Dim MyfrmLgIn As New frmLgIn

        Dim Dmn As String
        Dim Usrnm As String
        Dim Pw As String
        Dim prxyAdrs As String
        Dim prt As Integer

        Dim wp As WebProxy


        Do While Rtng
            MyfrmLgIn.ShowDialog()

            If MyfrmLgIn.bOK Then
                prxyAdrs = MyfrmLgIn.txtAddress.Text
                Dmn = MyfrmLgIn.txtDmn.Text
                prt = MyfrmLgIn.txtPrt.Text
                Usrnm = MyfrmLgIn.UsernameTextBox.Text
                Pw = MyfrmLgIn.PasswordTextBox.Text

                Dim Mycredentials As NetworkCredential = New NetworkCredential(Usrnm, Pw, Dmn)

                'Create the Proxy Web Proxy, set the Credentials 
                'the  Proxy will use and the Port to Connect on

                wp = New WebProxy(prxyAdrs, prt)
                wp.Credentials = Mycredentials


                'Set the WebProxy as the default
                'Use the Proxy
                System.Net.WebRequest.DefaultWebProxy = wp

                Dim MyB2B As New CysaNex.CollabAddin.jcsnwsvc.JCSOAddinServiceSoapClient(MyBndng, MyEndPntAdrs)
                'Mono's WCF hands the reply on to this thread's context, which this blocking call holds: call without it
                Dim UiCtx As Threading.SynchronizationContext = Threading.SynchronizationContext.Current
                Threading.SynchronizationContext.SetSynchronizationContext(Nothing)
                Try
                    Rslt = MyB2B.JCSOAddinReg(RgstrMsg)
                    MyB2B.Close()
                    Rtng = False
                Catch ex As Exception
                    MsgBox("Proxy Error: " & ex.GetBaseException().Message)
                End Try
                Threading.SynchronizationContext.SetSynchronizationContext(UiCtx)

            Else
                Rtng = False
            End If
        Loop
        MyfrmLgIn.Close()

        Return Rslt

    End Function

End Class
