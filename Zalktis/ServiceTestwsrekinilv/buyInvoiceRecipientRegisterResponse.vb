Option Strict On
Option Explicit On

Imports System.Runtime.Serialization

Namespace ServiceTestwsrekinilv
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0")>  _
    <System.Runtime.Serialization.DataContractAttribute(Name:="buyInvoiceRecipientRegisterResponse", [Namespace]:="http://spring.io/guides/b2b-soap-web-services"),  _
     System.SerializableAttribute()>  _
    Partial Public Class buyInvoiceRecipientRegisterResponse
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Reply to buyInvoiceRecipientRegister, holding the registered recipient count.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' A binary-serialized stream missing this field still loads, with the count left at the
        ''' Integer default of 0.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private registeredBuyInvoiceRecipientCountField As Integer
        
        ''' <summary>
        ''' Keeps unmapped XML elements from the reply so they survive a round trip. It is hidden
        ''' from designer property grids.
        ''' </summary>
        <Global.System.ComponentModel.BrowsableAttribute(false)>  _
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                ' Replacing the extension data is not reported through PropertyChanged.
                Me.extensionDataField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Always written, including zero. A reply without this element leaves the count at 0, the
        ''' same as an explicit zero.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property registeredBuyInvoiceRecipientCount() As Integer
            Get
                ' Returns the stored count, which is 0 before any assignment or deserialization.
                Return Me.registeredBuyInvoiceRecipientCountField
            End Get
            Set
                ' Value equality, so assigning the same count again raises no event.
                If (Me.registeredBuyInvoiceRecipientCountField.Equals(value) <> true) Then
                    Me.registeredBuyInvoiceRecipientCountField = value
                    ' Example: setting 3 when the count is 0 stores 3 and raises the event, and
                    ' setting 3 again raises nothing.
                    Me.RaisePropertyChanged("registeredBuyInvoiceRecipientCount")
                End If
            End Set
        End Property
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' The event's delegate field is read once into a local, so the Nothing test and the
            ' invocation use the same handler list.
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            ' When no handlers are attached the delegate is Nothing and no event is raised.
            If (Not (propertyChanged) Is Nothing) Then
                ' Handlers get this object as sender and the property name, here
                ' "registeredBuyInvoiceRecipientCount".
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
End Namespace
