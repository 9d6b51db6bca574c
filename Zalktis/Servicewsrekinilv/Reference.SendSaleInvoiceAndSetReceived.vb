' Defines the SOAP message shapes for two invoice operations, sending a sale invoice and marking a
' bought invoice as received, plus the reply body for registering an invoice recipient. Payload
' classes are serialized with XmlSerializer. Thin message-contract classes hold each payload in a
' single public field, and that field becomes the SOAP body. A request travels as header then
' content: the content carries a registration number and either an invoice element or an invoice
' identifier, while replies carry only a header. Every payload property setter stores the value
' and then raises PropertyChanged, so listeners are notified on each assignment.
Option Strict On
Option Explicit On


Imports Zalktis
Namespace Servicewsrekinilv
    
    ''' <summary>
    ''' Unwrapped message contract: the body holds the field's element directly, with no extra
    ''' element named after the operation around it. The field name and namespace below therefore
    ''' define the root element of the body.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class buyInvoiceRecipientRegisterResponse1
        
        ''' <summary>
        ''' No Name is given in the attribute, so renaming this field changes the element name that
        ''' appears on the wire.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://spring.io/guides/b2b-soap-web-service", Order:=0)>  _
        Public buyInvoiceRecipientRegisterResponse As buyInvoiceRecipientRegisterResponse
        
        ''' <summary>
        ''' The parameterless constructor lets the serializer create an instance and then fill the
        ''' field when reading a reply.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' This convenience constructor only assigns the field; it neither copies nor checks the
        ''' payload, so passing Nothing leaves the field Nothing.
        ''' </summary>
        Public Sub New(ByVal buyInvoiceRecipientRegisterResponse As buyInvoiceRecipientRegisterResponse)
            MyBase.New
            Me.buyInvoiceRecipientRegisterResponse = buyInvoiceRecipientRegisterResponse
        End Sub
    End Class
    
    ''' <summary>
    ''' Anonymous XML type: it has no named schema type of its own. The element name comes from the
    ''' message-contract field that carries it, and the namespace given here applies to that
    ''' element.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://spring.io/guides/b2b-soap-web-service")>  _
    Public Class sendSaleInvoiceRequest
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private headerField As HeaderRequest
        
        Private contentField As sendSaleInvoiceRequestContent
        
        ''' <summary>
        ''' Unqualified form writes the child element without a namespace, and Order 0 places it
        ''' before content. Once Order is used, XmlSerializer requires every element member of the
        ''' class to carry one.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
        Public Property header() As HeaderRequest
            Get
                Return Me.headerField
            End Get
            Set
                ' The value is stored before the event fires, so a handler that reads header sees
                ' the new value.
                Me.headerField = value
                ' The event is raised on every set, even when the same value is assigned again.
                ' RaiseEvent does nothing when no handler is attached.
                Me.RaisePropertyChanged("header")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=1)>  _
        Public Property content() As sendSaleInvoiceRequestContent
            Get
                Return Me.contentField
            End Get
            Set
                Me.contentField = value
                Me.RaisePropertyChanged("content")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' This is Protected so derived classes can raise the event too. The string passed must
        ''' match the property name exactly, or listeners will look for the wrong property.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Holds the content of the sale invoice request, written after header inside the request
    ''' element.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://spring.io/guides/b2b-soap-web-service")>  _
    Public Class sendSaleInvoiceRequestContent
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' The registration number is sent as the first child of content under the element name
        ''' regNo. The set-received request spells its element regNr, so the two names are not
        ''' interchangeable.
        ''' </summary>
        Private regNoField As String
        
        Private invoiceField As sendSaleInvoiceRequestContentInvoice
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
        Public Property regNo() As String
            Get
                Return Me.regNoField
            End Get
            Set
                Me.regNoField = value
                Me.RaisePropertyChanged("regNo")
            End Set
        End Property
        
        ''' <summary>
        ''' Order 1 puts the invoice element after regNo; swapping the orders would reorder the XML
        ''' sequence.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=1)>  _
        Public Property invoice() As sendSaleInvoiceRequestContentInvoice
            Get
                Return Me.invoiceField
            End Get
            Set
                Me.invoiceField = value
                Me.RaisePropertyChanged("invoice")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' The invoice document itself is not modeled by typed properties: its body passes through as
    ''' raw XML, and only globalId is mapped.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://spring.io/guides/b2b-soap-web-service")>  _
    Public Class sendSaleInvoiceRequestContentInvoice
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Holds a single element that the caller builds, for example from an XmlDocument. That
        ''' element's own name and namespace are written unchanged inside the invoice element.
        ''' </summary>
        Private anyField As System.Xml.XmlElement
        
        Private globalIdField As String
        
        ''' <summary>
        ''' XmlAnyElement has no name filter here, so any element can appear. When reading, an
        ''' element not matched by another member lands in this property. Because the type is a
        ''' single XmlElement rather than an array, it holds only one such element.
        ''' </summary>
        <System.Xml.Serialization.XmlAnyElementAttribute(Order:=0)>  _
        Public Property Any() As System.Xml.XmlElement
            Get
                Return Me.anyField
            End Get
            Set
                Me.anyField = value
                Me.RaisePropertyChanged("Any")
            End Set
        End Property
        
        ''' <summary>
        ''' This value is written as an attribute on the invoice element rather than as a child
        ''' element, so it needs no Order. When it is Nothing, XmlSerializer leaves the attribute
        ''' out.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property globalId() As String
            Get
                Return Me.globalIdField
            End Get
            Set
                Me.globalIdField = value
                Me.RaisePropertyChanged("globalId")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Reply to sending a sale invoice: only a header comes back, so any outcome information is
    ''' whatever HeaderResponse carries.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://spring.io/guides/b2b-soap-web-service")>  _
    Public Class sendSaleInvoiceResponse
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private headerField As HeaderResponse
        
        ''' <summary>
        ''' As the sole element of the reply it has Order 0; the unqualified form means the service
        ''' must send header without a namespace for it to be read.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
        Public Property header() As HeaderResponse
            Get
                Return Me.headerField
            End Get
            Set
                Me.headerField = value
                Me.RaisePropertyChanged("header")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Message contract whose body is the sale invoice request element; sendSaleInvoiceResponse1
    ''' below carries the matching reply.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class sendSaleInvoiceRequest1
        
        ''' <summary>
        ''' The field name, together with the namespace here, is what the service matches as the
        ''' body element, so it must stay in step with the element name the service expects.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://spring.io/guides/b2b-soap-web-service", Order:=0)>  _
        Public sendSaleInvoiceRequest As sendSaleInvoiceRequest
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Typical use is to fill header and content on a sendSaleInvoiceRequest and then pass it
        ''' here.
        ''' </summary>
        Public Sub New(ByVal sendSaleInvoiceRequest As sendSaleInvoiceRequest)
            MyBase.New
            Me.sendSaleInvoiceRequest = sendSaleInvoiceRequest
        End Sub
    End Class
    
    ''' <summary>
    ''' Reply wrapper: after a call, the payload is read from its sendSaleInvoiceResponse field.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class sendSaleInvoiceResponse1
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://spring.io/guides/b2b-soap-web-service", Order:=0)>  _
        Public sendSaleInvoiceResponse As sendSaleInvoiceResponse
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal sendSaleInvoiceResponse As sendSaleInvoiceResponse)
            MyBase.New
            Me.sendSaleInvoiceResponse = sendSaleInvoiceResponse
        End Sub
    End Class
    
    ''' <summary>
    ''' Request to flag a bought invoice as received, using the same header-then-content layout as
    ''' the sale invoice request.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://spring.io/guides/b2b-soap-web-service")>  _
    Public Class buyInvoiceSetReceivedRequest
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private headerField As HeaderRequest
        
        Private contentField As buyInvoiceSetReceivedRequestContent
        
        ''' <summary>
        ''' HeaderRequest is shared with the sale invoice request, so one header object can be built
        ''' once and assigned to either request.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
        Public Property header() As HeaderRequest
            Get
                Return Me.headerField
            End Get
            Set
                Me.headerField = value
                Me.RaisePropertyChanged("header")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=1)>  _
        Public Property content() As buyInvoiceSetReceivedRequestContent
            Get
                Return Me.contentField
            End Get
            Set
                Me.contentField = value
                Me.RaisePropertyChanged("content")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Identifies the invoice by registration number and invoice id, and carries the received flag.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://spring.io/guides/b2b-soap-web-service")>  _
    Public Class buyInvoiceSetReceivedRequestContent
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' The registration number is sent first as regNr; the sale-side content spells it regNo.
        ''' </summary>
        Private regNrField As String
        
        Private invoiceIdField As String
        
        ''' <summary>
        ''' Initialized to True to match the DefaultValue below. Both a new object and one read from
        ''' XML without a received element hold True, because XmlSerializer assigns nothing for an
        ''' element that is missing.
        ''' </summary>
        Private receivedField As Boolean = true
        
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
        
        ''' <summary>
        ''' DefaultValue(true) makes XmlSerializer skip the element whenever the value equals the
        ''' default. With received = True, only regNr and invoiceId are sent; with received = False,
        ''' a received element containing false is written. The receiver must therefore read an
        ''' absent element as true. Removing either this attribute or the field initializer would
        ''' change what goes out or what comes back.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=2),  _
         System.ComponentModel.DefaultValueAttribute(true)>  _
        Public Property received() As Boolean
            Get
                Return Me.receivedField
            End Get
            Set
                ' Assigning False here is the only way to make the received element appear in the
                ' message.
                Me.receivedField = value
                Me.RaisePropertyChanged("received")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Reply to the set-received request; like the sale invoice reply, it carries only a header.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://spring.io/guides/b2b-soap-web-service")>  _
    Public Class buyInvoiceSetReceivedResponse
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private headerField As HeaderResponse
        
        ''' <summary>
        ''' This element is unqualified and first, matching the layout of the sale invoice reply, so
        ''' both replies can be read the same way.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
        Public Property header() As HeaderResponse
            Get
                Return Me.headerField
            End Get
            Set
                Me.headerField = value
                Me.RaisePropertyChanged("header")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Message contract for the set-received call, paired with buyInvoiceSetReceivedResponse1 for
    ''' the reply.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class buyInvoiceSetReceivedRequest1
        
        ''' <summary>
        ''' With IsWrapped false, this only body member becomes the root element of the body.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://spring.io/guides/b2b-soap-web-service", Order:=0)>  _
        Public buyInvoiceSetReceivedRequest As buyInvoiceSetReceivedRequest
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal buyInvoiceSetReceivedRequest As buyInvoiceSetReceivedRequest)
            MyBase.New
            Me.buyInvoiceSetReceivedRequest = buyInvoiceSetReceivedRequest
        End Sub
    End Class
    
    ''' <summary>
    ''' Reply wrapper: the service's answer is read from the field below.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class buyInvoiceSetReceivedResponse1
        
        ''' <summary>
        ''' Same naming rule as the request: the field name is the body element name expected in the
        ''' given namespace.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://spring.io/guides/b2b-soap-web-service", Order:=0)>  _
        Public buyInvoiceSetReceivedResponse As buyInvoiceSetReceivedResponse
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal buyInvoiceSetReceivedResponse As buyInvoiceSetReceivedResponse)
            MyBase.New
            Me.buyInvoiceSetReceivedResponse = buyInvoiceSetReceivedResponse
        End Sub
    End Class
End Namespace
