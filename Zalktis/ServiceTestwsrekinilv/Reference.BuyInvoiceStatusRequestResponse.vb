' Holds the two message shapes for a buy invoice status call: a request carrying an invoice number
' and a response carrying a count. Both serialize with the data contract serializer under the
' names and namespace in their DataContract attributes. Both keep unrecognised XML in
' ExtensionData so it survives a read-and-resend. Both raise PropertyChanged through
' RaisePropertyChanged whenever a setter stores a different value.
Option Strict On
Option Explicit On

Imports System.Runtime.Serialization

Namespace ServiceTestwsrekinilv
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0")>  _
    <System.Runtime.Serialization.DataContractAttribute(Name:="getBuyInvoiceStatusRequest", [Namespace]:="http://spring.io/guides/b2b-soap-web-services"),  _
     System.SerializableAttribute()>  _
    Partial Public Class getBuyInvoiceStatusRequest
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' The serializer fills this with elements the contract does not know. OptionalField lets
        ''' an older serialized copy without this field still deserialize.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private invoiceNumberField As String
        
        <Global.System.ComponentModel.BrowsableAttribute(false)>  _
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        ''' <summary>
        ''' EmitDefaultValue false omits the element while invoiceNumber is Nothing. DefaultValue
        ''' Nothing tells designers and property grids that the same value is the default.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false),  _
         System.ComponentModel.DefaultValueAttribute(CType(Nothing,String))>  _
        Public Property invoiceNumber() As String
            Get
                Return Me.invoiceNumberField
            End Get
            Set
                ' This compares references, not text. Assigning another String instance with equal
                ' text still raises PropertyChanged, while assigning the stored instance, or
                ' Nothing over Nothing, does not.
                If (Object.ReferenceEquals(Me.invoiceNumberField, value) <> true) Then
                    Me.invoiceNumberField = value
                    Me.RaisePropertyChanged("invoiceNumber")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Copies the event's hidden backing field to a local first, so a handler removed
            ' between the check and the call cannot leave a Nothing delegate to invoke.
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0")>  _
    <System.Runtime.Serialization.DataContractAttribute(Name:="getBuyInvoiceStatusResponse", [Namespace]:="http://spring.io/guides/b2b-soap-web-services"),  _
     System.SerializableAttribute()>  _
    Partial Public Class getBuyInvoiceStatusResponse
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private buyInvoiceStatusCountField As Integer
        
        <Global.System.ComponentModel.BrowsableAttribute(false)>  _
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Without EmitDefaultValue false this count is always written, so a count of 0 appears in
        ''' the XML rather than being dropped.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property buyInvoiceStatusCount() As Integer
            Get
                Return Me.buyInvoiceStatusCountField
            End Get
            Set
                ' Integer.Equals compares values, so setting the same count twice raises
                ' PropertyChanged only the first time.
                If (Me.buyInvoiceStatusCountField.Equals(value) <> true) Then
                    Me.buyInvoiceStatusCountField = value
                    Me.RaisePropertyChanged("buyInvoiceStatusCount")
                End If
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
End Namespace
