' These types carry the data of two SOAP operations, an invoice lookup and a hello exchange,
' between the client proxy and XML. The payload classes (getBuyInvoiceResponseContent,
' getBuyInvoiceResponseContentInvoice, helloRequest, helloResponse) keep each value in a private
' field behind a property whose setter raises PropertyChanged, so data-bound code can follow
' edits. The message contract classes ending in 1 each hold one body member in the service
' namespace. Because these contracts are unwrapped, that member's element is placed directly in
' the SOAP body with no operation-named wrapper around it. On a response, the content object holds
' an array of invoice objects, and each invoice keeps its identifier as an attribute and its body
' as raw XML.
Imports Zalktis
Namespace ServiceTestwsrekinilv
    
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
        ''' Backing array for the invoices property, Nothing until assigned. XmlArray and
        ''' XmlArrayItem make it serialize as one unqualified invoices element with an unqualified
        ''' invoice child per entry, so an empty array still gives an empty invoices element.
        ''' </summary>
        Private invoicesField() As getBuyInvoiceResponseContentInvoice
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0),  _
         System.Xml.Serialization.XmlArrayItemAttribute("invoice", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property invoices() As getBuyInvoiceResponseContentInvoice()
            Get
                ' Hands out the stored array reference itself, so changing its elements in place
                ' raises no PropertyChanged; only assigning a new array through the setter does.
                Return Me.invoicesField
            End Get
            Set
                Me.invoicesField = value
                ' The event fires after the field is updated and on every assignment, even when
                ' the same value is set again, because no equality check is made.
                Me.RaisePropertyChanged("invoices")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' RaiseEvent does nothing when no handler is attached, so no null test is needed here;
            ' each class repeats this helper because none of them shares a base class.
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
        ''' Because of XmlAnyElement, whatever element sits inside an invoice is kept as raw XML,
        ''' whatever its name. Readers must walk it with the DOM rather than through typed
        ''' properties. As a single XmlElement it holds one element, not a list.
        ''' </summary>
        Private anyField As System.Xml.XmlElement
        
        ''' <summary>
        ''' XmlAttribute maps this to an attribute of the invoice element, not a child element, so
        ''' it must stay a simple string value.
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
                ' The notification name matches the property name exactly, so handlers that
                ' compare against "Any" depend on this literal.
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
                ' If the property is renamed, this string has to change with it, or bound
                ' listeners will stop seeing updates.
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
            ' WCF builds the message object with this parameterless constructor before it fills
            ' the body member during deserialization.
            MyBase.New
        End Sub
        
        '''<remarks/>
        Public Sub New(ByVal getBuyInvoiceRequest As getBuyInvoiceRequest)
            MyBase.New
            ' The reference is stored as given; passing Nothing leaves the body member empty.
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
            ' Used when a reply arrives: the object is created empty and the response member is
            ' assigned afterwards.
            MyBase.New
        End Sub
        
        '''<remarks/>
        Public Sub New(ByVal getBuyInvoiceResponse As getBuyInvoiceResponse)
            MyBase.New
            ' Stores the response object by reference, so later changes to that object show
            ' through this message.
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
        ''' Backing field for whois, serialized as an unqualified element, which means it carries no
        ''' namespace prefix even though the type is in the service namespace.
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
                ' As with the other payload setters, listeners are notified only after the field
                ' already holds the new value.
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
        ''' Holds the text of the greeting returned by the service. It is Nothing if the reply's msg
        ''' element is absent.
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
                ' Raised on every set, including when the reply is deserialized into a new
                ' instance, though no handler is attached yet at that point.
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
            ' Parameterless form required so the framework can create the request message before
            ' setting its body.
            MyBase.New
        End Sub
        
        '''<remarks/>
        Public Sub New(ByVal helloRequest As helloRequest)
            MyBase.New
            ' Wraps the caller's helloRequest unchanged. Its whois value goes into the body
            ' exactly as set.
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
            ' Created empty by the framework when a hello reply is read; the helloResponse member
            ' is filled from the body after construction.
            MyBase.New
        End Sub
        
        '''<remarks/>
        Public Sub New(ByVal helloResponse As helloResponse)
            MyBase.New
            ' Keeps the passed response object as the single body part of this message.
            Me.helloResponse = helloResponse
        End Sub
    End Class
End Namespace
