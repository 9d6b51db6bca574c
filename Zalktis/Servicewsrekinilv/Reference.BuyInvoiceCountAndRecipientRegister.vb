' Defines the XML messages for two service calls: asking for the buy invoice count of a
' registration number, and registering invoice recipients with their contact details. Data classes
' mirror each XML element, and XmlSerializer turns them to and from XML, writing child elements in
' the order set by each Order value. Two message-contract classes each place one request or
' response object directly in a SOAP body. Every data class implements INotifyPropertyChanged:
' each setter stores the value, then raises PropertyChanged with the property's name, so listeners
' such as data bindings can react. No class validates its values, and instances share no state.
Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace Servicewsrekinilv

    ''' <summary>
    ''' Request content for the count call, carrying only a registration number. AnonymousType means
    ''' there is no named schema type, so the element name comes from the property that holds this
    ''' object, not from the class name.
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
        ''' Nothing by default; while it is Nothing, XmlSerializer leaves the regNr element out
        ''' instead of writing an empty one.
        ''' </summary>
        Private regNrField As String

        ''' <summary>
        ''' Unqualified form writes the child element without the namespace, so it appears as a bare
        ''' regNr element inside its namespaced parent.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
        Public Property regNr() As String
            Get
                Return Me.regNrField
            End Get
            Set
                Me.regNrField = value
                ' Raised on every assignment, even when the new value equals the old one, so
                ' handlers can run without a real change. Deserializing also assigns through this
                ' setter, but a freshly built object has no subscribers yet, so nothing is
                ' notified then.
                Me.RaisePropertyChanged("regNr")
            End Set
        End Property

        ''' <summary>
        ''' Each class declares its own event and raiser; nothing links notifications across the
        ''' nested objects, so a change inside a child object does not raise this event on its
        ''' parent.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        ''' <summary>
        ''' RaiseEvent does nothing when no handler is attached, so no null check is needed.
        ''' Protected access lets derived classes report their own properties.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class

    ''' <summary>
    ''' Response for the count call: a header element followed by the content element that holds the
    ''' count, written and expected in that order (Order 0, then 1).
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
        ''' Nothing means no header element is written, and a response that lacks a header reads
        ''' back with this as Nothing.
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
        ''' When a reply has no content element, this stays Nothing, so callers must check it before
        ''' reading the count.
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
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class

    ''' <summary>
    ''' Anonymous type that holds the single count value from a count response.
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
        ''' An Integer is always written because there is no matching Specified flag. When the
        ''' element is missing from a reply, the value stays 0, so a zero count and an absent count
        ''' look the same to callers.
        ''' </summary>
        Private buyInvoiceCountField As Integer

        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
        Public Property buyInvoiceCount() As Integer
            Get
                Return Me.buyInvoiceCountField
            End Get
            Set
                Me.buyInvoiceCountField = value
                Me.RaisePropertyChanged("buyInvoiceCount")
            End Set
        End Property

        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class

    ''' <summary>
    ''' Message contract for the outgoing count call. IsWrapped false adds no operation wrapper
    ''' element, so the element of the single body member becomes the direct child of the SOAP body.
    ''' </summary>
    <System.ServiceModel.MessageContractAttribute(IsWrapped:=false),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Class getBuyInvoiceCountRequest1

        ''' <summary>
        ''' The namespace given here has to match the service's message namespace; otherwise the
        ''' body element will not match the one the service expects.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://spring.io/guides/b2b-soap-web-service", Order:=0)>  _
        Public getBuyInvoiceCountRequest As getBuyInvoiceCountRequest

        ''' <summary>
        ''' Leaves the body member Nothing until it is assigned.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub

        ''' <summary>
        ''' Sets the body member in one step.
        ''' </summary>
        Public Sub New(ByVal getBuyInvoiceCountRequest As getBuyInvoiceCountRequest)
            MyBase.New
            Me.getBuyInvoiceCountRequest = getBuyInvoiceCountRequest
        End Sub
    End Class

    ''' <summary>
    ''' Message contract for the count reply. The unwrapped body's top element is read into the
    ''' single public member below.
    ''' </summary>
    <System.ServiceModel.MessageContractAttribute(IsWrapped:=false),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Class getBuyInvoiceCountResponse1

        ''' <summary>
        ''' Nothing if the reply body holds no element that matches this name and namespace.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://spring.io/guides/b2b-soap-web-service", Order:=0)>  _
        Public getBuyInvoiceCountResponse As getBuyInvoiceCountResponse

        Public Sub New()
            MyBase.New
        End Sub

        Public Sub New(ByVal getBuyInvoiceCountResponse As getBuyInvoiceCountResponse)
            MyBase.New
            Me.getBuyInvoiceCountResponse = getBuyInvoiceCountResponse
        End Sub
    End Class

    ''' <summary>
    ''' Register request: one header, then an array of recipient entries. Each entry is sent as its
    ''' own registerRequest element inside the content element.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://spring.io/guides/b2b-soap-web-service")>  _
    Public Class buyInvoiceRecipientRegisterRequest
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged

        ''' <summary>
        ''' Nothing means no header element is written.
        ''' </summary>
        Private headerField As HeaderRequest

        ''' <summary>
        ''' The array is not created for the caller, so a whole array must be assigned to content
        ''' before any entry can be stored.
        ''' </summary>
        Private contentField() As buyInvoiceRecipientRegisterRequestRegisterRequest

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
        ''' XmlArray with XmlArrayItem gives a nested shape: a content element with one
        ''' registerRequest child per array item. Because IsNullable is false, Nothing entries are
        ''' skipped instead of being written as nil elements. For example, three entries with the
        ''' middle one Nothing give two registerRequest elements.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=1),  _
         System.Xml.Serialization.XmlArrayItemAttribute("registerRequest", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=false)>  _
        Public Property content() As buyInvoiceRecipientRegisterRequestRegisterRequest()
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
    ''' One recipient entry: the registration number, client name, contact details and action,
    ''' written in that order.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://spring.io/guides/b2b-soap-web-service")>  _
    Public Class buyInvoiceRecipientRegisterRequestRegisterRequest
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged

        Private regNrField As String

        Private clientNameField As String

        Private contactInformationField As buyInvoiceRecipientRegisterRequestRegisterRequestContactInformation

        ''' <summary>
        ''' Plain text; this class enforces no allowed values, so any string is sent as it is.
        ''' </summary>
        Private actionField As String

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
        ''' Nothing leaves the whole contactInformation element out of the entry.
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

        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class

    ''' <summary>
    ''' Contact details, split into buyerContacts, which has a fixed shape, and recipientContacts,
    ''' which is typed only as Object.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://spring.io/guides/b2b-soap-web-service")>  _
    Public Class buyInvoiceRecipientRegisterRequestRegisterRequestContactInformation
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged

        Private buyerContactsField As buyInvoiceRecipientRegisterRequestRegisterRequestContactInformationBuyerContacts

        ''' <summary>
        ''' Typed as Object, so XmlSerializer has no fixed shape for it. When reading, non-empty
        ''' content with no type hint comes back as an array of XmlNode. When writing, a value whose
        ''' type the serializer was not told about causes an error.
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

        ''' <summary>
        ''' Order 1 places this element after buyerContacts inside contactInformation.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=1)>  _
        Public Property recipientContacts() As Object
            Get
                Return Me.recipientContactsField
            End Get
            Set
                Me.recipientContactsField = value
                Me.RaisePropertyChanged("recipientContacts")
            End Set
        End Property

        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class

    ''' <summary>
    ''' The buyer's email address and phone number. Both are plain strings with no format check, and
    ''' each is left out of the XML while it is Nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://spring.io/guides/b2b-soap-web-service")>  _
    Public Class buyInvoiceRecipientRegisterRequestRegisterRequestContactInformationBuyerContacts
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged

        Private emailAddressField As String

        Private phoneNumberField As String

        ''' <summary>
        ''' Written first (Order 0), before phoneNumber.
        ''' </summary>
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
    ''' Register reply, which carries only a header. By default, XmlSerializer ignores any other
    ''' child elements in the reply instead of raising an error, so their contents are lost.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://spring.io/guides/b2b-soap-web-service")>  _
    Public Class buyInvoiceRecipientRegisterResponse
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged

        ''' <summary>
        ''' Nothing if the reply has no header element.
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
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class

    ''' <summary>
    ''' Message contract for the register call. Like the count contract, it is unwrapped, so the
    ''' request object's element sits directly in the SOAP body.
    ''' </summary>
    <System.ServiceModel.MessageContractAttribute(IsWrapped:=false),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Class buyInvoiceRecipientRegisterRequest1

        ''' <summary>
        ''' Must use the same namespace as the service, or the body element will not match.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://spring.io/guides/b2b-soap-web-service", Order:=0)>  _
        Public buyInvoiceRecipientRegisterRequest As buyInvoiceRecipientRegisterRequest

        ''' <summary>
        ''' Leaves the body member Nothing until it is assigned.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub

        ''' <summary>
        ''' Sets the body member in one step.
        ''' </summary>
        Public Sub New(ByVal buyInvoiceRecipientRegisterRequest As buyInvoiceRecipientRegisterRequest)
            MyBase.New
            Me.buyInvoiceRecipientRegisterRequest = buyInvoiceRecipientRegisterRequest
        End Sub
    End Class
End Namespace
