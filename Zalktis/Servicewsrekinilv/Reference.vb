' Defines XML-serializable data classes in the spring.io b2b-soap-web-service namespace: a request
' that pairs a header with operation content, plus separate request and response headers.
' XmlSerializer writes each property as an unqualified child element, and the Order values fix the
' sequence of those elements. Each setter stores its value and then raises PropertyChanged with
' the property's own name, so subscribers hear of every assignment, including one that stores the
' same value again.
Option Strict On
Option Explicit On


Namespace Servicewsrekinilv
    
    ''' <summary>
    ''' AnonymousType:=true maps this class to a type that the schema declares inline within an
    ''' element, rather than to a named complex type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, Namespace:="http://spring.io/guides/b2b-soap-web-service")>  _
    Public Class buyInvoiceSetDeletedRequest
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' The backing fields are touched only by the properties below, so every change goes
        ''' through a setter that raises PropertyChanged.
        ''' </summary>
        Private headerField As HeaderRequest
        
        Private contentField As buyInvoiceSetDeletedRequestContent
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
        Public Property header() As HeaderRequest
            Get
                Return Me.headerField
            End Get
            Set
                ' The field is assigned before the event is raised, so a handler that reads header
                ' sees the new value.
                Me.headerField = value
                Me.RaisePropertyChanged("header")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=1)>  _
        Public Property content() As buyInvoiceSetDeletedRequestContent
            Get
                Return Me.contentField
            End Get
            Set
                Me.contentField = value
                Me.RaisePropertyChanged("content")
            End Set
        End Property
        
        ''' <summary>
        ''' This is the event that INotifyPropertyChanged requires. With no handlers attached,
        ''' RaiseEvent does nothing, so setters stay cheap when nobody is listening.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Protected so that subclasses can report changes to their own properties. The name passed
        ''' must match the property name exactly for listeners that filter by it.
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
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://spring.io/guides/b2b-soap-web-service")>  _
    Public Class HeaderRequest
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Every header value is kept as a plain string that the class never parses or checks, so
        ''' version, timestamp and locale are sent exactly as set. A property left as Nothing is
        ''' omitted from the XML rather than written as an empty element.
        ''' </summary>
        Private versionField As String
        
        Private responseVersionField As String
        
        Private timestampField As String
        
        Private correlationIdField As String
        
        Private localeField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
        Public Property version() As String
            Get
                Return Me.versionField
            End Get
            Set
                ' The order of these two lines matters: listeners notified here already see the
                ' new version value.
                Me.versionField = value
                Me.RaisePropertyChanged("version")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=1)>  _
        Public Property responseVersion() As String
            Get
                Return Me.responseVersionField
            End Get
            Set
                Me.responseVersionField = value
                Me.RaisePropertyChanged("responseVersion")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=2)>  _
        Public Property timestamp() As String
            Get
                Return Me.timestampField
            End Get
            Set
                Me.timestampField = value
                Me.RaisePropertyChanged("timestamp")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=3)>  _
        Public Property correlationId() As String
            Get
                Return Me.correlationIdField
            End Get
            Set
                Me.correlationIdField = value
                Me.RaisePropertyChanged("correlationId")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=4)>  _
        Public Property locale() As String
            Get
                Return Me.localeField
            End Get
            Set
                Me.localeField = value
                Me.RaisePropertyChanged("locale")
            End Set
        End Property
        
        ''' <summary>
        ''' This event is declared separately from the one in buyInvoiceSetDeletedRequest, so each
        ''' instance has its own subscribers.
        ''' </summary>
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
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://spring.io/guides/b2b-soap-web-service")>  _
    Public Class HeaderResponse
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' The response header drops responseVersion and locale and adds status. Its Order values 0
        ''' to 3 place version, timestamp, correlationId and status in that sequence on the wire.
        ''' </summary>
        Private versionField As String
        
        Private timestampField As String
        
        Private correlationIdField As String
        
        ''' <summary>
        ''' This is the only header member that is not a string, so how it serializes follows from
        ''' the HeaderResponseStatus type.
        ''' </summary>
        Private statusField As HeaderResponseStatus
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
        Public Property version() As String
            Get
                Return Me.versionField
            End Get
            Set
                Me.versionField = value
                Me.RaisePropertyChanged("version")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=1)>  _
        Public Property timestamp() As String
            Get
                Return Me.timestampField
            End Get
            Set
                Me.timestampField = value
                Me.RaisePropertyChanged("timestamp")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=2)>  _
        Public Property correlationId() As String
            Get
                Return Me.correlationIdField
            End Get
            Set
                Me.correlationIdField = value
                Me.RaisePropertyChanged("correlationId")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=3)>  _
        Public Property status() As HeaderResponseStatus
            Get
                Return Me.statusField
            End Get
            Set
                ' The store happens before the notification, matching every other setter in these
                ' classes.
                Me.statusField = value
                Me.RaisePropertyChanged("status")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Raises the event with the sender set to this instance, so one handler attached to
        ''' several headers can tell which one changed.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
End Namespace
