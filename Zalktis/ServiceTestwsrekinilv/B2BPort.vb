' Declares the SOAP service contract that a WCF client proxy calls through. Every operation comes
' as a pair: a blocking method and a Task-returning method with the Async suffix. WCF maps both
' onto one operation, so they exchange the same messages. Only the blocking member of each pair
' carries the XmlSerializer format, so requests, responses and fault details go through
' XmlSerializer rather than the data contract serializer. A call needs a configured endpoint whose
' contract matches the ConfigurationName below.
Option Strict On
Option Explicit On


Namespace ServiceTestwsrekinilv
    
    ''' <summary>
    ''' ConfigurationName is the contract name that a client endpoint in the application
    ''' configuration must give, so the proxy can find its address and binding. Namespace becomes
    ''' the XML namespace of the contract.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute([Namespace]:="http://spring.io/guides/b2b-soap-web-service", ConfigurationName:="ServiceTestwsrekinilv.B2BPort")>  _
    Public Interface B2BPort
        
        ''' <summary>
        ''' An empty Action sends the request without a specific action value, and ReplyAction "*"
        ''' accepts a reply whatever its action. The call blocks until the reply or a fault arrives;
        ''' a fault surfaces as an exception.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function buyInvoiceSetDeleted(ByVal request As Zalktis.ServiceTestwsrekinilv.buyInvoiceSetDeletedRequest1) As Zalktis.ServiceTestwsrekinilv.buyInvoiceSetDeletedResponse1
        
        ''' <summary>
        ''' The awaitable twin of buyInvoiceSetDeleted. It sends the same message, but the Task
        ''' completes when the reply arrives instead of blocking the caller, and a fault faults the
        ''' Task.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*")>  _
        Function buyInvoiceSetDeletedAsync(ByVal request As Zalktis.ServiceTestwsrekinilv.buyInvoiceSetDeletedRequest1) As System.Threading.Tasks.Task(Of Zalktis.ServiceTestwsrekinilv.buyInvoiceSetDeletedResponse1)
        
        ''' <summary>
        ''' Same attribute pattern as buyInvoiceSetDeleted: the request travels as
        ''' getSaleInvoiceStatusRequest1 and the reply is read into getSaleInvoiceStatusResponse1.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function getSaleInvoiceStatus(ByVal request As Zalktis.ServiceTestwsrekinilv.getSaleInvoiceStatusRequest1) As Zalktis.ServiceTestwsrekinilv.getSaleInvoiceStatusResponse1
        
        ''' <summary>
        ''' Task-based form of getSaleInvoiceStatus, sharing its operation and messages.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*")>  _
        Function getSaleInvoiceStatusAsync(ByVal request As Zalktis.ServiceTestwsrekinilv.getSaleInvoiceStatusRequest1) As System.Threading.Tasks.Task(Of Zalktis.ServiceTestwsrekinilv.getSaleInvoiceStatusResponse1)
        
        ''' <summary>
        ''' Blocking request whose reply is deserialized with XmlSerializer into
        ''' getBuyInvoiceCountResponse1.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function getBuyInvoiceCount(ByVal request As Zalktis.ServiceTestwsrekinilv.getBuyInvoiceCountRequest1) As Zalktis.ServiceTestwsrekinilv.getBuyInvoiceCountResponse1
        
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*")>  _
        Function getBuyInvoiceCountAsync(ByVal request As Zalktis.ServiceTestwsrekinilv.getBuyInvoiceCountRequest1) As System.Threading.Tasks.Task(Of Zalktis.ServiceTestwsrekinilv.getBuyInvoiceCountResponse1)
        
        ''' <summary>
        ''' Blocks the calling thread for the round trip, like every non-Async member here.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function buyInvoiceRecipientRegister(ByVal request As Zalktis.ServiceTestwsrekinilv.buyInvoiceRecipientRegisterRequest1) As Zalktis.ServiceTestwsrekinilv.buyInvoiceRecipientRegisterResponse1
        
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*")>  _
        Function buyInvoiceRecipientRegisterAsync(ByVal request As Zalktis.ServiceTestwsrekinilv.buyInvoiceRecipientRegisterRequest1) As System.Threading.Tasks.Task(Of Zalktis.ServiceTestwsrekinilv.buyInvoiceRecipientRegisterResponse1)
        
        ''' <summary>
        ''' Uses XmlSerializer both for the outgoing sendSaleInvoiceRequest1 and for any fault
        ''' detail in the reply.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function sendSaleInvoice(ByVal request As Zalktis.ServiceTestwsrekinilv.sendSaleInvoiceRequest1) As Zalktis.ServiceTestwsrekinilv.sendSaleInvoiceResponse1
        
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*")>  _
        Function sendSaleInvoiceAsync(ByVal request As Zalktis.ServiceTestwsrekinilv.sendSaleInvoiceRequest1) As System.Threading.Tasks.Task(Of Zalktis.ServiceTestwsrekinilv.sendSaleInvoiceResponse1)
        
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function buyInvoiceSetReceived(ByVal request As Zalktis.ServiceTestwsrekinilv.buyInvoiceSetReceivedRequest1) As Zalktis.ServiceTestwsrekinilv.buyInvoiceSetReceivedResponse1
        
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*")>  _
        Function buyInvoiceSetReceivedAsync(ByVal request As Zalktis.ServiceTestwsrekinilv.buyInvoiceSetReceivedRequest1) As System.Threading.Tasks.Task(Of Zalktis.ServiceTestwsrekinilv.buyInvoiceSetReceivedResponse1)
        
        ''' <summary>
        ''' The reply is read into getBuyInvoiceResponse1 before the call returns.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function getBuyInvoice(ByVal request As Zalktis.ServiceTestwsrekinilv.getBuyInvoiceRequest1) As Zalktis.ServiceTestwsrekinilv.getBuyInvoiceResponse1
        
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*")>  _
        Function getBuyInvoiceAsync(ByVal request As Zalktis.ServiceTestwsrekinilv.getBuyInvoiceRequest1) As System.Threading.Tasks.Task(Of Zalktis.ServiceTestwsrekinilv.getBuyInvoiceResponse1)
        
        ''' <summary>
        ''' Same Action and ReplyAction settings as the other operations, so the reply's action is
        ''' not checked.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function hello(ByVal request As Zalktis.ServiceTestwsrekinilv.helloRequest1) As Zalktis.ServiceTestwsrekinilv.helloResponse1
        
        ''' <summary>
        ''' The last Async twin; awaiting it yields helloResponse1 or rethrows the fault.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*")>  _
        Function helloAsync(ByVal request As Zalktis.ServiceTestwsrekinilv.helloRequest1) As System.Threading.Tasks.Task(Of Zalktis.ServiceTestwsrekinilv.helloResponse1)
    End Interface
    
End Namespace
