' Declares the SOAP message shapes for three operations named for a buy-invoice count, buy-invoice
' recipient registration and sending a sale invoice, in the b2b service namespace. Classes ending
' in 1 are WCF message contracts, each holding one unwrapped body member that points to an
' XML-serialized payload, so the payload's own element becomes the SOAP body. Payload classes form
' trees, a request holding a header plus content and content holding nested records, which
' XmlSerializer walks in the declared Order, writing child elements without a namespace. Every
' payload setter stores its value and then raises PropertyChanged, including assignments made
' while a reply is being deserialized.
Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace ServiceTestwsrekinilv
    
    ''' <summary>
    ''' IsWrapped false makes WCF write the body member's element directly into the SOAP body, with
    ''' no extra element named after this class. EditorBrowsable Advanced hides the class from
    ''' default IntelliSense lists, and DebuggerStepThrough makes the debugger step over its
    ''' members.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class getBuyInvoiceCountRequest1
        
        ''' <summary>
        ''' Order 0 makes this the first and only body part. Its element name comes from the member
        ''' name and its namespace from this attribute, so renaming the field changes the element
        ''' sent on the wire.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://spring.io/guides/b2b-soap-web-service", Order:=0)>  _
        Public getBuyInvoiceCountRequest As getBuyInvoiceCountRequest
        
        ''' <summary>
        ''' The parameterless constructor lets WCF create the message first and fill the body member
        ''' afterwards.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' The parameter shares the type's name, so the type is written fully qualified to keep it
        ''' from resolving to the parameter. Me. is likewise needed to reach the field. The
        ''' reference is stored rather than copied, so later edits to the passed object appear in
        ''' the message.
        ''' </summary>
        Public Sub New(ByVal getBuyInvoiceCountRequest As Zalktis.ServiceTestwsrekinilv.getBuyInvoiceCountRequest)
            MyBase.New
            Me.getBuyInvoiceCountRequest = getBuyInvoiceCountRequest
        End Sub
    End Class

    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class getBuyInvoiceCountResponse1
        
        ''' <summary>
        ''' Holds the deserialized reply payload. Because the element name is taken from this
        ''' member, renaming it changes which element WCF expects in the reply.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://spring.io/guides/b2b-soap-web-service", Order:=0)>  _
        Public getBuyInvoiceCountResponse As getBuyInvoiceCountResponse
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Mirrors the request wrapper: the fully qualified type avoids clashing with the
        ''' same-named parameter, and the reference is kept as given.
        ''' </summary>
        Public Sub New(ByVal getBuyInvoiceCountResponse As Zalktis.ServiceTestwsrekinilv.getBuyInvoiceCountResponse)
            MyBase.New
            Me.getBuyInvoiceCountResponse = getBuyInvoiceCountResponse
        End Sub
    End Class

    
    ''' <summary>
    ''' AnonymousType true maps this class to an element whose type is declared inline in the
    ''' schema, not to a named schema type. Serializable is separate from the XML attributes and
    ''' only marks the class for runtime serialization.
    ''' </summary>
    <System.Serializable(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://spring.io/guides/b2b-soap-web-service")>  _
    Public Class buyInvoiceRecipientRegisterRequest
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Uses the same header type as sendSaleInvoiceRequest. It is written before content
        ''' because of Order 0.
        ''' </summary>
        Private headerField As HeaderRequest
        
        ''' <summary>
        ''' Backing array for content. Nothing and an empty array serialize differently: Nothing
        ''' omits the content element entirely, while an empty array writes an empty content
        ''' element.
        ''' </summary>
        Private contentField() As buyInvoiceRecipientRegisterRequestRegisterRequest
        
        ''' <summary>
        ''' Unqualified form writes child elements with no namespace even though the enclosing type
        ''' sits in the service namespace. Once any member carries Order, XmlSerializer requires
        ''' Order on every serialized member of the class, so a new property needs the next number.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
        Public Property header() As HeaderRequest
            Get
                Return Me.headerField
            End Get
            Set
                Me.headerField = value
                ' Raised after the field is stored and with no equality check, so assigning the
                ' value already held still notifies listeners.
                Me.RaisePropertyChanged("header")
            End Set
        End Property
        
        ''' <summary>
        ''' Serialized as a content element holding one registerRequest element per array entry. For
        ''' example, two entries give a content element with two registerRequest children.
        ''' IsNullable false means a Nothing entry is not written as an xsi:nil element.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=1),  _
         System.Xml.Serialization.XmlArrayItemAttribute("registerRequest", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=false)>  _
        Public Property content() As buyInvoiceRecipientRegisterRequestRegisterRequest()
            Get
                Return Me.contentField
            End Get
            Set
                ' Stores the array reference itself, so changing entries in place raises no event;
                ' only assigning a different array does.
                Me.contentField = value
                Me.RaisePropertyChanged("content")
            End Set
        End Property
        
        ''' <summary>
        ''' Stays Nothing until a handler subscribes. RaiseEvent is then a no-op, so setters work
        ''' with no listeners attached.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Handlers run synchronously on the thread that called the setter, before the setter
        ''' returns.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class

    
    <System.Serializable(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://spring.io/guides/b2b-soap-web-service")>  _
    Public Class buyInvoiceRecipientRegisterRequestRegisterRequest
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' The Order numbers 0 to 3 on the properties below fix the element sequence as regNr,
        ''' clientName, contactInformation, action, whatever order the fields are declared in.
        ''' </summary>
        Private regNrField As String
        
        Private clientNameField As String
        
        Private contactInformationField As buyInvoiceRecipientRegisterRequestRegisterRequestContactInformation
        
        ''' <summary>
        ''' Sent as plain text. No value is checked here before serialization.
        ''' </summary>
        Private actionField As String
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
        Public Property regNr() As String
            Get
                Return Me.regNrField
            End Get
            Set
                Me.regNrField = value
                ' The name is passed as a literal and must match the property name exactly, or
                ' bound listeners will not recognise the change.
                Me.RaisePropertyChanged("regNr")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=1)>  _
        Public Property clientName() As String
            Get
                Return Me.clientNameField
            End Get
            Set
                Me.clientNameField = value
                Me.RaisePropertyChanged("clientName")
            End Set
        End Property
        
        ''' <summary>
        ''' A Nothing value omits the contactInformation element rather than writing an empty one.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=2)>  _
        Public Property contactInformation() As buyInvoiceRecipientRegisterRequestRegisterRequestContactInformation
            Get
                Return Me.contactInformationField
            End Get
            Set
                Me.contactInformationField = value
                Me.RaisePropertyChanged("contactInformation")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=3)>  _
        Public Property action() As String
            Get
                Return Me.actionField
            End Get
            Set
                Me.actionField = value
                Me.RaisePropertyChanged("action")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Shared by all four setters. Each passes its own property name, so one handler can tell
        ''' which field changed.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class

    
    <System.Serializable(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://spring.io/guides/b2b-soap-web-service")>  _
    Public Class buyInvoiceRecipientRegisterRequestRegisterRequestContactInformation
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Strongly typed, so it serializes as a buyerContacts element containing the nested email
        ''' and phone elements.
        ''' </summary>
        Private buyerContactsField As buyInvoiceRecipientRegisterRequestRegisterRequestContactInformationBuyerContacts
        
        ''' <summary>
        ''' Typed as Object, so XmlSerializer writes the runtime type with an xsi:type attribute. An
        ''' incoming element without xsi:type is read back as an array of XmlNode, not as a typed
        ''' object.
        ''' </summary>
        Private recipientContactsField As Object
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
        Public Property buyerContacts() As buyInvoiceRecipientRegisterRequestRegisterRequestContactInformationBuyerContacts
            Get
                Return Me.buyerContactsField
            End Get
            Set
                Me.buyerContactsField = value
                Me.RaisePropertyChanged("buyerContacts")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=1)>  _
        Public Property recipientContacts() As Object
            Get
                Return Me.recipientContactsField
            End Get
            Set
                ' Accepts any object. A type the serializer does not know fails at serialization
                ' time, not here.
                Me.recipientContactsField = value
                Me.RaisePropertyChanged("recipientContacts")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class

    
    <System.Serializable(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://spring.io/guides/b2b-soap-web-service")>  _
    Public Class buyInvoiceRecipientRegisterRequestRegisterRequestContactInformationBuyerContacts
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Both contact values are plain strings passed through without validation. A Nothing value
        ''' omits its element.
        ''' </summary>
        Private emailAddressField As String
        
        Private phoneNumberField As String
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
        Public Property emailAddress() As String
            Get
                Return Me.emailAddressField
            End Get
            Set
                Me.emailAddressField = value
                Me.RaisePropertyChanged("emailAddress")
            End Set
        End Property
        
        ''' <summary>
        ''' Order 1 places phoneNumber after emailAddress in the output.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=1)>  _
        Public Property phoneNumber() As String
            Get
                Return Me.phoneNumberField
            End Get
            Set
                Me.phoneNumberField = value
                Me.RaisePropertyChanged("phoneNumber")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class

    
    ''' <summary>
    ''' Only a header is mapped from the reply. XmlSerializer skips any other elements in the reply
    ''' instead of failing.
    ''' </summary>
    <System.Serializable(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://spring.io/guides/b2b-soap-web-service")>  _
    Public Class buyInvoiceRecipientRegisterResponse
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private headerField As HeaderResponse
        
        ''' <summary>
        ''' The only value available to callers from a registration reply. It is Nothing if the
        ''' reply carries no header element.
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
    ''' Request-side contract for the registration call. Its single body member becomes the body
    ''' element as the other wrappers do.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Class buyInvoiceRecipientRegisterRequest1
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://spring.io/guides/b2b-soap-web-service", Order:=0)>  _
        Public buyInvoiceRecipientRegisterRequest As buyInvoiceRecipientRegisterRequest
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' The fully qualified type avoids the clash with the same-named parameter. The payload
        ''' reference is kept, not copied.
        ''' </summary>
        Public Sub New(ByVal buyInvoiceRecipientRegisterRequest As Zalktis.ServiceTestwsrekinilv.buyInvoiceRecipientRegisterRequest)
            MyBase.New
            Me.buyInvoiceRecipientRegisterRequest = buyInvoiceRecipientRegisterRequest
        End Sub
    End Class

    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Class buyInvoiceRecipientRegisterResponse1
        
        ''' <summary>
        ''' Filled from the reply body on receipt. The member name sets the element name expected in
        ''' the reply.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://spring.io/guides/b2b-soap-web-service", Order:=0)>  _
        Public buyInvoiceRecipientRegisterResponse As buyInvoiceRecipientRegisterResponse
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Used when a reply is built by hand; WCF itself relies on the parameterless constructor.
        ''' </summary>
        Public Sub New(ByVal buyInvoiceRecipientRegisterResponse As Zalktis.ServiceTestwsrekinilv.buyInvoiceRecipientRegisterResponse)
            MyBase.New
            Me.buyInvoiceRecipientRegisterResponse = buyInvoiceRecipientRegisterResponse
        End Sub
    End Class

    
    ''' <summary>
    ''' Same header-plus-content shape as the recipient request, except that content is a single
    ''' object rather than an array. It therefore serializes as one content element with no item
    ''' wrapper.
    ''' </summary>
    <System.Serializable(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://spring.io/guides/b2b-soap-web-service")>  _
    Public Class sendSaleInvoiceRequest
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private headerField As HeaderRequest
        
        ''' <summary>
        ''' A Nothing value omits the content element, leaving only the header in the request.
        ''' </summary>
        Private contentField As sendSaleInvoiceRequestContent
        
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
        
        ''' <summary>
        ''' Order 1 keeps content after the header element, matching the recipient request's layout.
        ''' </summary>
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
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class

    
    <System.Serializable(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://spring.io/guides/b2b-soap-web-service")>  _
    Public Class sendSaleInvoiceRequestContent
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Spelled regNo, while the register request uses regNr. Each property name is its element
        ''' name on the wire, so the two must not be unified.
        ''' </summary>
        Private regNoField As String
        
        ''' <summary>
        ''' The nested invoice payload, written as an invoice element after regNo because of Order
        ''' 1.
        ''' </summary>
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
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=1)>  _
        Public Property invoice() As sendSaleInvoiceRequestContentInvoice
            Get
                Return Me.invoiceField
            End Get
            Set
                ' Stores the invoice reference as given. Edits made later to that object's own
                ' properties raise events on that object, not on this content.
                Me.invoiceField = value
                Me.RaisePropertyChanged("invoice")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Same synchronous notification pattern as the other payload classes. With no subscriber,
        ''' nothing happens.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class

End Namespace
