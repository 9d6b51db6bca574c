' Wraps a WCF ClientBase channel to the B2BPort contract so callers can invoke its eight
' operations (buyInvoiceSetDeleted, getSaleInvoiceStatus, getBuyInvoiceCount,
' buyInvoiceRecipientRegister, sendSaleInvoice, buyInvoiceSetReceived, getBuyInvoice and hello),
' each in a blocking and a Task-returning form. Every operation has two layers. A public
' convenience method takes the bare request, places it in the matching ...Request1 message object
' and calls through the B2BPort interface. An interface implementation, marked EditorBrowsable
' Advanced, hands that message object to MyBase.Channel. The blocking convenience methods unwrap
' the ...Response1 message and return only its inner response, while the Async ones return a Task
' of the still-wrapped ...Response1. All connection state (binding, address and channel) lives in
' the ClientBase base class and is fixed by whichever constructor was used.
Option Strict On
Option Explicit On

Imports Zalktis
Namespace Servicewsrekinilv
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class B2BPortClient
        Inherits System.ServiceModel.ClientBase(Of Zalktis.Servicewsrekinilv.B2BPort)
        Implements Zalktis.Servicewsrekinilv.B2BPort
        
        '''<remarks/>
        Public Sub New()
            ' Takes binding and address from the client endpoint configured for the B2BPort
            ' contract in the application's configuration file.
            MyBase.New
        End Sub
        
        '''<remarks/>
        Public Sub New(ByVal endpointConfigurationName As String)
            ' Selects a client endpoint by its configuration name, which is needed when more than
            ' one configured endpoint serves this contract.
            MyBase.New(endpointConfigurationName)
        End Sub
        
        '''<remarks/>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            ' Reads binding and behaviors from the named endpoint but replaces its address with
            ' remoteAddress, given as a URI string, so one configured endpoint can be aimed at
            ' different hosts.
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        '''<remarks/>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            ' Behaves like the string overload, but the address arrives as an EndpointAddress,
            ' which can also carry identity and headers along with the URI.
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        '''<remarks/>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            ' Builds the endpoint entirely in code from the given binding and address, so no
            ' configuration file entry is read or required.
            MyBase.New(binding, remoteAddress)
        End Sub
        
        '''<remarks/>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function Servicewsrekinilv_B2BPort_buyInvoiceSetDeleted(ByVal request As Zalktis.Servicewsrekinilv.buyInvoiceSetDeletedRequest1) As Zalktis.Servicewsrekinilv.buyInvoiceSetDeletedResponse1 Implements Zalktis.Servicewsrekinilv.B2BPort.buyInvoiceSetDeleted
            ' Sends the wrapped message on the channel held by ClientBase, which creates it on
            ' first use. Nothing is converted or caught, so faults and communication exceptions
            ' from the channel reach the caller unchanged. The public buyInvoiceSetDeleted below
            ' reaches this member only through the interface.
            Return MyBase.Channel.buyInvoiceSetDeleted(request)
        End Function
        
        '''<remarks/>
        Public Function buyInvoiceSetDeleted(ByVal buyInvoiceSetDeletedRequest As Zalktis.Servicewsrekinilv.buyInvoiceSetDeletedRequest) As Zalktis.Servicewsrekinilv.buyInvoiceSetDeletedResponse
            ' The contract operates on the ...Request1 message type, so the caller's bare request
            ' is stored in a new wrapper object on every call; the argument is not checked for
            ' Nothing here.
            Dim inValue As Zalktis.Servicewsrekinilv.buyInvoiceSetDeletedRequest1 = New Zalktis.Servicewsrekinilv.buyInvoiceSetDeletedRequest1()
            inValue.buyInvoiceSetDeletedRequest = buyInvoiceSetDeletedRequest
            ' Casting Me to B2BPort selects the interface member that takes the wrapper, which
            ' this class implements as Servicewsrekinilv_B2BPort_buyInvoiceSetDeleted. Called on
            ' Me directly, the name would resolve to this method, whose parameter type does not
            ' accept a Request1.
            Dim retVal As Zalktis.Servicewsrekinilv.buyInvoiceSetDeletedResponse1 = CType(Me,Zalktis.Servicewsrekinilv.B2BPort).buyInvoiceSetDeleted(inValue)
            ' Only the inner response leaves this method, so callers of the blocking form never
            ' handle the buyInvoiceSetDeletedResponse1 wrapper.
            Return retVal.buyInvoiceSetDeletedResponse
        End Function
        
        '''<remarks/>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function Servicewsrekinilv_B2BPort_buyInvoiceSetDeletedAsync(ByVal request As Zalktis.Servicewsrekinilv.buyInvoiceSetDeletedRequest1) As System.Threading.Tasks.Task(Of Zalktis.Servicewsrekinilv.buyInvoiceSetDeletedResponse1) Implements Zalktis.Servicewsrekinilv.B2BPort.buyInvoiceSetDeletedAsync
            ' Returns the channel's task without awaiting it, so any fault from the call is
            ' observed when the caller awaits the task or reads its Result.
            Return MyBase.Channel.buyInvoiceSetDeletedAsync(request)
        End Function
        
        '''<remarks/>
        Public Function buyInvoiceSetDeletedAsync(ByVal buyInvoiceSetDeletedRequest As Zalktis.Servicewsrekinilv.buyInvoiceSetDeletedRequest) As System.Threading.Tasks.Task(Of Zalktis.Servicewsrekinilv.buyInvoiceSetDeletedResponse1)
            ' Wrapping is the same as in the blocking form, but the result is not unwrapped:
            ' awaiting code receives buyInvoiceSetDeletedResponse1 and must read its
            ' buyInvoiceSetDeletedResponse property itself.
            Dim inValue As Zalktis.Servicewsrekinilv.buyInvoiceSetDeletedRequest1 = New Zalktis.Servicewsrekinilv.buyInvoiceSetDeletedRequest1()
            inValue.buyInvoiceSetDeletedRequest = buyInvoiceSetDeletedRequest
            ' Goes through the interface cast for the same reason as the blocking call, ending in
            ' Servicewsrekinilv_B2BPort_buyInvoiceSetDeletedAsync.
            Return CType(Me,Zalktis.Servicewsrekinilv.B2BPort).buyInvoiceSetDeletedAsync(inValue)
        End Function
        
        '''<remarks/>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function Servicewsrekinilv_B2BPort_getSaleInvoiceStatus(ByVal request As Zalktis.Servicewsrekinilv.getSaleInvoiceStatusRequest1) As Zalktis.Servicewsrekinilv.getSaleInvoiceStatusResponse1 Implements Zalktis.Servicewsrekinilv.B2BPort.getSaleInvoiceStatus
            ' Explicit-interface half of getSaleInvoiceStatus, which passes the
            ' getSaleInvoiceStatusRequest1 message to the channel as it is.
            Return MyBase.Channel.getSaleInvoiceStatus(request)
        End Function
        
        '''<remarks/>
        Public Function getSaleInvoiceStatus(ByVal getSaleInvoiceStatusRequest As Zalktis.Servicewsrekinilv.getSaleInvoiceStatusRequest) As Zalktis.Servicewsrekinilv.getSaleInvoiceStatusResponse
            ' A new wrapper is built for each call, so no message object is reused between calls
            ' on the same client.
            Dim inValue As Zalktis.Servicewsrekinilv.getSaleInvoiceStatusRequest1 = New Zalktis.Servicewsrekinilv.getSaleInvoiceStatusRequest1()
            inValue.getSaleInvoiceStatusRequest = getSaleInvoiceStatusRequest
            ' Routing through the interface keeps a single path to the channel for both this
            ' convenience method and code that holds the client as a B2BPort.
            Dim retVal As Zalktis.Servicewsrekinilv.getSaleInvoiceStatusResponse1 = CType(Me,Zalktis.Servicewsrekinilv.B2BPort).getSaleInvoiceStatus(inValue)
            ' Only the inner getSaleInvoiceStatusResponse is read; the outer wrapper is discarded
            ' here.
            Return retVal.getSaleInvoiceStatusResponse
        End Function
        
        '''<remarks/>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function Servicewsrekinilv_B2BPort_getSaleInvoiceStatusAsync(ByVal request As Zalktis.Servicewsrekinilv.getSaleInvoiceStatusRequest1) As System.Threading.Tasks.Task(Of Zalktis.Servicewsrekinilv.getSaleInvoiceStatusResponse1) Implements Zalktis.Servicewsrekinilv.B2BPort.getSaleInvoiceStatusAsync
            ' Hands back the channel task for the wrapped getSaleInvoiceStatusResponse1 message
            ' without awaiting it.
            Return MyBase.Channel.getSaleInvoiceStatusAsync(request)
        End Function
        
        '''<remarks/>
        Public Function getSaleInvoiceStatusAsync(ByVal getSaleInvoiceStatusRequest As Zalktis.Servicewsrekinilv.getSaleInvoiceStatusRequest) As System.Threading.Tasks.Task(Of Zalktis.Servicewsrekinilv.getSaleInvoiceStatusResponse1)
            ' Unlike the blocking getSaleInvoiceStatus, this form leaves the result wrapped, so
            ' the two forms return different types for the same operation.
            Dim inValue As Zalktis.Servicewsrekinilv.getSaleInvoiceStatusRequest1 = New Zalktis.Servicewsrekinilv.getSaleInvoiceStatusRequest1()
            inValue.getSaleInvoiceStatusRequest = getSaleInvoiceStatusRequest
            Return CType(Me,Zalktis.Servicewsrekinilv.B2BPort).getSaleInvoiceStatusAsync(inValue)
        End Function
        
        '''<remarks/>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function Servicewsrekinilv_B2BPort_getBuyInvoiceCount(ByVal request As Zalktis.Servicewsrekinilv.getBuyInvoiceCountRequest1) As Zalktis.Servicewsrekinilv.getBuyInvoiceCountResponse1 Implements Zalktis.Servicewsrekinilv.B2BPort.getBuyInvoiceCount
            ' Explicit-interface member for getBuyInvoiceCount that forwards the message unchanged
            ' to the shared channel.
            Return MyBase.Channel.getBuyInvoiceCount(request)
        End Function
        
        '''<remarks/>
        Public Function getBuyInvoiceCount(ByVal getBuyInvoiceCountRequest As Zalktis.Servicewsrekinilv.getBuyInvoiceCountRequest) As Zalktis.Servicewsrekinilv.getBuyInvoiceCountResponse
            ' The bare getBuyInvoiceCountRequest becomes the one property of a new
            ' getBuyInvoiceCountRequest1, which is the shape the contract sends.
            Dim inValue As Zalktis.Servicewsrekinilv.getBuyInvoiceCountRequest1 = New Zalktis.Servicewsrekinilv.getBuyInvoiceCountRequest1()
            inValue.getBuyInvoiceCountRequest = getBuyInvoiceCountRequest
            ' This call lands in Servicewsrekinilv_B2BPort_getBuyInvoiceCount and blocks until the
            ' channel returns a reply or throws.
            Dim retVal As Zalktis.Servicewsrekinilv.getBuyInvoiceCountResponse1 = CType(Me,Zalktis.Servicewsrekinilv.B2BPort).getBuyInvoiceCount(inValue)
            ' The count response is taken out of its wrapper before being returned.
            Return retVal.getBuyInvoiceCountResponse
        End Function
        
        '''<remarks/>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function Servicewsrekinilv_B2BPort_getBuyInvoiceCountAsync(ByVal request As Zalktis.Servicewsrekinilv.getBuyInvoiceCountRequest1) As System.Threading.Tasks.Task(Of Zalktis.Servicewsrekinilv.getBuyInvoiceCountResponse1) Implements Zalktis.Servicewsrekinilv.B2BPort.getBuyInvoiceCountAsync
            ' Forwards to the channel's Task-based getBuyInvoiceCountAsync and returns the wrapped
            ' response type.
            Return MyBase.Channel.getBuyInvoiceCountAsync(request)
        End Function
        
        '''<remarks/>
        Public Function getBuyInvoiceCountAsync(ByVal getBuyInvoiceCountRequest As Zalktis.Servicewsrekinilv.getBuyInvoiceCountRequest) As System.Threading.Tasks.Task(Of Zalktis.Servicewsrekinilv.getBuyInvoiceCountResponse1)
            ' Callers awaiting this receive getBuyInvoiceCountResponse1 and read
            ' getBuyInvoiceCountResponse from it.
            Dim inValue As Zalktis.Servicewsrekinilv.getBuyInvoiceCountRequest1 = New Zalktis.Servicewsrekinilv.getBuyInvoiceCountRequest1()
            inValue.getBuyInvoiceCountRequest = getBuyInvoiceCountRequest
            Return CType(Me,Zalktis.Servicewsrekinilv.B2BPort).getBuyInvoiceCountAsync(inValue)
        End Function
        
        '''<remarks/>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function Servicewsrekinilv_B2BPort_buyInvoiceRecipientRegister(ByVal request As Zalktis.Servicewsrekinilv.buyInvoiceRecipientRegisterRequest1) As Zalktis.Servicewsrekinilv.buyInvoiceRecipientRegisterResponse1 Implements Zalktis.Servicewsrekinilv.B2BPort.buyInvoiceRecipientRegister
            ' Explicit-interface member for buyInvoiceRecipientRegister, hidden from IntelliSense
            ' by the Advanced browsable state but still public.
            Return MyBase.Channel.buyInvoiceRecipientRegister(request)
        End Function
        
        '''<remarks/>
        Public Function buyInvoiceRecipientRegister(ByVal buyInvoiceRecipientRegisterRequest As Zalktis.Servicewsrekinilv.buyInvoiceRecipientRegisterRequest) As Zalktis.Servicewsrekinilv.buyInvoiceRecipientRegisterResponse
            ' Wraps the register request in buyInvoiceRecipientRegisterRequest1, following the
            ' same path as the other operations.
            Dim inValue As Zalktis.Servicewsrekinilv.buyInvoiceRecipientRegisterRequest1 = New Zalktis.Servicewsrekinilv.buyInvoiceRecipientRegisterRequest1()
            inValue.buyInvoiceRecipientRegisterRequest = buyInvoiceRecipientRegisterRequest
            ' Blocks on the channel through the interface-dispatched member above.
            Dim retVal As Zalktis.Servicewsrekinilv.buyInvoiceRecipientRegisterResponse1 = CType(Me,Zalktis.Servicewsrekinilv.B2BPort).buyInvoiceRecipientRegister(inValue)
            ' Returns only the inner buyInvoiceRecipientRegisterResponse.
            Return retVal.buyInvoiceRecipientRegisterResponse
        End Function
        
        '''<remarks/>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function Servicewsrekinilv_B2BPort_buyInvoiceRecipientRegisterAsync(ByVal request As Zalktis.Servicewsrekinilv.buyInvoiceRecipientRegisterRequest1) As System.Threading.Tasks.Task(Of Zalktis.Servicewsrekinilv.buyInvoiceRecipientRegisterResponse1) Implements Zalktis.Servicewsrekinilv.B2BPort.buyInvoiceRecipientRegisterAsync
            ' Task-based counterpart that forwards the wrapped message directly to the channel.
            Return MyBase.Channel.buyInvoiceRecipientRegisterAsync(request)
        End Function
        
        '''<remarks/>
        Public Function buyInvoiceRecipientRegisterAsync(ByVal buyInvoiceRecipientRegisterRequest As Zalktis.Servicewsrekinilv.buyInvoiceRecipientRegisterRequest) As System.Threading.Tasks.Task(Of Zalktis.Servicewsrekinilv.buyInvoiceRecipientRegisterResponse1)
            ' The Task returned yields buyInvoiceRecipientRegisterResponse1; the inner response is
            ' not extracted for async callers.
            Dim inValue As Zalktis.Servicewsrekinilv.buyInvoiceRecipientRegisterRequest1 = New Zalktis.Servicewsrekinilv.buyInvoiceRecipientRegisterRequest1()
            inValue.buyInvoiceRecipientRegisterRequest = buyInvoiceRecipientRegisterRequest
            Return CType(Me,Zalktis.Servicewsrekinilv.B2BPort).buyInvoiceRecipientRegisterAsync(inValue)
        End Function
        
        '''<remarks/>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function Servicewsrekinilv_B2BPort_sendSaleInvoice(ByVal request As Zalktis.Servicewsrekinilv.sendSaleInvoiceRequest1) As Zalktis.Servicewsrekinilv.sendSaleInvoiceResponse1 Implements Zalktis.Servicewsrekinilv.B2BPort.sendSaleInvoice
            ' Explicit-interface member for sendSaleInvoice, forwarding the
            ' sendSaleInvoiceRequest1 message to the channel.
            Return MyBase.Channel.sendSaleInvoice(request)
        End Function
        
        '''<remarks/>
        Public Function sendSaleInvoice(ByVal sendSaleInvoiceRequest As Zalktis.Servicewsrekinilv.sendSaleInvoiceRequest) As Zalktis.Servicewsrekinilv.sendSaleInvoiceResponse
            ' Worked trace: sendSaleInvoice(r) builds w with w.sendSaleInvoiceRequest = r, calls
            ' Servicewsrekinilv_B2BPort_sendSaleInvoice(w), the channel returns x, and the method
            ' returns x.sendSaleInvoiceResponse.
            Dim inValue As Zalktis.Servicewsrekinilv.sendSaleInvoiceRequest1 = New Zalktis.Servicewsrekinilv.sendSaleInvoiceRequest1()
            inValue.sendSaleInvoiceRequest = sendSaleInvoiceRequest
            ' The interface cast is what selects the wrapper-typed overload described in the
            ' trace.
            Dim retVal As Zalktis.Servicewsrekinilv.sendSaleInvoiceResponse1 = CType(Me,Zalktis.Servicewsrekinilv.B2BPort).sendSaleInvoice(inValue)
            Return retVal.sendSaleInvoiceResponse
        End Function
        
        '''<remarks/>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function Servicewsrekinilv_B2BPort_sendSaleInvoiceAsync(ByVal request As Zalktis.Servicewsrekinilv.sendSaleInvoiceRequest1) As System.Threading.Tasks.Task(Of Zalktis.Servicewsrekinilv.sendSaleInvoiceResponse1) Implements Zalktis.Servicewsrekinilv.B2BPort.sendSaleInvoiceAsync
            ' Returns the channel's task for sendSaleInvoiceAsync directly, without awaiting it.
            Return MyBase.Channel.sendSaleInvoiceAsync(request)
        End Function
        
        '''<remarks/>
        Public Function sendSaleInvoiceAsync(ByVal sendSaleInvoiceRequest As Zalktis.Servicewsrekinilv.sendSaleInvoiceRequest) As System.Threading.Tasks.Task(Of Zalktis.Servicewsrekinilv.sendSaleInvoiceResponse1)
            ' The wrapper is built synchronously before the task is obtained, so the caller's
            ' request object is captured at call time.
            Dim inValue As Zalktis.Servicewsrekinilv.sendSaleInvoiceRequest1 = New Zalktis.Servicewsrekinilv.sendSaleInvoiceRequest1()
            inValue.sendSaleInvoiceRequest = sendSaleInvoiceRequest
            Return CType(Me,Zalktis.Servicewsrekinilv.B2BPort).sendSaleInvoiceAsync(inValue)
        End Function
        
        '''<remarks/>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function Servicewsrekinilv_B2BPort_buyInvoiceSetReceived(ByVal request As Zalktis.Servicewsrekinilv.buyInvoiceSetReceivedRequest1) As Zalktis.Servicewsrekinilv.buyInvoiceSetReceivedResponse1 Implements Zalktis.Servicewsrekinilv.B2BPort.buyInvoiceSetReceived
            ' Explicit-interface member for buyInvoiceSetReceived, forwarding its wrapper message
            ' to the channel.
            Return MyBase.Channel.buyInvoiceSetReceived(request)
        End Function
        
        '''<remarks/>
        Public Function buyInvoiceSetReceived(ByVal buyInvoiceSetReceivedRequest As Zalktis.Servicewsrekinilv.buyInvoiceSetReceivedRequest) As Zalktis.Servicewsrekinilv.buyInvoiceSetReceivedResponse
            ' Wraps the bare buyInvoiceSetReceivedRequest in the message type the contract
            ' expects.
            Dim inValue As Zalktis.Servicewsrekinilv.buyInvoiceSetReceivedRequest1 = New Zalktis.Servicewsrekinilv.buyInvoiceSetReceivedRequest1()
            inValue.buyInvoiceSetReceivedRequest = buyInvoiceSetReceivedRequest
            ' Dispatches through the interface to reach the channel-backed member.
            Dim retVal As Zalktis.Servicewsrekinilv.buyInvoiceSetReceivedResponse1 = CType(Me,Zalktis.Servicewsrekinilv.B2BPort).buyInvoiceSetReceived(inValue)
            ' Unwraps the reply so callers see buyInvoiceSetReceivedResponse only.
            Return retVal.buyInvoiceSetReceivedResponse
        End Function
        
        '''<remarks/>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function Servicewsrekinilv_B2BPort_buyInvoiceSetReceivedAsync(ByVal request As Zalktis.Servicewsrekinilv.buyInvoiceSetReceivedRequest1) As System.Threading.Tasks.Task(Of Zalktis.Servicewsrekinilv.buyInvoiceSetReceivedResponse1) Implements Zalktis.Servicewsrekinilv.B2BPort.buyInvoiceSetReceivedAsync
            ' Task-based channel call for buyInvoiceSetReceived; its result stays in the wrapped
            ' response type.
            Return MyBase.Channel.buyInvoiceSetReceivedAsync(request)
        End Function
        
        '''<remarks/>
        Public Function buyInvoiceSetReceivedAsync(ByVal buyInvoiceSetReceivedRequest As Zalktis.Servicewsrekinilv.buyInvoiceSetReceivedRequest) As System.Threading.Tasks.Task(Of Zalktis.Servicewsrekinilv.buyInvoiceSetReceivedResponse1)
            ' Awaiting code must read buyInvoiceSetReceivedResponse from the
            ' buyInvoiceSetReceivedResponse1 it receives.
            Dim inValue As Zalktis.Servicewsrekinilv.buyInvoiceSetReceivedRequest1 = New Zalktis.Servicewsrekinilv.buyInvoiceSetReceivedRequest1()
            inValue.buyInvoiceSetReceivedRequest = buyInvoiceSetReceivedRequest
            Return CType(Me,Zalktis.Servicewsrekinilv.B2BPort).buyInvoiceSetReceivedAsync(inValue)
        End Function
        
        '''<remarks/>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function Servicewsrekinilv_B2BPort_getBuyInvoice(ByVal request As Zalktis.Servicewsrekinilv.getBuyInvoiceRequest1) As Zalktis.Servicewsrekinilv.getBuyInvoiceResponse1 Implements Zalktis.Servicewsrekinilv.B2BPort.getBuyInvoice
            ' Explicit-interface member for getBuyInvoice, passing getBuyInvoiceRequest1 to the
            ' channel unchanged.
            Return MyBase.Channel.getBuyInvoice(request)
        End Function
        
        '''<remarks/>
        Public Function getBuyInvoice(ByVal getBuyInvoiceRequest As Zalktis.Servicewsrekinilv.getBuyInvoiceRequest) As Zalktis.Servicewsrekinilv.getBuyInvoiceResponse
            ' Builds the getBuyInvoiceRequest1 wrapper around the caller's request.
            Dim inValue As Zalktis.Servicewsrekinilv.getBuyInvoiceRequest1 = New Zalktis.Servicewsrekinilv.getBuyInvoiceRequest1()
            inValue.getBuyInvoiceRequest = getBuyInvoiceRequest
            ' The call blocks until the channel returns the wrapped getBuyInvoiceResponse1 or
            ' throws.
            Dim retVal As Zalktis.Servicewsrekinilv.getBuyInvoiceResponse1 = CType(Me,Zalktis.Servicewsrekinilv.B2BPort).getBuyInvoice(inValue)
            ' Returns the inner getBuyInvoiceResponse taken from the wrapper.
            Return retVal.getBuyInvoiceResponse
        End Function
        
        '''<remarks/>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function Servicewsrekinilv_B2BPort_getBuyInvoiceAsync(ByVal request As Zalktis.Servicewsrekinilv.getBuyInvoiceRequest1) As System.Threading.Tasks.Task(Of Zalktis.Servicewsrekinilv.getBuyInvoiceResponse1) Implements Zalktis.Servicewsrekinilv.B2BPort.getBuyInvoiceAsync
            ' Forwards to getBuyInvoiceAsync on the channel without awaiting.
            Return MyBase.Channel.getBuyInvoiceAsync(request)
        End Function
        
        '''<remarks/>
        Public Function getBuyInvoiceAsync(ByVal getBuyInvoiceRequest As Zalktis.Servicewsrekinilv.getBuyInvoiceRequest) As System.Threading.Tasks.Task(Of Zalktis.Servicewsrekinilv.getBuyInvoiceResponse1)
            ' As with the other Async helpers, the Task yields the wrapper getBuyInvoiceResponse1,
            ' not the inner response.
            Dim inValue As Zalktis.Servicewsrekinilv.getBuyInvoiceRequest1 = New Zalktis.Servicewsrekinilv.getBuyInvoiceRequest1()
            inValue.getBuyInvoiceRequest = getBuyInvoiceRequest
            Return CType(Me,Zalktis.Servicewsrekinilv.B2BPort).getBuyInvoiceAsync(inValue)
        End Function
        
        '''<remarks/>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function Servicewsrekinilv_B2BPort_hello(ByVal request As Zalktis.Servicewsrekinilv.helloRequest1) As Zalktis.Servicewsrekinilv.helloResponse1 Implements Zalktis.Servicewsrekinilv.B2BPort.hello
            ' Explicit-interface member for hello, the last operation, which forwards the
            ' helloRequest1 message to the channel.
            Return MyBase.Channel.hello(request)
        End Function
        
        '''<remarks/>
        Public Function hello(ByVal helloRequest As Zalktis.Servicewsrekinilv.helloRequest) As Zalktis.Servicewsrekinilv.helloResponse
            ' Same wrap, dispatch and unwrap sequence as every other blocking operation in this
            ' class.
            Dim inValue As Zalktis.Servicewsrekinilv.helloRequest1 = New Zalktis.Servicewsrekinilv.helloRequest1()
            inValue.helloRequest = helloRequest
            ' Reaches Servicewsrekinilv_B2BPort_hello through the interface cast.
            Dim retVal As Zalktis.Servicewsrekinilv.helloResponse1 = CType(Me,Zalktis.Servicewsrekinilv.B2BPort).hello(inValue)
            ' Returns helloResponse taken from the helloResponse1 wrapper.
            Return retVal.helloResponse
        End Function
        
        '''<remarks/>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function Servicewsrekinilv_B2BPort_helloAsync(ByVal request As Zalktis.Servicewsrekinilv.helloRequest1) As System.Threading.Tasks.Task(Of Zalktis.Servicewsrekinilv.helloResponse1) Implements Zalktis.Servicewsrekinilv.B2BPort.helloAsync
            ' Task-based channel call for hello, returning the wrapped helloResponse1.
            Return MyBase.Channel.helloAsync(request)
        End Function
        
        '''<remarks/>
        Public Function helloAsync(ByVal helloRequest As Zalktis.Servicewsrekinilv.helloRequest) As System.Threading.Tasks.Task(Of Zalktis.Servicewsrekinilv.helloResponse1)
            ' Awaiting code receives helloResponse1 and must read helloResponse from it itself.
            Dim inValue As Zalktis.Servicewsrekinilv.helloRequest1 = New Zalktis.Servicewsrekinilv.helloRequest1()
            inValue.helloRequest = helloRequest
            Return CType(Me,Zalktis.Servicewsrekinilv.B2BPort).helloAsync(inValue)
        End Function
    End Class
    
End Namespace
