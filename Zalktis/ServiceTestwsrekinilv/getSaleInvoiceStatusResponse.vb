' A response contract holding a single Integer, saleInvoiceStatusCount. It keeps XML the contract
' does not know in ExtensionData and reports changes through RaisePropertyChanged.
Option Strict On
Option Explicit On

Imports System.Runtime.Serialization

Namespace ServiceTestwsrekinilv
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0")>  _
    <System.Runtime.Serialization.DataContractAttribute(Name:="getSaleInvoiceStatusResponse", [Namespace]:="http://spring.io/guides/b2b-soap-web-services"),  _
     System.SerializableAttribute()>  _
    Partial Public Class getSaleInvoiceStatusResponse
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' OptionalField lets serialized copies made without this field still deserialize, with the
        ''' count left at 0.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private saleInvoiceStatusCountField As Integer
        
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
        ''' No EmitDefaultValue setting, so the count is written even when it is 0.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property saleInvoiceStatusCount() As Integer
            Get
                Return Me.saleInvoiceStatusCountField
            End Get
            Set
                ' Value comparison: assigning the current count again raises nothing, while
                ' changing it from 3 to 4 raises one event.
                If (Me.saleInvoiceStatusCountField.Equals(value) <> true) Then
                    Me.saleInvoiceStatusCountField = value
                    Me.RaisePropertyChanged("saleInvoiceStatusCount")
                End If
            End Set
        End Property
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Copies the backing field of the PropertyChanged event before testing it, so a
            ' handler detached meanwhile cannot turn the call into a Nothing invocation.
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
End Namespace
