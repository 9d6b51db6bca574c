' Describes the SOAP messages for three service operations: marking a buy invoice deleted, reading
' a sale invoice's status and counting buy invoices. For each operation, a pair of outer classes
' marked as unwrapped message contracts each hold one body member, and WCF places that member
' directly in the SOAP body. For the status and count operations, that body member is an
' XmlSerializer payload with a header object followed by a content object that carries the
' operation's own fields. A request travels as contract, then payload, then content, and the reply
' comes back the same way, with the result in the response payload's content. Every payload setter
' raises PropertyChanged, so data-bound views see each assignment.
Option Strict On
Option Explicit On


Namespace ServiceTestwsrekinilv
    
    ''' <summary>
    ''' With IsWrapped set to false, WCF writes the single body member as the SOAP body element
    ''' itself, with no extra element named after the operation, so the payload's own element name
    ''' and namespace are what the service receives.
    ''' </summary>
    <System.ServiceModel.MessageContractAttribute(IsWrapped:=false),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Class buyInvoiceSetDeletedRequest1
        
        ''' <summary>
        ''' The namespace here must match the service's schema namespace, or the server will not
        ''' recognise the body element. Order 0 is the only slot because this is the sole body
        ''' member.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://spring.io/guides/b2b-soap-web-service", Order:=0)>  _
        Public buyInvoiceSetDeletedRequest As buyInvoiceSetDeletedRequest
        
        ''' <summary>
        ''' WCF needs a parameterless constructor to create the contract before filling its body
        ''' member. The member stays Nothing until it is assigned.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Keeps the caller's reference rather than a copy, so later changes to that payload object
        ''' still show before the message is sent.
        ''' </summary>
        Public Sub New(ByVal buyInvoiceSetDeletedRequest As buyInvoiceSetDeletedRequest)
            MyBase.New
            Me.buyInvoiceSetDeletedRequest = buyInvoiceSetDeletedRequest
        End Sub
    End Class
    
    ''' <summary>
    ''' The reply side of the deletion call. On receipt, WCF reads the unwrapped body element
    ''' straight into the one member below.
    ''' </summary>
    <System.ServiceModel.MessageContractAttribute(IsWrapped:=false),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class buyInvoiceSetDeletedResponse1
        
        ''' <summary>
        ''' If the reply body element's name or namespace differs from this declaration, the member
        ''' is left Nothing rather than raising an error here.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://spring.io/guides/b2b-soap-web-service", Order:=0)>  _
        Public buyInvoiceSetDeletedResponse As buyInvoiceSetDeletedResponse
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal buyInvoiceSetDeletedResponse As buyInvoiceSetDeletedResponse)
            MyBase.New
            Me.buyInvoiceSetDeletedResponse = buyInvoiceSetDeletedResponse
        End Sub
    End Class
    
    ''' <summary>
    ''' AnonymousType set to true maps this class to an element's inline schema type, so
    ''' XmlSerializer uses the element name and never emits a type name for it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://spring.io/guides/b2b-soap-web-service")>  _
    Public Class getSaleInvoiceStatusRequest
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Backing field for header. It is Nothing until it is set, and a Nothing header is left
        ''' out of the XML.
        ''' </summary>
        Private headerField As HeaderRequest
        
        Private contentField As getSaleInvoiceStatusRequestContent
        
        ''' <summary>
        ''' Order 0 and Order 1 fix the header before the content on the wire. Form Unqualified
        ''' writes these child elements without a namespace, unlike the body element around them.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
        Public Property header() As HeaderRequest
            Get
                Return Me.headerField
            End Get
            Set
                ' The field is stored before the event is raised, so handlers reading header see
                ' the new value. The event fires on every assignment, even when the value is
                ' unchanged.
                Me.headerField = value
                Me.RaisePropertyChanged("header")
            End Set
        End Property
        
        ''' <summary>
        ''' Content holds the lookup keys. Replacing the whole object raises content but not the
        ''' inner regNr or invoiceId notifications.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=1)>  _
        Public Property content() As getSaleInvoiceStatusRequestContent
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
        ''' Shared by all setters in this class. It passes the property name so listeners can tell
        ''' which member changed.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' PropertyChangedEvent is the hidden field Visual Basic keeps for the event. Copying
            ' it to a local first means a handler removed on another thread between the test and
            ' the call cannot leave a Nothing delegate to invoke.
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://spring.io/guides/b2b-soap-web-service")>  _
    Public Class getSaleInvoiceStatusRequestContent
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Registration number sent with the status lookup. As a string, any format passes through
        ''' unchecked, and a Nothing value leaves the element out of the XML.
        ''' </summary>
        Private regNrField As String
        
        ''' <summary>
        ''' Invoice identifier that selects which sale invoice's status is returned. It is
        ''' serialized second, after regNr, because of the Order values.
        ''' </summary>
        Private invoiceIdField As String
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
        Public Property regNr() As String
            Get
                Return Me.regNrField
            End Get
            Set
                ' Stores the value and then notifies. No trimming or validation is done, so
                ' exactly what is set is what gets serialized.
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
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    ''' <summary>
    ''' Response payload for the status lookup. It mirrors the request shape but uses
    ''' HeaderResponse, so the two header types cannot be swapped.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://spring.io/guides/b2b-soap-web-service")>  _
    Public Class getSaleInvoiceStatusResponse
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Filled by deserialization from the reply. If the reply has no header element, this stays
        ''' Nothing.
        ''' </summary>
        Private headerField As HeaderResponse
        
        Private contentField As getSaleInvoiceStatusResponseContent
        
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
        ''' Content arrives after the header in the reply, matching Order 1 here. Callers should
        ''' check it for Nothing before reading status or message.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=1)>  _
        Public Property content() As getSaleInvoiceStatusResponseContent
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
    ''' Carries the result of the status lookup as two plain strings.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://spring.io/guides/b2b-soap-web-service")>  _
    Public Class getSaleInvoiceStatusResponseContent
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Status is kept as raw text with no conversion to a fixed set of values, so callers
        ''' compare strings and an unexpected value passes through unchanged.
        ''' </summary>
        Private statusField As String
        
        Private messageField As String
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
        Public Property status() As String
            Get
                Return Me.statusField
            End Get
            Set
                Me.statusField = value
                Me.RaisePropertyChanged("status")
            End Set
        End Property
        
        ''' <summary>
        ''' Message is free text alongside the status. If the reply has no such element, it stays
        ''' Nothing.
        ''' </summary>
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
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Same pattern as the other payload classes: the handler is copied before the test, then
        ''' invoked with this instance as sender.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    ''' <summary>
    ''' Unwrapped request contract for the status operation. Its one body member becomes the SOAP
    ''' body element unchanged.
    ''' </summary>
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class getSaleInvoiceStatusRequest1
        
        ''' <summary>
        ''' The namespace given here, not the payload class's own XmlType namespace alone, decides
        ''' how WCF names the body element.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://spring.io/guides/b2b-soap-web-service", Order:=0)>  _
        Public getSaleInvoiceStatusRequest As getSaleInvoiceStatusRequest
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Wraps an already built payload. Passing Nothing gives a contract with an empty body
        ''' member.
        ''' </summary>
        Public Sub New(ByVal getSaleInvoiceStatusRequest As getSaleInvoiceStatusRequest)
            MyBase.New
            Me.getSaleInvoiceStatusRequest = getSaleInvoiceStatusRequest
        End Sub
    End Class
    
    ''' <summary>
    ''' Reply contract for the status operation. WCF creates it with the parameterless constructor
    ''' and then sets the member.
    ''' </summary>
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class getSaleInvoiceStatusResponse1
        
        ''' <summary>
        ''' Holds the deserialized reply payload. It is Nothing if the body element does not match
        ''' this name and namespace.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://spring.io/guides/b2b-soap-web-service", Order:=0)>  _
        Public getSaleInvoiceStatusResponse As getSaleInvoiceStatusResponse
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal getSaleInvoiceStatusResponse As getSaleInvoiceStatusResponse)
            MyBase.New
            Me.getSaleInvoiceStatusResponse = getSaleInvoiceStatusResponse
        End Sub
    End Class
    
    ''' <summary>
    ''' Request payload for counting buy invoices. It has the same header-then-content layout as the
    ''' status request, but a smaller content type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://spring.io/guides/b2b-soap-web-service")>  _
    Public Class getBuyInvoiceCountRequest
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private headerField As HeaderRequest
        
        Private contentField As getBuyInvoiceCountRequestContent
        
        ''' <summary>
        ''' Order 0 keeps the header first. Swapping the Order values would change the element order
        ''' the service receives.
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
        
        ''' <summary>
        ''' Content here carries only the registration number. No invoice identifier is sent for a
        ''' count.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=1)>  _
        Public Property content() As getBuyInvoiceCountRequestContent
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
    ''' Holds the single key for the count query.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://spring.io/guides/b2b-soap-web-service")>  _
    Public Class getBuyInvoiceCountRequestContent
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' The only field in the count request content. If it is Nothing, the element is left out
        ''' and the request carries no registration number.
        ''' </summary>
        Private regNrField As String
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
        Public Property regNr() As String
            Get
                Return Me.regNrField
            End Get
            Set
                ' Assigning raises regNr even when the same string is set again.
                Me.regNrField = value
                Me.RaisePropertyChanged("regNr")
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
    ''' Response payload for the count operation. It pairs a HeaderResponse with the count content.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://spring.io/guides/b2b-soap-web-service")>  _
    Public Class getBuyInvoiceCountResponse
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Stays Nothing if the reply has no header element.
        ''' </summary>
        Private headerField As HeaderResponse
        
        Private contentField As getBuyInvoiceCountResponseContent
        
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
        ''' The count is read through this object. It is Nothing when the reply has no content
        ''' element, so check it before reading buyInvoiceCount.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=1)>  _
        Public Property content() As getBuyInvoiceCountResponseContent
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
    ''' Carries one integer result. Because Integer is a value type, this content can never hold
    ''' Nothing for the count itself.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://spring.io/guides/b2b-soap-web-service")>  _
    Public Class getBuyInvoiceCountResponseContent
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Integer backing field, which defaults to 0. When the reply leaves out the element,
        ''' deserialization keeps 0, so a zero count cannot be told apart from a missing one.
        ''' </summary>
        Private buyInvoiceCountField As Integer
        
        ''' <summary>
        ''' Serialized as an xs:int-style number. A value outside Integer's range in the reply makes
        ''' deserialization fail rather than wrap.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
        Public Property buyInvoiceCount() As Integer
            Get
                Return Me.buyInvoiceCountField
            End Get
            Set
                ' The value is stored as given. A negative number is accepted without any check.
                Me.buyInvoiceCountField = value
                Me.RaisePropertyChanged("buyInvoiceCount")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Same handler-copy pattern as the other payloads, so a concurrent unsubscribe cannot
        ''' cause a Nothing invocation.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
End Namespace
