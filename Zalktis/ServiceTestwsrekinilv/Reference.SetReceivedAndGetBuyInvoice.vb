' Data classes describing the SOAP messages for sending a sale invoice, marking a buy invoice as
' received and fetching buy invoices, shaped for XmlSerializer and WCF message contracts. The
' XML-typed classes carry the element content, and each setter stores its value and then raises
' PropertyChanged through a small helper repeated in every class. The classes ending in 1 wrap one
' of those payloads as an unwrapped message body, so the payload element itself sits directly
' inside the SOAP body. Element sequence is fixed by the Order arguments, and child elements are
' written without a namespace prefix. Optional values are governed either by a default value or by
' a Specified flag.
Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace ServiceTestwsrekinilv
    
    ''' <summary>
    ''' Holds an invoice as one arbitrary XML element plus a globalId attribute; AnonymousType means
    ''' the schema type has no name of its own and is described inline where the element is used.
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
        ''' Backing store for Any; it is a single XmlElement rather than an array, so it holds one
        ''' element only.
        ''' </summary>
        Private anyField As System.Xml.XmlElement
        
        ''' <summary>
        ''' Backing store for globalId; left as Nothing until set.
        ''' </summary>
        Private globalIdField As String
        
        ''' <summary>
        ''' XmlAnyElement lets the invoice body pass as raw XML without a typed model. Order 0 keeps
        ''' it first, and XmlSerializer expects Order on every serialized element once any member in
        ''' the class uses it.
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
        ''' Written as an attribute on the invoice element rather than as a child element, so it
        ''' takes no part in the Order sequence; when Nothing, the attribute is left out.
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
        
        ''' <summary>
        ''' Raised by every setter in this class, even when the new value equals the old one, since
        ''' no setter compares before raising.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Reads the event's hidden backing field into a local, so a handler removed on another
            ' thread between the check and the call cannot leave a Nothing delegate to invoke.
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            ' With no subscribers the call is skipped, so a property set on an object nobody
            ' listens to costs only the field write.
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    ''' <summary>
    ''' Response payload for sending a sale invoice, carrying only the header element.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://spring.io/guides/b2b-soap-web-service")>  _
    Public Class sendSaleInvoiceResponse
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Starts as Nothing and stays so when the reply has no header element.
        ''' </summary>
        Private headerField As HeaderResponse
        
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
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    ''' <summary>
    ''' Message contract around the sale invoice request. IsWrapped false means no extra wrapper
    ''' element is added, so the sendSaleInvoiceRequest payload becomes the top element of the SOAP
    ''' body.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class sendSaleInvoiceRequest1
        
        ''' <summary>
        ''' A public field rather than a property, read and written directly by the message
        ''' formatter; the namespace given here qualifies this body element, while its children stay
        ''' unqualified.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://spring.io/guides/b2b-soap-web-service", Order:=0)>  _
        Public sendSaleInvoiceRequest As sendSaleInvoiceRequest
        
        ''' <summary>
        ''' The parameterless constructor lets the formatter create an empty instance before it
        ''' fills the field during deserialization.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Constructor for the sending side; it stores the reference as given, so later changes to
        ''' that payload object show up in this message.
        ''' </summary>
        Public Sub New(ByVal sendSaleInvoiceRequest As sendSaleInvoiceRequest)
            MyBase.New
            Me.sendSaleInvoiceRequest = sendSaleInvoiceRequest
        End Sub
    End Class
    
    ''' <summary>
    ''' Same unwrapped pattern for the reply: the response payload is read straight out of the SOAP
    ''' body into the field below.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class sendSaleInvoiceResponse1
        
        ''' <summary>
        ''' Nothing if the body carried no matching element.
        ''' </summary>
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
    ''' Request payload that marks a buy invoice as received, with header first and content second
    ''' in a fixed element order.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://spring.io/guides/b2b-soap-web-service")>  _
    Public Class buyInvoiceSetReceivedRequest
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Header and content start as Nothing; a Nothing reference is omitted from the XML when
        ''' serialized, so an unset header is simply absent from the message.
        ''' </summary>
        Private headerField As HeaderRequest
        
        Private contentField As buyInvoiceSetReceivedRequestContent
        
        ''' <summary>
        ''' Form Unqualified writes header without a namespace prefix, even though the enclosing
        ''' element is namespace-qualified.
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
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    ''' <summary>
    ''' Identifies which buy invoice to flag, by regNr and invoiceId, and carries the received
    ''' state.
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
        ''' regNr and invoiceId are plain strings with no checks here; any value, including Nothing,
        ''' is passed on as is.
        ''' </summary>
        Private regNrField As String
        
        Private invoiceIdField As String
        
        ''' <summary>
        ''' Initialized to True to match the DefaultValue on received. A newly created object and
        ''' one read from XML that lacks the element therefore both report True.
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
        ''' DefaultValue(True) makes XmlSerializer skip the element when the value is True, so only
        ''' False is actually written. For example, received = True sends regNr and invoiceId alone,
        ''' while received = False adds a received element containing false.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=2),  _
         DefaultValueAttribute(true)>  _
        Public Property received() As Boolean
            Get
                Return Me.receivedField
            End Get
            Set
                Me.receivedField = value
                Me.RaisePropertyChanged("received")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    ''' <summary>
    ''' Reply to the set-received call, holding only the header.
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
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    ''' <summary>
    ''' Unwrapped message contract: the buyInvoiceSetReceivedRequest payload is placed directly in
    ''' the SOAP body.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class buyInvoiceSetReceivedRequest1
        
        ''' <summary>
        ''' Public field used by the formatter; constructor order does not matter because there is
        ''' only this one body member.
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
    ''' Receiving counterpart of the set-received request, filled by the formatter from the reply
    ''' body.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class buyInvoiceSetReceivedResponse1
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://spring.io/guides/b2b-soap-web-service", Order:=0)>  _
        Public buyInvoiceSetReceivedResponse As buyInvoiceSetReceivedResponse
        
        ''' <summary>
        ''' Needed so the formatter can create the object before assigning the field.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal buyInvoiceSetReceivedResponse As buyInvoiceSetReceivedResponse)
            MyBase.New
            Me.buyInvoiceSetReceivedResponse = buyInvoiceSetReceivedResponse
        End Sub
    End Class
    
    ''' <summary>
    ''' Request payload for fetching buy invoices, with header first and content second.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://spring.io/guides/b2b-soap-web-service")>  _
    Public Class getBuyInvoiceRequest
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Both fields start as Nothing and are omitted from the XML until set.
        ''' </summary>
        Private headerField As HeaderRequest
        
        Private contentField As getBuyInvoiceRequestContent
        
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
        Public Property content() As getBuyInvoiceRequestContent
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
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    ''' <summary>
    ''' Query content for getting buy invoices: a regNr and an optional invoiceCount.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://spring.io/guides/b2b-soap-web-service")>  _
    Public Class getBuyInvoiceRequestContent
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private regNrField As String
        
        ''' <summary>
        ''' Defaults to 0; because an Integer cannot be Nothing, whether it is sent depends on
        ''' invoiceCountFieldSpecified, not on this value.
        ''' </summary>
        Private invoiceCountField As Integer
        
        ''' <summary>
        ''' Starts False, so a fresh request leaves invoiceCount out entirely.
        ''' </summary>
        Private invoiceCountFieldSpecified As Boolean
        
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
        
        ''' <summary>
        ''' Setting this alone is not enough. With invoiceCountSpecified False the element is
        ''' dropped, so invoiceCount = 5 with the flag still False sends no count; set both to send
        ''' 5.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=1)>  _
        Public Property invoiceCount() As Integer
            Get
                Return Me.invoiceCountField
            End Get
            Set
                Me.invoiceCountField = value
                Me.RaisePropertyChanged("invoiceCount")
            End Set
        End Property
        
        ''' <summary>
        ''' XmlSerializer pairs a member named invoiceCountSpecified with invoiceCount by name to
        ''' decide whether to write the element, and XmlIgnore keeps the flag itself out of the XML.
        ''' When reading, the serializer sets it True if the element is present.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property invoiceCountSpecified() As Boolean
            Get
                Return Me.invoiceCountFieldSpecified
            End Get
            Set
                Me.invoiceCountFieldSpecified = value
                Me.RaisePropertyChanged("invoiceCountSpecified")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    ''' <summary>
    ''' Reply to the get request, carrying a header and content of type
    ''' getBuyInvoiceResponseContent.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://spring.io/guides/b2b-soap-web-service")>  _
    Public Class getBuyInvoiceResponse
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private headerField As HeaderResponse
        
        Private contentField As getBuyInvoiceResponseContent
        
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
        
        ''' <summary>
        ''' Content follows the header at Order 1. If the reply lacks the element, the property
        ''' stays Nothing, so readers must check it before use.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=1)>  _
        Public Property content() As getBuyInvoiceResponseContent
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
        ''' Same copy-then-check helper as in the other classes. Each class needs its own copy
        ''' because the event's backing field is private to the class that declares the event.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
End Namespace
