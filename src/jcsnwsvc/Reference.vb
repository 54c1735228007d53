Option Strict On
Option Explicit On

Imports System.Runtime.Serialization

Namespace jcsnwsvc

    ''' <summary>
    ''' ConfigurationName is the contract name that an endpoint element in configuration must
    ''' reference for the parameterless and name-based client constructors to find it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0")>
    <System.ServiceModel.ServiceContractAttribute(Namespace:="http://addinservice.example", ConfigurationName:="jcsnwsvc.JCSOAddinServiceSoap")>
Public Interface JCSOAddinServiceSoap
    
    ''' <summary>
    ''' Every request carries this fixed SOAPAction URI, while ReplyAction "*" accepts a reply with
    ''' any action.
    ''' </summary>
    <System.ServiceModel.OperationContractAttribute(Action:="http://addinservice.example/JCSOAddinReg", ReplyAction:="*")>
    Function JCSOAddinReg(ByVal request As JCSOAddinRegRequest) As JCSOAddinRegResponse
End Interface

''' <summary>
''' Unwrapped message contract, so the Body member itself becomes the SOAP body element instead of
''' being nested in an extra operation element.
''' </summary>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
 System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
Public Class JCSOAddinRegRequest
    
    ''' <summary>
    ''' The element name JCSOAddinReg and this namespace are what the service sees on the wire, so
    ''' renaming the field does not change the message.
    ''' </summary>
    <System.ServiceModel.MessageBodyMemberAttribute(Name:="JCSOAddinReg", Namespace:="http://addinservice.example", Order:=0)>  _
    Public Body As JCSOAddinRegRequestBody

    Public Sub New()
        MyBase.New
    End Sub

    ''' <summary>
    ''' Lets a caller build the whole message in one step from a prepared body.
    ''' </summary>
    Public Sub New(ByVal Body As JCSOAddinRegRequestBody)
        MyBase.New
        Me.Body = Body
    End Sub
End Class

<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
 System.Runtime.Serialization.DataContractAttribute(Namespace:="http://addinservice.example")>  _
Public Class JCSOAddinRegRequestBody

    ''' <summary>
    ''' With EmitDefaultValue false, an InputValue of Nothing is left out of the XML entirely rather
    ''' than sent as a nil element.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
    Public InputValue As String

    Public Sub New()
        MyBase.New
    End Sub

    Public Sub New(ByVal InputValue As String)
        MyBase.New
        Me.InputValue = InputValue
    End Sub
End Class

''' <summary>
''' Reply counterpart of the request, and the service's body element must be named
''' JCSOAddinRegResponse in the same namespace to be read into Body.
''' </summary>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
 System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
Public Class JCSOAddinRegResponse

    <System.ServiceModel.MessageBodyMemberAttribute(Name:="JCSOAddinRegResponse", Namespace:="http://addinservice.example", Order:=0)>  _
    Public Body As JCSOAddinRegResponseBody

    Public Sub New()
        MyBase.New
    End Sub

    Public Sub New(ByVal Body As JCSOAddinRegResponseBody)
        MyBase.New
        Me.Body = Body
    End Sub
End Class

<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
 System.Runtime.Serialization.DataContractAttribute(Namespace:="http://addinservice.example")>  _
Public Class JCSOAddinRegResponseBody

    ''' <summary>
    ''' An absent result element leaves this field as Nothing, so callers may get Nothing rather
    ''' than an empty string.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
    Public JCSOAddinRegResult As String

    Public Sub New()
        MyBase.New
    End Sub

    Public Sub New(ByVal JCSOAddinRegResult As String)
        MyBase.New
        Me.JCSOAddinRegResult = JCSOAddinRegResult
    End Sub
End Class

''' <summary>
''' Typed proxy: ClientBase opens the channel for the endpoint picked by the constructor, and both
''' JCSOAddinReg forms go through that channel.
''' </summary>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0")>  _
Public Class JCSOAddinServiceSoapClient
    Inherits System.ServiceModel.ClientBase(Of JCSOAddinServiceSoap)
    Implements JCSOAddinServiceSoap

    ''' <summary>
    ''' Uses the single endpoint configured for this contract.
    ''' </summary>
    Public Sub New()
        MyBase.New
    End Sub

    Public Sub New(ByVal endpointConfigurationName As String)
        MyBase.New(endpointConfigurationName)
    End Sub

    ''' <summary>
    ''' Takes binding settings from the named configuration entry but overrides its address.
    ''' </summary>
    Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
        MyBase.New(endpointConfigurationName, remoteAddress)
    End Sub

    Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
        MyBase.New(endpointConfigurationName, remoteAddress)
    End Sub

    ''' <summary>
    ''' Builds the endpoint wholly in code, with no configuration lookup.
    ''' </summary>
    Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
        MyBase.New(binding, remoteAddress)
    End Sub

    ''' <summary>
    ''' Interface implementation kept out of ordinary editor member lists; it hands the full message
    ''' object unchanged to the channel.
    ''' </summary>
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Function jcsnwsvc_JCSOAddinServiceSoap_JCSOAddinReg(ByVal request As JCSOAddinRegRequest) As JCSOAddinRegResponse Implements JCSOAddinServiceSoap.JCSOAddinReg
        Return MyBase.Channel.JCSOAddinReg(request)
    End Function

    ''' <summary>
    ''' Wraps a plain string in request and body objects, sends it, and unwraps the result string,
    ''' so passing "abc" sends an InputValue element holding abc and returns the JCSOAddinRegResult
    ''' text that comes back.
    ''' </summary>
    Public Function JCSOAddinReg(ByVal InputValue As String) As String
        Dim inValue As JCSOAddinRegRequest = New JCSOAddinRegRequest()
        inValue.Body = New JCSOAddinRegRequestBody()
        inValue.Body.InputValue = InputValue
        ' The call goes through the interface member to the channel, and any fault or
        ' communication error from the service surfaces here uncaught.
        Dim retVal As JCSOAddinRegResponse = CType(Me,JCSOAddinServiceSoap).JCSOAddinReg(inValue)
        Return retVal.Body.JCSOAddinRegResult
    End Function
End Class
End Namespace
