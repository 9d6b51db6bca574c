' Declares the client-side WCF contract for a SOAP service, with eight operations that each exist
' in two forms: one that blocks and one that returns a Task. Both forms take the same request
' object and yield the same response object. The interface holds no state and imposes no call
' order. A channel or generated proxy built over it does the serialization and transport. Option
' Strict rules out implicit narrowing conversions and late binding, so every call through it is
' type-checked at compile time.
Option Strict On
Option Explicit On


Namespace Servicewsrekinilv
    
    ''' <summary>
    ''' The Namespace value becomes the XML namespace of the SOAP messages and must match the
    ''' server's. ConfigurationName is the name an endpoint's contract setting in the application
    ''' configuration must use to bind to this interface.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute([Namespace]:="http://spring.io/guides/b2b-soap-web-service", ConfigurationName:="Servicewsrekinilv.B2BPort")>  _
    Public Interface B2BPort
        
        ''' <summary>
        ''' An empty Action sends requests with an empty SOAPAction, so the server must pick the
        ''' operation from the body element. A ReplyAction of "*" accepts a reply with any action.
        ''' XmlSerializerFormat switches serialization from the data contract serializer to
        ''' XmlSerializer, and SupportFaults makes SOAP fault details deserialize with XmlSerializer
        ''' as well.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function buyInvoiceSetDeleted(ByVal request As Zalktis.Servicewsrekinilv.buyInvoiceSetDeletedRequest1) As Zalktis.Servicewsrekinilv.buyInvoiceSetDeletedResponse1
        
        ''' <summary>
        ''' WCF pairs a method with its Async-suffixed twin returning Task of the same response type
        ''' into one operation, so its Action and ReplyAction must stay identical to the blocking
        ''' form's.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*")>  _
        Function buyInvoiceSetDeletedAsync(ByVal request As Zalktis.Servicewsrekinilv.buyInvoiceSetDeletedRequest1) As System.Threading.Tasks.Task(Of Zalktis.Servicewsrekinilv.buyInvoiceSetDeletedResponse1)
        
        ''' <summary>
        ''' Follows the same pattern as the first pair: XmlSerializer bodies, empty request action,
        ''' any reply action accepted.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function getSaleInvoiceStatus(ByVal request As Zalktis.Servicewsrekinilv.getSaleInvoiceStatusRequest1) As Zalktis.Servicewsrekinilv.getSaleInvoiceStatusResponse1
        
        ''' <summary>
        ''' Awaiting the returned Task surfaces faults and transport errors as exceptions at the
        ''' await point.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*")>  _
        Function getSaleInvoiceStatusAsync(ByVal request As Zalktis.Servicewsrekinilv.getSaleInvoiceStatusRequest1) As System.Threading.Tasks.Task(Of Zalktis.Servicewsrekinilv.getSaleInvoiceStatusResponse1)
        
        ''' <summary>
        ''' Returns a response object rather than a bare number, so the caller reads the result from
        ''' that object's members.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function getBuyInvoiceCount(ByVal request As Zalktis.Servicewsrekinilv.getBuyInvoiceCountRequest1) As Zalktis.Servicewsrekinilv.getBuyInvoiceCountResponse1
        
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*")>  _
        Function getBuyInvoiceCountAsync(ByVal request As Zalktis.Servicewsrekinilv.getBuyInvoiceCountRequest1) As System.Threading.Tasks.Task(Of Zalktis.Servicewsrekinilv.getBuyInvoiceCountResponse1)
        
        ''' <summary>
        ''' Any change to the request or response types must keep their XML element names in step
        ''' with the server's schema, or the server will not recognise the message.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function buyInvoiceRecipientRegister(ByVal request As Zalktis.Servicewsrekinilv.buyInvoiceRecipientRegisterRequest1) As Zalktis.Servicewsrekinilv.buyInvoiceRecipientRegisterResponse1
        
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*")>  _
        Function buyInvoiceRecipientRegisterAsync(ByVal request As Zalktis.Servicewsrekinilv.buyInvoiceRecipientRegisterRequest1) As System.Threading.Tasks.Task(Of Zalktis.Servicewsrekinilv.buyInvoiceRecipientRegisterResponse1)
        
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function sendSaleInvoice(ByVal request As Zalktis.Servicewsrekinilv.sendSaleInvoiceRequest1) As Zalktis.Servicewsrekinilv.sendSaleInvoiceResponse1
        
        ''' <summary>
        ''' This Task-returning variant lets a caller send without blocking a UI or request thread.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*")>  _
        Function sendSaleInvoiceAsync(ByVal request As Zalktis.Servicewsrekinilv.sendSaleInvoiceRequest1) As System.Threading.Tasks.Task(Of Zalktis.Servicewsrekinilv.sendSaleInvoiceResponse1)
        
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function buyInvoiceSetReceived(ByVal request As Zalktis.Servicewsrekinilv.buyInvoiceSetReceivedRequest1) As Zalktis.Servicewsrekinilv.buyInvoiceSetReceivedResponse1
        
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*")>  _
        Function buyInvoiceSetReceivedAsync(ByVal request As Zalktis.Servicewsrekinilv.buyInvoiceSetReceivedRequest1) As System.Threading.Tasks.Task(Of Zalktis.Servicewsrekinilv.buyInvoiceSetReceivedResponse1)
        
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function getBuyInvoice(ByVal request As Zalktis.Servicewsrekinilv.getBuyInvoiceRequest1) As Zalktis.Servicewsrekinilv.getBuyInvoiceResponse1
        
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*")>  _
        Function getBuyInvoiceAsync(ByVal request As Zalktis.Servicewsrekinilv.getBuyInvoiceRequest1) As System.Threading.Tasks.Task(Of Zalktis.Servicewsrekinilv.getBuyInvoiceResponse1)
        
        ''' <summary>
        ''' Uses the same request/response pattern, so it can be called to check that the endpoint
        ''' and binding work before any invoice call.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function hello(ByVal request As Zalktis.Servicewsrekinilv.helloRequest1) As Zalktis.Servicewsrekinilv.helloResponse1
        
        ''' <summary>
        ''' Last Task-returning twin; like the others it inherits serializer settings through
        ''' pairing with its blocking form.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*")>  _
        Function helloAsync(ByVal request As Zalktis.Servicewsrekinilv.helloRequest1) As System.Threading.Tasks.Task(Of Zalktis.Servicewsrekinilv.helloResponse1)
        
    End Interface
    
End Namespace
