' Declares the XML-serializable data classes and message-contract wrappers used to exchange SOAP
' messages for three service operations: setting a buy invoice's deleted flag, getting a sale
' invoice's status, and getting a buy invoice count. Request classes pair a header with a content
' object. Response classes pair a response header with content, or carry only the header. The
' classes ending in "1" are unwrapped message contracts that each hold one body member, so that
' member's element sits directly in the SOAP body. Each property setter stores the value and then
' raises PropertyChanged with the property's own name. Element order and the unqualified element
' form are set by attributes and must match the service schema.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Xml.Serialization

Namespace Servicewsrekinilv
    
    ''' <summary>
    ''' A code and message pair marked as an anonymous XML type, so it has no named schema type of
    ''' its own and is written only as the content of whatever element holds it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://spring.io/guides/b2b-soap-web-service")>  _
    Public Class HeaderResponseStatus
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Integer is a non-nullable value type, so the serializer always writes this element. When
        ''' the element is missing on read, the value stays 0, which cannot be told apart from a 0
        ''' that was actually sent.
        ''' </summary>
        Private codeField As Integer
        
        ''' <summary>
        ''' The element is not declared nullable, so a Nothing message is left out of the output,
        ''' and an absent element reads back as Nothing.
        ''' </summary>
        Private messageField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
        Public Property code() As Integer
            Get
                Return Me.codeField
            End Get
            Set
                ' The field is assigned before the event fires, so handlers that read the property
                ' see the new value. There is no comparison with the old value, so assigning an
                ' equal value still raises the event.
                Me.codeField = value
                Me.RaisePropertyChanged("code")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=1)>  _
        Public Property message() As String
            Get
                Return Me.messageField
            End Get
            Set
                Me.messageField = value
                Me.RaisePropertyChanged("message")
            End Set
        End Property
        
        ''' <summary>
        ''' Subscribers are attached only by outside code. If there are none, RaiseEvent does
        ''' nothing, so setters work without any listener.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Protected, so subclasses can raise the event for their own properties. The name passed
        ''' in must match the property's name exactly, or bound views will not refresh that
        ''' property.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://spring.io/guides/b2b-soap-web-service")>  _
    Public Class buyInvoiceSetDeletedRequestContent
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Together with invoiceId, this is written as a plain string element in the order given by
        ''' the Order values. Nothing here checks format, emptiness or Nothing; a Nothing value is
        ''' simply left out of the output.
        ''' </summary>
        Private regNrField As String
        
        Private invoiceIdField As String
        
        ''' <summary>
        ''' The true initializer works with DefaultValue(true) on the property below. The serializer
        ''' leaves the element out whenever the value is true. For example, deleted=True produces no
        ''' deleted element, while deleted=False produces one with false. On read, a missing element
        ''' leaves this initializer's true in place, so both sides agree.
        ''' </summary>
        Private deletedField As Boolean = true
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
        Public Property regNr() As String
            Get
                Return Me.regNrField
            End Get
            Set
                Me.regNrField = value
                Me.RaisePropertyChanged("regNr")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=1)>  _
        Public Property invoiceId() As String
            Get
                Return Me.invoiceIdField
            End Get
            Set
                Me.invoiceIdField = value
                Me.RaisePropertyChanged("invoiceId")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=2),  _
         System.ComponentModel.DefaultValueAttribute(true)>  _
        Public Property deleted() As Boolean
            Get
                ' Because of the default-value rule, a receiver that sees no deleted element must
                ' treat it as true, not as false or unknown.
                Return Me.deletedField
            End Get
            Set
                ' Setting false is the only case that makes the element appear on the wire,
                ' because true is the declared default.
                Me.deletedField = value
                Me.RaisePropertyChanged("deleted")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://spring.io/guides/b2b-soap-web-service")>  _
    Public Class buyInvoiceSetDeletedResponse
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' This response carries nothing but the header. Any result for the deleted-flag call has
        ''' to be read from that header's contents.
        ''' </summary>
        Private headerField As HeaderResponse
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
        Public Property header() As HeaderResponse
            Get
                ' Returns Nothing if the response arrived without a header element, so callers
                ' should check before reading it.
                Return Me.headerField
            End Get
            Set
                Me.headerField = value
                Me.RaisePropertyChanged("header")
            End Set
        End Property
        
        ''' <summary>
        ''' Declared separately in each class because the classes share no base type other than
        ''' Object.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Same pattern as the other classes: one event per assignment, keyed by the property name.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class buyInvoiceSetDeletedRequest1
        
        '''<remarks/>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://spring.io/guides/b2b-soap-web-service", Order:=0)>  _
        Public buyInvoiceSetDeletedRequest As buyInvoiceSetDeletedRequest
        
        '''<remarks/>
        Public Sub New()
            ' The parameterless constructor leaves the body member as Nothing. A serializer can
            ' create the instance first and fill the member afterwards, which a message contract
            ' needs when it is received.
            MyBase.New
        End Sub
        
        '''<remarks/>
        Public Sub New(ByVal buyInvoiceSetDeletedRequest As buyInvoiceSetDeletedRequest)
            ' Lets the caller build the message contract in one step from an already filled
            ' request object.
            MyBase.New
            ' IsWrapped:=false means no extra wrapper element is written around this member. Its
            ' own element, in the namespace given on the attribute, becomes the body's child.
            Me.buyInvoiceSetDeletedRequest = buyInvoiceSetDeletedRequest
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class buyInvoiceSetDeletedResponse1
        
        '''<remarks/>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://spring.io/guides/b2b-soap-web-service", Order:=0)>  _
        Public buyInvoiceSetDeletedResponse As buyInvoiceSetDeletedResponse
        
        '''<remarks/>
        Public Sub New()
            ' Empty state for receiving: the response member is filled in after construction when
            ' a reply is read.
            MyBase.New
        End Sub
        
        '''<remarks/>
        Public Sub New(ByVal buyInvoiceSetDeletedResponse As buyInvoiceSetDeletedResponse)
            ' Used when a response message contract is built from an existing response object.
            MyBase.New
            Me.buyInvoiceSetDeletedResponse = buyInvoiceSetDeletedResponse
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://spring.io/guides/b2b-soap-web-service")>  _
    Public Class getSaleInvoiceStatusRequest
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' The header is Order 0 and the content is Order 1, so the header element is always
        ''' written first. The serializer requires Order on every element member once it is used on
        ''' any one of them.
        ''' </summary>
        Private headerField As HeaderRequest
        
        ''' <summary>
        ''' Holds the invoice selection for the status query. If it is left as Nothing, no content
        ''' element is sent.
        ''' </summary>
        Private contentField As getSaleInvoiceStatusRequestContent
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
        Public Property header() As HeaderRequest
            Get
                Return Me.headerField
            End Get
            Set
                ' Replacing the header object raises one event for header. Changes made later
                ' inside the header object do not raise an event here.
                Me.headerField = value
                Me.RaisePropertyChanged("header")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=1)>  _
        Public Property content() As getSaleInvoiceStatusRequestContent
            Get
                Return Me.contentField
            End Get
            Set
                ' Like the header, this stores the reference and reports only that the content
                ' slot itself was replaced.
                Me.contentField = value
                Me.RaisePropertyChanged("content")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Raised after each successful assignment to header or content.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://spring.io/guides/b2b-soap-web-service")>  _
    Public Class getSaleInvoiceStatusRequestContent
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' It has the same two fields as the deleted-flag content but no deleted element, so only
        ''' these two strings are written.
        ''' </summary>
        Private regNrField As String
        
        Private invoiceIdField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
        Public Property regNr() As String
            Get
                ' Returns whatever was last set or read; a missing element on read gives Nothing.
                Return Me.regNrField
            End Get
            Set
                ' No trimming or validation happens here, so the string is serialized exactly as
                ' stored.
                Me.regNrField = value
                Me.RaisePropertyChanged("regNr")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=1)>  _
        Public Property invoiceId() As String
            Get
                ' Read in the same way as regNr, and written second because of Order:=1.
                Return Me.invoiceIdField
            End Get
            Set
                ' Each assignment raises the event, even when the new value is the same as the
                ' current one.
                Me.invoiceIdField = value
                Me.RaisePropertyChanged("invoiceId")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Shares the naming rule with every other class here: the argument is the property name as
        ''' a literal string.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://spring.io/guides/b2b-soap-web-service")>  _
    Public Class getSaleInvoiceStatusResponse
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' The status response carries both a response header and a content object, unlike the
        ''' deleted-flag response, which has only a header.
        ''' </summary>
        Private headerField As HeaderResponse
        
        ''' <summary>
        ''' Nothing if the reply had no content element, so callers must check before reading status
        ''' or message.
        ''' </summary>
        Private contentField As getSaleInvoiceStatusResponseContent
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
        Public Property header() As HeaderResponse
            Get
                Return Me.headerField
            End Get
            Set
                ' Deserialization sets this through the property, so the event also fires during
                ' reading, though nothing is usually subscribed by then.
                Me.headerField = value
                Me.RaisePropertyChanged("header")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=1)>  _
        Public Property content() As getSaleInvoiceStatusResponseContent
            Get
                Return Me.contentField
            End Get
            Set
                ' Stores the content object that holds the status and message strings.
                Me.contentField = value
                Me.RaisePropertyChanged("content")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://spring.io/guides/b2b-soap-web-service")>  _
    Public Class getSaleInvoiceStatusResponseContent
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Status is kept as free text. Whatever string the service sends is passed through with no
        ''' mapping to fixed values.
        ''' </summary>
        Private statusField As String
        
        ''' <summary>
        ''' This is a second message, separate from the one in HeaderResponseStatus. A reply can
        ''' carry text in both places.
        ''' </summary>
        Private messageField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
        Public Property status() As String
            Get
                Return Me.statusField
            End Get
            Set
                ' Assigns the field and then notifies. Nothing here limits which status values are
                ' accepted.
                Me.statusField = value
                Me.RaisePropertyChanged("status")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=1)>  _
        Public Property message() As String
            Get
                Return Me.messageField
            End Get
            Set
                ' Notifies under the name "message", which matches the property name as binding
                ' requires.
                Me.messageField = value
                Me.RaisePropertyChanged("message")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Identical in behaviour to the other RaisePropertyChanged methods.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class getSaleInvoiceStatusRequest1
        
        '''<remarks/>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://spring.io/guides/b2b-soap-web-service", Order:=0)>  _
        Public getSaleInvoiceStatusRequest As getSaleInvoiceStatusRequest
        
        '''<remarks/>
        Public Sub New()
            ' Leaves the query body as Nothing until it is assigned, either by the caller or
            ' during deserialization.
            MyBase.New
        End Sub
        
        '''<remarks/>
        Public Sub New(ByVal getSaleInvoiceStatusRequest As getSaleInvoiceStatusRequest)
            ' Fills the single body member directly.
            MyBase.New
            ' Because the contract is unwrapped, this object's element is written straight into
            ' the SOAP body in the namespace declared on the member attribute.
            Me.getSaleInvoiceStatusRequest = getSaleInvoiceStatusRequest
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class getSaleInvoiceStatusResponse1
        
        '''<remarks/>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://spring.io/guides/b2b-soap-web-service", Order:=0)>  _
        Public getSaleInvoiceStatusResponse As getSaleInvoiceStatusResponse
        
        '''<remarks/>
        Public Sub New()
            ' The reply body starts as Nothing and is filled when a response message is read.
            MyBase.New
        End Sub
        
        '''<remarks/>
        Public Sub New(ByVal getSaleInvoiceStatusResponse As getSaleInvoiceStatusResponse)
            ' Builds the response contract around an existing response object.
            MyBase.New
            Me.getSaleInvoiceStatusResponse = getSaleInvoiceStatusResponse
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://spring.io/guides/b2b-soap-web-service")>  _
    Public Class getBuyInvoiceCountRequest
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Follows the same header-then-content layout as the status request, with the header
        ''' written first (Order 0).
        ''' </summary>
        Private headerField As HeaderRequest
        
        ''' <summary>
        ''' The content type holds the selection for the count. Its elements come second (Order 1).
        ''' </summary>
        Private contentField As getBuyInvoiceCountRequestContent
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
        Public Property header() As HeaderRequest
            Get
                Return Me.headerField
            End Get
            Set
                ' Assigning a header raises the event once for header.
                Me.headerField = value
                Me.RaisePropertyChanged("header")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=1)>  _
        Public Property content() As getBuyInvoiceCountRequestContent
            Get
                Return Me.contentField
            End Get
            Set
                ' Assigning content raises the event once for content, no matter what is inside
                ' the new object.
                Me.contentField = value
                Me.RaisePropertyChanged("content")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Shares the same notification pattern as every class in this namespace.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
End Namespace
