' A response contract carrying one string array, buyInvoiceSetDeleted, serialized under the
' contract name and namespace in its DataContract attribute. Unknown XML is kept in ExtensionData.
' The array setter notifies through RaisePropertyChanged only when a different array object is
' assigned.
Option Strict On
Option Explicit On

Imports System.Runtime.Serialization

Namespace ServiceTestwsrekinilv
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0")>  _
    <System.Runtime.Serialization.DataContractAttribute(Name:="buyInvoiceSetDeletedResponse", [Namespace]:="http://spring.io/guides/b2b-soap-web-services"),  _
     System.SerializableAttribute()>  _
    Partial Public Class buyInvoiceSetDeletedResponse
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' Nothing until set or deserialized; with EmitDefaultValue false, a Nothing array produces
        ''' no element.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private buyInvoiceSetDeletedField() As String
        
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
        ''' A zero-length array is not the default value, so it is still written, as an element with
        ''' no items.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property buyInvoiceSetDeleted() As String()
            Get
                Return Me.buyInvoiceSetDeletedField
            End Get
            Set
                ' Replacing an item inside the current array raises no event; only assigning
                ' another array reference does.
                If (Object.ReferenceEquals(Me.buyInvoiceSetDeletedField, value) <> true) Then
                    Me.buyInvoiceSetDeletedField = value
                    Me.RaisePropertyChanged("buyInvoiceSetDeleted")
                End If
            End Set
        End Property
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Uses a local copy of the PropertyChangedEvent field, so the check and the invocation
            ' share one delegate.
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
End Namespace
