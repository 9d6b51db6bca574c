Option Strict On
Option Explicit On

Imports System.Runtime.Serialization

Namespace ServiceTestwsrekinilv
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0")>  _
    <System.Runtime.Serialization.DataContractAttribute(Name:="sendSaleInvoiceResponse", [Namespace]:="http://spring.io/guides/b2b-soap-web-services"),  _
     System.SerializableAttribute()>  _
    Partial Public Class sendSaleInvoiceResponse
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Reply to sendSaleInvoice, holding a string array.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' OptionalField lets binary-serialized data without this field load with the array left
        ''' Nothing.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private sendSaleInvoiceField() As String
        
        ''' <summary>
        ''' Holds reply elements that match no member, so re-serializing writes them back. Browsable
        ''' false hides it from designer property grids.
        ''' </summary>
        <Global.System.ComponentModel.BrowsableAttribute(false)>  _
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                ' Assigning extension data never raises PropertyChanged.
                Me.extensionDataField = value
            End Set
        End Property
        
        ''' <summary>
        ''' With EmitDefaultValue false, an absent element reads as Nothing rather than an empty
        ''' array. Check for Nothing before using Length or iterating.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property sendSaleInvoice() As String()
            Get
                ' The stored array is returned directly, so editing an element through the result
                ' changes this object without an event.
                Return Me.sendSaleInvoiceField
            End Get
            Set
                ' PropertyChanged fires only when a different array reference is assigned.
                If (Object.ReferenceEquals(Me.sendSaleInvoiceField, value) <> true) Then
                    ' Example: assigning a new array with the same strings still counts as a
                    ' change and raises the event, because only the references are compared.
                    Me.sendSaleInvoiceField = value
                    Me.RaisePropertyChanged("sendSaleInvoice")
                End If
            End Set
        End Property
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Reading the event's delegate once into a local keeps the Nothing check and the call
            ' on the same handler list.
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                ' Handlers receive this object and the name "sendSaleInvoice".
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
End Namespace
