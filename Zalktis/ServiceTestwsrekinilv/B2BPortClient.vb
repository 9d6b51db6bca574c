' Wraps a WCF ClientBase channel for the B2BPort contract so callers can pass and receive the
' inner request and response objects rather than the ...Request1 and ...Response1 wrapper types
' the contract uses, each of which holds one inner object. Each operation appears twice. One is an
' interface implementation, hidden from IntelliSense, that hands the wrapper straight to
' MyBase.Channel. The other is a public method that builds the wrapper, calls that implementation
' through a cast to B2BPort, and unwraps the reply. Synchronous methods return the inner response;
' the Async variants return a Task of the outer wrapper. The endpoint and binding come from
' whichever constructor created the instance.
Option Strict On
Option Explicit On


Namespace ServiceTestwsrekinilv
    
    ''' <summary>
    ''' ClientBase owns the channel: it is created and opened on first use of Channel and lives
    ''' until the client is closed or aborted. A client whose channel has faulted cannot serve
    ''' further calls, so callers should abort it and create a new instance.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class B2BPortClient
        Inherits System.ServiceModel.ClientBase(Of Zalktis.ServiceTestwsrekinilv.B2BPort)
        Implements Zalktis.ServiceTestwsrekinilv.B2BPort
        
        ''' <summary>
        ''' Reads the endpoint for the B2BPort contract from the application configuration;
        ''' ClientBase throws if there is no such endpoint, or if there is more than one and none is
        ''' named.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Selects a configured endpoint by its name attribute, so the name must match an endpoint
        ''' element declared for the B2BPort contract.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub
        
        ''' <summary>
        ''' Keeps the binding and behaviors of the named configuration but replaces its address with
        ''' remoteAddress, which must parse as an absolute URI.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Same as the string overload, except that an EndpointAddress can carry an identity and
        ''' headers as well as the URI.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Builds the endpoint entirely in code without any configuration lookup, so the binding
        ''' passed here alone decides encoding, transport and security.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Forwards the already-wrapped request unchanged. The channel serializes it, sends it and
        ''' deserializes the reply, so transport errors and SOAP faults surface here as exceptions.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function ServiceTestwsrekinilv_B2BPort_buyInvoiceSetDeleted(ByVal request As Zalktis.ServiceTestwsrekinilv.buyInvoiceSetDeletedRequest1) As Zalktis.ServiceTestwsrekinilv.buyInvoiceSetDeletedResponse1 Implements Zalktis.ServiceTestwsrekinilv.B2BPort.buyInvoiceSetDeleted
            Return MyBase.Channel.buyInvoiceSetDeleted(request)
        End Function
        
        ''' <summary>
        ''' Wraps the caller's request in a new buyInvoiceSetDeletedRequest1, calls the operation
        ''' and returns only the inner response. The cast to B2BPort is needed because the class
        ''' exposes the implementation under a longer name, so Me has no member buyInvoiceSetDeleted
        ''' that accepts the wrapper. If the channel returned Nothing, reading retVal's field would
        ''' throw a NullReferenceException.
        ''' </summary>
        Public Function buyInvoiceSetDeleted(ByVal buyInvoiceSetDeletedRequest As Zalktis.ServiceTestwsrekinilv.buyInvoiceSetDeletedRequest) As Zalktis.ServiceTestwsrekinilv.buyInvoiceSetDeletedResponse
            Dim inValue As Zalktis.ServiceTestwsrekinilv.buyInvoiceSetDeletedRequest1 = New Zalktis.ServiceTestwsrekinilv.buyInvoiceSetDeletedRequest1
            inValue.buyInvoiceSetDeletedRequest = buyInvoiceSetDeletedRequest
            Dim retVal As Zalktis.ServiceTestwsrekinilv.buyInvoiceSetDeletedResponse1 = CType(Me,Zalktis.ServiceTestwsrekinilv.B2BPort).buyInvoiceSetDeleted(inValue)
            Return retVal.buyInvoiceSetDeletedResponse
        End Function
        
        ''' <summary>
        ''' Asynchronous forwarding implementation. The returned Task completes when the reply
        ''' arrives, or faults with the communication exception.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function ServiceTestwsrekinilv_B2BPort_buyInvoiceSetDeletedAsync(ByVal request As Zalktis.ServiceTestwsrekinilv.buyInvoiceSetDeletedRequest1) As System.Threading.Tasks.Task(Of Zalktis.ServiceTestwsrekinilv.buyInvoiceSetDeletedResponse1) Implements Zalktis.ServiceTestwsrekinilv.B2BPort.buyInvoiceSetDeletedAsync
            Return MyBase.Channel.buyInvoiceSetDeletedAsync(request)
        End Function
        
        ''' <summary>
        ''' Wraps like the synchronous form but does not unwrap. The Task's result is the
        ''' buyInvoiceSetDeletedResponse1 wrapper, so after awaiting, the caller reads its
        ''' buyInvoiceSetDeletedResponse field.
        ''' </summary>
        Public Function buyInvoiceSetDeletedAsync(ByVal buyInvoiceSetDeletedRequest As Zalktis.ServiceTestwsrekinilv.buyInvoiceSetDeletedRequest) As System.Threading.Tasks.Task(Of Zalktis.ServiceTestwsrekinilv.buyInvoiceSetDeletedResponse1)
            Dim inValue As Zalktis.ServiceTestwsrekinilv.buyInvoiceSetDeletedRequest1 = New Zalktis.ServiceTestwsrekinilv.buyInvoiceSetDeletedRequest1
            inValue.buyInvoiceSetDeletedRequest = buyInvoiceSetDeletedRequest
            Return CType(Me,Zalktis.ServiceTestwsrekinilv.B2BPort).buyInvoiceSetDeletedAsync(inValue)
        End Function
        
        ''' <summary>
        ''' Reached by code that holds this client typed as B2BPort, which passes the
        ''' getSaleInvoiceStatusRequest1 wrapper directly.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function ServiceTestwsrekinilv_B2BPort_getSaleInvoiceStatus(ByVal request As Zalktis.ServiceTestwsrekinilv.getSaleInvoiceStatusRequest1) As Zalktis.ServiceTestwsrekinilv.getSaleInvoiceStatusResponse1 Implements Zalktis.ServiceTestwsrekinilv.B2BPort.getSaleInvoiceStatus
            Return MyBase.Channel.getSaleInvoiceStatus(request)
        End Function
        
        ''' <summary>
        ''' Follows the same wrap, call and unwrap steps as buyInvoiceSetDeleted. The request goes
        ''' into getSaleInvoiceStatusRequest1.getSaleInvoiceStatusRequest, and the reply's
        ''' getSaleInvoiceStatusResponse field is returned.
        ''' </summary>
        Public Function getSaleInvoiceStatus(ByVal getSaleInvoiceStatusRequest As Zalktis.ServiceTestwsrekinilv.getSaleInvoiceStatusRequest) As Zalktis.ServiceTestwsrekinilv.getSaleInvoiceStatusResponse
            Dim inValue As Zalktis.ServiceTestwsrekinilv.getSaleInvoiceStatusRequest1 = New Zalktis.ServiceTestwsrekinilv.getSaleInvoiceStatusRequest1
            inValue.getSaleInvoiceStatusRequest = getSaleInvoiceStatusRequest
            Dim retVal As Zalktis.ServiceTestwsrekinilv.getSaleInvoiceStatusResponse1 = CType(Me,Zalktis.ServiceTestwsrekinilv.B2BPort).getSaleInvoiceStatus(inValue)
            Return retVal.getSaleInvoiceStatusResponse
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function ServiceTestwsrekinilv_B2BPort_getSaleInvoiceStatusAsync(ByVal request As Zalktis.ServiceTestwsrekinilv.getSaleInvoiceStatusRequest1) As System.Threading.Tasks.Task(Of Zalktis.ServiceTestwsrekinilv.getSaleInvoiceStatusResponse1) Implements Zalktis.ServiceTestwsrekinilv.B2BPort.getSaleInvoiceStatusAsync
            Return MyBase.Channel.getSaleInvoiceStatusAsync(request)
        End Function
        
        ''' <summary>
        ''' The Task yields getSaleInvoiceStatusResponse1; await it and read
        ''' getSaleInvoiceStatusResponse to get the value the synchronous call returns.
        ''' </summary>
        Public Function getSaleInvoiceStatusAsync(ByVal getSaleInvoiceStatusRequest As Zalktis.ServiceTestwsrekinilv.getSaleInvoiceStatusRequest) As System.Threading.Tasks.Task(Of Zalktis.ServiceTestwsrekinilv.getSaleInvoiceStatusResponse1)
            Dim inValue As Zalktis.ServiceTestwsrekinilv.getSaleInvoiceStatusRequest1 = New Zalktis.ServiceTestwsrekinilv.getSaleInvoiceStatusRequest1
            inValue.getSaleInvoiceStatusRequest = getSaleInvoiceStatusRequest
            Return CType(Me,Zalktis.ServiceTestwsrekinilv.B2BPort).getSaleInvoiceStatusAsync(inValue)
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function ServiceTestwsrekinilv_B2BPort_getBuyInvoiceCount(ByVal request As Zalktis.ServiceTestwsrekinilv.getBuyInvoiceCountRequest1) As Zalktis.ServiceTestwsrekinilv.getBuyInvoiceCountResponse1 Implements Zalktis.ServiceTestwsrekinilv.B2BPort.getBuyInvoiceCount
            Return MyBase.Channel.getBuyInvoiceCount(request)
        End Function
        
        ''' <summary>
        ''' Places the request in getBuyInvoiceCountRequest1 and returns the
        ''' getBuyInvoiceCountResponse field of the reply.
        ''' </summary>
        Public Function getBuyInvoiceCount(ByVal getBuyInvoiceCountRequest As Zalktis.ServiceTestwsrekinilv.getBuyInvoiceCountRequest) As Zalktis.ServiceTestwsrekinilv.getBuyInvoiceCountResponse
            Dim inValue As Zalktis.ServiceTestwsrekinilv.getBuyInvoiceCountRequest1 = New Zalktis.ServiceTestwsrekinilv.getBuyInvoiceCountRequest1
            inValue.getBuyInvoiceCountRequest = getBuyInvoiceCountRequest
            Dim retVal As Zalktis.ServiceTestwsrekinilv.getBuyInvoiceCountResponse1 = CType(Me,Zalktis.ServiceTestwsrekinilv.B2BPort).getBuyInvoiceCount(inValue)
            Return retVal.getBuyInvoiceCountResponse
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function ServiceTestwsrekinilv_B2BPort_getBuyInvoiceCountAsync(ByVal request As Zalktis.ServiceTestwsrekinilv.getBuyInvoiceCountRequest1) As System.Threading.Tasks.Task(Of Zalktis.ServiceTestwsrekinilv.getBuyInvoiceCountResponse1) Implements Zalktis.ServiceTestwsrekinilv.B2BPort.getBuyInvoiceCountAsync
            Return MyBase.Channel.getBuyInvoiceCountAsync(request)
        End Function
        
        ''' <summary>
        ''' Returns a Task of the getBuyInvoiceCountResponse1 wrapper, not of
        ''' getBuyInvoiceCountResponse.
        ''' </summary>
        Public Function getBuyInvoiceCountAsync(ByVal getBuyInvoiceCountRequest As Zalktis.ServiceTestwsrekinilv.getBuyInvoiceCountRequest) As System.Threading.Tasks.Task(Of Zalktis.ServiceTestwsrekinilv.getBuyInvoiceCountResponse1)
            Dim inValue As Zalktis.ServiceTestwsrekinilv.getBuyInvoiceCountRequest1 = New Zalktis.ServiceTestwsrekinilv.getBuyInvoiceCountRequest1
            inValue.getBuyInvoiceCountRequest = getBuyInvoiceCountRequest
            Return CType(Me,Zalktis.ServiceTestwsrekinilv.B2BPort).getBuyInvoiceCountAsync(inValue)
        End Function
        
        ''' <summary>
        ''' Passes the wrapper to the channel unchanged; nothing in this class inspects or alters it
        ''' on the way.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function ServiceTestwsrekinilv_B2BPort_buyInvoiceRecipientRegister(ByVal request As Zalktis.ServiceTestwsrekinilv.buyInvoiceRecipientRegisterRequest1) As Zalktis.ServiceTestwsrekinilv.buyInvoiceRecipientRegisterResponse1 Implements Zalktis.ServiceTestwsrekinilv.B2BPort.buyInvoiceRecipientRegister
            Return MyBase.Channel.buyInvoiceRecipientRegister(request)
        End Function
        
        ''' <summary>
        ''' Wraps the request in buyInvoiceRecipientRegisterRequest1, calls through the interface
        ''' cast and unwraps buyInvoiceRecipientRegisterResponse from the reply.
        ''' </summary>
        Public Function buyInvoiceRecipientRegister(ByVal buyInvoiceRecipientRegisterRequest As Zalktis.ServiceTestwsrekinilv.buyInvoiceRecipientRegisterRequest) As Zalktis.ServiceTestwsrekinilv.buyInvoiceRecipientRegisterResponse
            Dim inValue As Zalktis.ServiceTestwsrekinilv.buyInvoiceRecipientRegisterRequest1 = New Zalktis.ServiceTestwsrekinilv.buyInvoiceRecipientRegisterRequest1
            inValue.buyInvoiceRecipientRegisterRequest = buyInvoiceRecipientRegisterRequest
            Dim retVal As Zalktis.ServiceTestwsrekinilv.buyInvoiceRecipientRegisterResponse1 = CType(Me,Zalktis.ServiceTestwsrekinilv.B2BPort).buyInvoiceRecipientRegister(inValue)
            Return retVal.buyInvoiceRecipientRegisterResponse
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function ServiceTestwsrekinilv_B2BPort_buyInvoiceRecipientRegisterAsync(ByVal request As Zalktis.ServiceTestwsrekinilv.buyInvoiceRecipientRegisterRequest1) As System.Threading.Tasks.Task(Of Zalktis.ServiceTestwsrekinilv.buyInvoiceRecipientRegisterResponse1) Implements Zalktis.ServiceTestwsrekinilv.B2BPort.buyInvoiceRecipientRegisterAsync
            Return MyBase.Channel.buyInvoiceRecipientRegisterAsync(request)
        End Function
        
        ''' <summary>
        ''' The awaited result is the buyInvoiceRecipientRegisterResponse1 wrapper, so the caller
        ''' unwraps it.
        ''' </summary>
        Public Function buyInvoiceRecipientRegisterAsync(ByVal buyInvoiceRecipientRegisterRequest As Zalktis.ServiceTestwsrekinilv.buyInvoiceRecipientRegisterRequest) As System.Threading.Tasks.Task(Of Zalktis.ServiceTestwsrekinilv.buyInvoiceRecipientRegisterResponse1)
            Dim inValue As Zalktis.ServiceTestwsrekinilv.buyInvoiceRecipientRegisterRequest1 = New Zalktis.ServiceTestwsrekinilv.buyInvoiceRecipientRegisterRequest1
            inValue.buyInvoiceRecipientRegisterRequest = buyInvoiceRecipientRegisterRequest
            Return CType(Me,Zalktis.ServiceTestwsrekinilv.B2BPort).buyInvoiceRecipientRegisterAsync(inValue)
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function ServiceTestwsrekinilv_B2BPort_sendSaleInvoice(ByVal request As Zalktis.ServiceTestwsrekinilv.sendSaleInvoiceRequest1) As Zalktis.ServiceTestwsrekinilv.sendSaleInvoiceResponse1 Implements Zalktis.ServiceTestwsrekinilv.B2BPort.sendSaleInvoice
            Return MyBase.Channel.sendSaleInvoice(request)
        End Function
        
        ''' <summary>
        ''' Places the request in sendSaleInvoiceRequest1.sendSaleInvoiceRequest and returns the
        ''' reply's sendSaleInvoiceResponse field. The call blocks until the reply arrives or the
        ''' binding's send timeout expires.
        ''' </summary>
        Public Function sendSaleInvoice(ByVal sendSaleInvoiceRequest As Zalktis.ServiceTestwsrekinilv.sendSaleInvoiceRequest) As Zalktis.ServiceTestwsrekinilv.sendSaleInvoiceResponse
            Dim inValue As Zalktis.ServiceTestwsrekinilv.sendSaleInvoiceRequest1 = New Zalktis.ServiceTestwsrekinilv.sendSaleInvoiceRequest1
            inValue.sendSaleInvoiceRequest = sendSaleInvoiceRequest
            Dim retVal As Zalktis.ServiceTestwsrekinilv.sendSaleInvoiceResponse1 = CType(Me,Zalktis.ServiceTestwsrekinilv.B2BPort).sendSaleInvoice(inValue)
            Return retVal.sendSaleInvoiceResponse
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function ServiceTestwsrekinilv_B2BPort_sendSaleInvoiceAsync(ByVal request As Zalktis.ServiceTestwsrekinilv.sendSaleInvoiceRequest1) As System.Threading.Tasks.Task(Of Zalktis.ServiceTestwsrekinilv.sendSaleInvoiceResponse1) Implements Zalktis.ServiceTestwsrekinilv.B2BPort.sendSaleInvoiceAsync
            Return MyBase.Channel.sendSaleInvoiceAsync(request)
        End Function
        
        ''' <summary>
        ''' Non-blocking form; the Task's result is the sendSaleInvoiceResponse1 wrapper.
        ''' </summary>
        Public Function sendSaleInvoiceAsync(ByVal sendSaleInvoiceRequest As Zalktis.ServiceTestwsrekinilv.sendSaleInvoiceRequest) As System.Threading.Tasks.Task(Of Zalktis.ServiceTestwsrekinilv.sendSaleInvoiceResponse1)
            Dim inValue As Zalktis.ServiceTestwsrekinilv.sendSaleInvoiceRequest1 = New Zalktis.ServiceTestwsrekinilv.sendSaleInvoiceRequest1
            inValue.sendSaleInvoiceRequest = sendSaleInvoiceRequest
            Return CType(Me,Zalktis.ServiceTestwsrekinilv.B2BPort).sendSaleInvoiceAsync(inValue)
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function ServiceTestwsrekinilv_B2BPort_buyInvoiceSetReceived(ByVal request As Zalktis.ServiceTestwsrekinilv.buyInvoiceSetReceivedRequest1) As Zalktis.ServiceTestwsrekinilv.buyInvoiceSetReceivedResponse1 Implements Zalktis.ServiceTestwsrekinilv.B2BPort.buyInvoiceSetReceived
            Return MyBase.Channel.buyInvoiceSetReceived(request)
        End Function
        
        ''' <summary>
        ''' Wraps the request in buyInvoiceSetReceivedRequest1 and returns the
        ''' buyInvoiceSetReceivedResponse field of the reply.
        ''' </summary>
        Public Function buyInvoiceSetReceived(ByVal buyInvoiceSetReceivedRequest As Zalktis.ServiceTestwsrekinilv.buyInvoiceSetReceivedRequest) As Zalktis.ServiceTestwsrekinilv.buyInvoiceSetReceivedResponse
            Dim inValue As Zalktis.ServiceTestwsrekinilv.buyInvoiceSetReceivedRequest1 = New Zalktis.ServiceTestwsrekinilv.buyInvoiceSetReceivedRequest1
            inValue.buyInvoiceSetReceivedRequest = buyInvoiceSetReceivedRequest
            Dim retVal As Zalktis.ServiceTestwsrekinilv.buyInvoiceSetReceivedResponse1 = CType(Me,Zalktis.ServiceTestwsrekinilv.B2BPort).buyInvoiceSetReceived(inValue)
            Return retVal.buyInvoiceSetReceivedResponse
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function ServiceTestwsrekinilv_B2BPort_buyInvoiceSetReceivedAsync(ByVal request As Zalktis.ServiceTestwsrekinilv.buyInvoiceSetReceivedRequest1) As System.Threading.Tasks.Task(Of Zalktis.ServiceTestwsrekinilv.buyInvoiceSetReceivedResponse1) Implements Zalktis.ServiceTestwsrekinilv.B2BPort.buyInvoiceSetReceivedAsync
            Return MyBase.Channel.buyInvoiceSetReceivedAsync(request)
        End Function
        
        ''' <summary>
        ''' Returns a Task of buyInvoiceSetReceivedResponse1; read buyInvoiceSetReceivedResponse
        ''' from it after awaiting.
        ''' </summary>
        Public Function buyInvoiceSetReceivedAsync(ByVal buyInvoiceSetReceivedRequest As Zalktis.ServiceTestwsrekinilv.buyInvoiceSetReceivedRequest) As System.Threading.Tasks.Task(Of Zalktis.ServiceTestwsrekinilv.buyInvoiceSetReceivedResponse1)
            Dim inValue As Zalktis.ServiceTestwsrekinilv.buyInvoiceSetReceivedRequest1 = New Zalktis.ServiceTestwsrekinilv.buyInvoiceSetReceivedRequest1
            inValue.buyInvoiceSetReceivedRequest = buyInvoiceSetReceivedRequest
            Return CType(Me,Zalktis.ServiceTestwsrekinilv.B2BPort).buyInvoiceSetReceivedAsync(inValue)
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function ServiceTestwsrekinilv_B2BPort_getBuyInvoice(ByVal request As Zalktis.ServiceTestwsrekinilv.getBuyInvoiceRequest1) As Zalktis.ServiceTestwsrekinilv.getBuyInvoiceResponse1 Implements Zalktis.ServiceTestwsrekinilv.B2BPort.getBuyInvoice
            Return MyBase.Channel.getBuyInvoice(request)
        End Function
        
        ''' <summary>
        ''' Places the request in getBuyInvoiceRequest1 and returns the reply's
        ''' getBuyInvoiceResponse field.
        ''' </summary>
        Public Function getBuyInvoice(ByVal getBuyInvoiceRequest As Zalktis.ServiceTestwsrekinilv.getBuyInvoiceRequest) As Zalktis.ServiceTestwsrekinilv.getBuyInvoiceResponse
            Dim inValue As Zalktis.ServiceTestwsrekinilv.getBuyInvoiceRequest1 = New Zalktis.ServiceTestwsrekinilv.getBuyInvoiceRequest1
            inValue.getBuyInvoiceRequest = getBuyInvoiceRequest
            Dim retVal As Zalktis.ServiceTestwsrekinilv.getBuyInvoiceResponse1 = CType(Me,Zalktis.ServiceTestwsrekinilv.B2BPort).getBuyInvoice(inValue)
            Return retVal.getBuyInvoiceResponse
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function ServiceTestwsrekinilv_B2BPort_getBuyInvoiceAsync(ByVal request As Zalktis.ServiceTestwsrekinilv.getBuyInvoiceRequest1) As System.Threading.Tasks.Task(Of Zalktis.ServiceTestwsrekinilv.getBuyInvoiceResponse1) Implements Zalktis.ServiceTestwsrekinilv.B2BPort.getBuyInvoiceAsync
            Return MyBase.Channel.getBuyInvoiceAsync(request)
        End Function
        
        ''' <summary>
        ''' The Task yields the getBuyInvoiceResponse1 wrapper rather than the inner response.
        ''' </summary>
        Public Function getBuyInvoiceAsync(ByVal getBuyInvoiceRequest As Zalktis.ServiceTestwsrekinilv.getBuyInvoiceRequest) As System.Threading.Tasks.Task(Of Zalktis.ServiceTestwsrekinilv.getBuyInvoiceResponse1)
            Dim inValue As Zalktis.ServiceTestwsrekinilv.getBuyInvoiceRequest1 = New Zalktis.ServiceTestwsrekinilv.getBuyInvoiceRequest1
            inValue.getBuyInvoiceRequest = getBuyInvoiceRequest
            Return CType(Me,Zalktis.ServiceTestwsrekinilv.B2BPort).getBuyInvoiceAsync(inValue)
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function ServiceTestwsrekinilv_B2BPort_hello(ByVal request As Zalktis.ServiceTestwsrekinilv.helloRequest1) As Zalktis.ServiceTestwsrekinilv.helloResponse1 Implements Zalktis.ServiceTestwsrekinilv.B2BPort.hello
            Return MyBase.Channel.hello(request)
        End Function
        
        ''' <summary>
        ''' Follows the same pattern for hello: the request goes into helloRequest1.helloRequest,
        ''' and helloResponse is read from the reply.
        ''' </summary>
        Public Function hello(ByVal helloRequest As Zalktis.ServiceTestwsrekinilv.helloRequest) As Zalktis.ServiceTestwsrekinilv.helloResponse
            Dim inValue As Zalktis.ServiceTestwsrekinilv.helloRequest1 = New Zalktis.ServiceTestwsrekinilv.helloRequest1
            inValue.helloRequest = helloRequest
            Dim retVal As Zalktis.ServiceTestwsrekinilv.helloResponse1 = CType(Me,Zalktis.ServiceTestwsrekinilv.B2BPort).hello(inValue)
            Return retVal.helloResponse
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function ServiceTestwsrekinilv_B2BPort_helloAsync(ByVal request As Zalktis.ServiceTestwsrekinilv.helloRequest1) As System.Threading.Tasks.Task(Of Zalktis.ServiceTestwsrekinilv.helloResponse1) Implements Zalktis.ServiceTestwsrekinilv.B2BPort.helloAsync
            Return MyBase.Channel.helloAsync(request)
        End Function
        
        ''' <summary>
        ''' Returns a Task of helloResponse1; the inner helloResponse is read after awaiting.
        ''' </summary>
        Public Function helloAsync(ByVal helloRequest As Zalktis.ServiceTestwsrekinilv.helloRequest) As System.Threading.Tasks.Task(Of Zalktis.ServiceTestwsrekinilv.helloResponse1)
            Dim inValue As Zalktis.ServiceTestwsrekinilv.helloRequest1 = New Zalktis.ServiceTestwsrekinilv.helloRequest1
            inValue.helloRequest = helloRequest
            Return CType(Me,Zalktis.ServiceTestwsrekinilv.B2BPort).helloAsync(inValue)
        End Function
        
    End Class
    
End Namespace
