' Defines the XML shapes of two SOAP operations, an invoice query and a greeting, and the message
' contracts that carry them. Each operation has a request and a response class. XmlSerializer maps
' their public properties to child elements in the sequence set by each Order value, with nested
' classes for the content and invoice parts. Every property setter stores the value and then
' raises PropertyChanged, so bound listeners see each assignment. The classes ending in 1 hold one
' of those objects as the only body part of an unwrapped message, so the inner object's element
' forms the SOAP body directly: callers build the inner object, wrap it, and read the reply back
' from the matching response field.
Option Strict On
Option Explicit On

Imports System
Imports System.ServiceModel
Imports System.Xml.Serialization

Namespace Servicewsrekinilv
    
    ''' <summary>
    ''' Root element of the invoice query. Because of their Order values, header is always written
    ''' before content. Both children are Unqualified, so they carry no namespace, while the outer
    ''' element belongs to the service namespace.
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
        ''' Layout of this part is defined by HeaderRequest. A Nothing value makes the serializer
        ''' leave out the header element entirely.
        ''' </summary>
        Private headerField As HeaderRequest
        
        Private contentField As getBuyInvoiceRequestContent
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
        Public Property header() As HeaderRequest
            Get
                Return Me.headerField
            End Get
            Set
                Me.headerField = value
                ' The event is raised after the field is stored, with no check for an unchanged
                ' value, so assigning the same object again still notifies listeners.
                Me.RaisePropertyChanged("header")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=1)>  _
        Public Property content() As getBuyInvoiceRequestContent
            Get
                Return Me.contentField
            End Get
            Set
                Me.contentField = value
                ' Replacing content notifies only for content itself. Later edits inside the
                ' content object raise that object's own PropertyChanged, not this one.
                Me.RaisePropertyChanged("content")
            End Set
        End Property
        
        ''' <summary>
        ''' The event stays Nothing until a handler subscribes. RaiseEvent does nothing in that
        ''' case, so setters work without any listener.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' All setters of this class funnel through here. The string passed must match the property
        ''' name so that binding code can tell which value changed.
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
    Public Class getBuyInvoiceRequestContent
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Registration number sent as the first child of content. It is a plain string, so no
        ''' format or length is checked here, and Nothing omits the element.
        ''' </summary>
        Private regNrField As String
        
        ''' <summary>
        ''' This is a value type, so it starts at 0 and can never be Nothing. Whether it is sent at
        ''' all depends on invoiceCountFieldSpecified, not on its value.
        ''' </summary>
        Private invoiceCountField As Integer
        
        ''' <summary>
        ''' Companion flag for invoiceCount: XmlSerializer writes the invoiceCount element only when
        ''' this is True, and sets it True when it reads that element. Example: invoiceCount = 5
        ''' with this flag left False sends no count at all.
        ''' </summary>
        Private invoiceCountFieldSpecified As Boolean
        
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
        Public Property invoiceCount() As Integer
            Get
                Return Me.invoiceCountField
            End Get
            Set
                ' Setting the count does not touch invoiceCountSpecified, so callers must set both
                ' for the number to reach the wire.
                Me.invoiceCountField = value
                Me.RaisePropertyChanged("invoiceCount")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property invoiceCountSpecified() As Boolean
            Get
                ' XmlIgnore keeps this flag out of the XML itself; it only steers whether
                ' invoiceCount is emitted. After a response is read, it tells a real 0 apart from
                ' an absent element.
                Return Me.invoiceCountFieldSpecified
            End Get
            Set
                Me.invoiceCountFieldSpecified = value
                Me.RaisePropertyChanged("invoiceCountSpecified")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Each class raises its own event, so a listener on the outer request is not told
            ' about changes made inside this content object.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://spring.io/guides/b2b-soap-web-service")>  _
    Public Class getBuyInvoiceResponse
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Same order as the request, header then content, filled by XmlSerializer from the reply
        ''' body. Either field stays Nothing if its element is missing from the reply.
        ''' </summary>
        Private headerField As HeaderResponse
        
        Private contentField As getBuyInvoiceResponseContent
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
        Public Property header() As HeaderResponse
            Get
                Return Me.headerField
            End Get
            Set
                Me.headerField = value
                ' Raised even while the serializer fills the object during deserialization, since
                ' it assigns through these public setters.
                Me.RaisePropertyChanged("header")
            End Set
        End Property
        
        '''<remarks/>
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
    Public Class getBuyInvoiceResponseContent
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' The invoice list is serialized as an invoices wrapper element holding one invoice child
        ''' per array entry. Example: two entries give a wrapper with two invoice children, an empty
        ''' array gives an empty wrapper, and Nothing writes no wrapper.
        ''' </summary>
        Private invoicesField() As getBuyInvoiceResponseContentInvoice
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("invoice", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified),  _
         System.Xml.Serialization.XmlArrayAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
        Public Property invoices() As getBuyInvoiceResponseContentInvoice()
            Get
                Return Me.invoicesField
            End Get
            Set
                ' Only the array reference is stored, so changing an entry in place raises no
                ' PropertyChanged; only assigning a new array does.
                Me.invoicesField = value
                Me.RaisePropertyChanged("invoices")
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
    Public Class getBuyInvoiceResponseContentInvoice
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Receives an unmapped child element of invoice as a raw XmlElement. Its contents are not
        ''' typed here, so callers read it with XmlElement members such as Name, InnerText or
        ''' SelectSingleNode.
        ''' </summary>
        Private anyField As System.Xml.XmlElement
        
        ''' <summary>
        ''' Mapped to an attribute on the invoice element rather than to a child element; Nothing
        ''' omits the attribute.
        ''' </summary>
        Private globalIdField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAnyElementAttribute(Order:=0)>  _
        Public Property Any() As System.Xml.XmlElement
            Get
                Return Me.anyField
            End Get
            Set
                Me.anyField = value
                ' The notification name keeps the property's capital A, so listeners must compare
                ' against "Any", not "any".
                Me.RaisePropertyChanged("Any")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property globalId() As String
            Get
                Return Me.globalIdField
            End Get
            Set
                Me.globalIdField = value
                ' Like the other setters, this one assigns the value as given, so an empty string
                ' still produces an empty globalId attribute.
                Me.RaisePropertyChanged("globalId")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class getBuyInvoiceRequest1
        
        '''<remarks/>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://spring.io/guides/b2b-soap-web-service", Order:=0)>  _
        Public getBuyInvoiceRequest As getBuyInvoiceRequest
        
        '''<remarks/>
        Public Sub New()
            ' The parameterless constructor lets the messaging stack create the contract first and
            ' fill getBuyInvoiceRequest afterwards when it reads a message.
            MyBase.New
        End Sub
        
        '''<remarks/>
        Public Sub New(ByVal getBuyInvoiceRequest As getBuyInvoiceRequest)
            MyBase.New
            ' The object is stored as given, with no check for Nothing. Because the contract is
            ' unwrapped, the element named after this field becomes the body content as it is.
            Me.getBuyInvoiceRequest = getBuyInvoiceRequest
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class getBuyInvoiceResponse1
        
        '''<remarks/>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://spring.io/guides/b2b-soap-web-service", Order:=0)>  _
        Public getBuyInvoiceResponse As getBuyInvoiceResponse
        
        '''<remarks/>
        Public Sub New()
            ' Used when the reply arrives: the body element is deserialized into the
            ' getBuyInvoiceResponse field, which callers read to reach header and content.
            MyBase.New
        End Sub
        
        '''<remarks/>
        Public Sub New(ByVal getBuyInvoiceResponse As getBuyInvoiceResponse)
            MyBase.New
            ' This overload exists for building a reply in code, for example in tests. It sets
            ' only the body field, with nothing else to initialize.
            Me.getBuyInvoiceResponse = getBuyInvoiceResponse
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://spring.io/guides/b2b-soap-web-service")>  _
    Public Class helloRequest
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' The only child of the greeting request. An empty string still writes an empty whois
        ''' element, while Nothing omits it.
        ''' </summary>
        Private whoisField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
        Public Property whois() As String
            Get
                Return Me.whoisField
            End Get
            Set
                Me.whoisField = value
                ' Uses the same notify-after-store pattern as the invoice classes, so binding code
                ' can treat both operations alike.
                Me.RaisePropertyChanged("whois")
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
    Public Class helloResponse
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Greeting text taken from the msg child of the reply element. It stays Nothing if the
        ''' reply carries no msg element.
        ''' </summary>
        Private msgField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
        Public Property msg() As String
            Get
                Return Me.msgField
            End Get
            Set
                Me.msgField = value
                Me.RaisePropertyChanged("msg")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class helloRequest1
        
        '''<remarks/>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://spring.io/guides/b2b-soap-web-service", Order:=0)>  _
        Public helloRequest As helloRequest
        
        '''<remarks/>
        Public Sub New()
            ' Needed so the messaging stack can create the contract before setting helloRequest
            ' from an incoming message.
            MyBase.New
        End Sub
        
        '''<remarks/>
        Public Sub New(ByVal helloRequest As helloRequest)
            MyBase.New
            ' Wraps the greeting request as the sole, unwrapped body part, so helloRequest appears
            ' directly inside the SOAP body.
            Me.helloRequest = helloRequest
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class helloResponse1
        
        '''<remarks/>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://spring.io/guides/b2b-soap-web-service", Order:=0)>  _
        Public helloResponse As helloResponse
        
        '''<remarks/>
        Public Sub New()
            ' The reply is read into a fresh instance made through this constructor, then
            ' helloResponse is filled from the body element.
            MyBase.New
        End Sub
        
        '''<remarks/>
        Public Sub New(ByVal helloResponse As helloResponse)
            MyBase.New
            ' Callers reach the greeting through helloResponse.msg. Like the other wrappers, this
            ' one adds no validation of its own.
            Me.helloResponse = helloResponse
        End Sub
    End Class
    
End Namespace
