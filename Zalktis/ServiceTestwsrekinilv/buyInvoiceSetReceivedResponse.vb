Option Strict On
Option Explicit On

Imports System.Runtime.Serialization

Namespace ServiceTestwsrekinilv
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0")>  _
    <System.Runtime.Serialization.DataContractAttribute(Name:="buyInvoiceSetReceivedResponse", [Namespace]:="http://spring.io/guides/b2b-soap-web-services"),  _
     System.SerializableAttribute()>  _
    Partial Public Class buyInvoiceSetReceivedResponse
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Reply to buyInvoiceSetReceived, carrying a single invoice number string.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' OptionalField lets binary-serialized data without this field load with the invoice
        ''' number left Nothing.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private invoiceNumberField As String
        
        ''' <summary>
        ''' Stores XML elements from the reply that match no member, so a re-serialized object
        ''' carries them again. Browsable false keeps it out of designer grids.
        ''' </summary>
        <Global.System.ComponentModel.BrowsableAttribute(false)>  _
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                ' This assignment bypasses RaisePropertyChanged, so no listener is told.
                Me.extensionDataField = value
            End Set
        End Property
        
        ''' <summary>
        ''' A Nothing invoice number is omitted when writing, and a missing element reads back as
        ''' Nothing.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false),  _
         System.ComponentModel.DefaultValueAttribute(CType(Nothing,String))>  _
        Public Property invoiceNumber() As String
            Get
                ' Returns the stored reference unchanged. No trimming or validation happens here.
                Return Me.invoiceNumberField
            End Get
            Set
                ' Reference comparison, so an equal string from a different instance still raises
                ' PropertyChanged.
                If (Object.ReferenceEquals(Me.invoiceNumberField, value) <> true) Then
                    Me.invoiceNumberField = value
                    ' The field is set before notifying, so handlers that read invoiceNumber get
                    ' the new string.
                    Me.RaisePropertyChanged("invoiceNumber")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Protected, so a derived class can raise the event for its own members. The name is
        ''' passed on without checking.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Reading the event's delegate into a local once keeps the Nothing test and the call
            ' consistent.
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                ' The sender is this object, and the argument carries the given property name.
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
End Namespace
