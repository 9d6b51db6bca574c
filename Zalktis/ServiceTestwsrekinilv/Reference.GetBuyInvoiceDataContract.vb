Option Strict On
Option Explicit On

Imports System.Runtime.Serialization

Namespace ServiceTestwsrekinilv
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0")>  _
    <System.Runtime.Serialization.DataContractAttribute(Name:="getBuyInvoice", [Namespace]:="http://spring.io/guides/b2b-soap-web-services"),  _
     System.SerializableAttribute()>  _
    Partial Public Class getBuyInvoice
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Request for one buy invoice, identified by its invoice number.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' OptionalField lets a binary-serialized stream that lacks this field still load, leaving
        ''' the field Nothing. The data-contract mapping comes from DataMember on the invoiceNumber
        ''' property instead.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private invoiceNumberField As String
        
        ''' <summary>
        ''' Holds XML elements the data-contract serializer read but could not map to a member, and
        ''' writes them back out when the object is serialized again. Browsable false only hides it
        ''' from designer property grids.
        ''' </summary>
        <Global.System.ComponentModel.BrowsableAttribute(false)>  _
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                ' This is a plain assignment with no PropertyChanged, so replacing the extension
                ' data is never reported to listeners.
                Me.extensionDataField = value
            End Set
        End Property
        
        ''' <summary>
        ''' A Nothing invoice number is left out of the request entirely.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false),  _
         System.ComponentModel.DefaultValueAttribute(CType(Nothing,String))>  _
        Public Property invoiceNumber() As String
            Get
                Return Me.invoiceNumberField
            End Get
            Set
                ' Assigning Nothing while the field is already Nothing matches by reference, so no
                ' event is raised.
                If (Object.ReferenceEquals(Me.invoiceNumberField, value) <> true) Then
                    Me.invoiceNumberField = value
                    ' The field is stored before the event, so a handler that reads invoiceNumber
                    ' already sees the new value.
                    Me.RaisePropertyChanged("invoiceNumber")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Handlers added here are invoked by RaisePropertyChanged with the name of the property
        ''' that changed.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' PropertyChangedEvent is the delegate field Visual Basic keeps for the
            ' PropertyChanged event. Reading it once into a local makes the Nothing check and the
            ' call use the same delegate.
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            ' With no handlers attached the delegate is Nothing and the call is skipped.
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0")>  _
    <System.Runtime.Serialization.DataContractAttribute(Name:="getBuyInvoiceResponse", [Namespace]:="http://spring.io/guides/b2b-soap-web-services"),  _
     System.SerializableAttribute()>  _
    Partial Public Class getBuyInvoiceResponse
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Reply carrying the invoice file as raw bytes.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' OptionalField lets binary-serialized data without this field load with the array left
        ''' Nothing.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private fileField As Byte()
        
        <Global.System.ComponentModel.BrowsableAttribute(false)>  _
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                ' Setting extension data raises no PropertyChanged.
                Me.extensionDataField = value
            End Set
        End Property
        
        ''' <summary>
        ''' A byte array is written as base64 text by the data-contract serializer. A Nothing array
        ''' is omitted, and an absent element reads back as Nothing, so test for Nothing before
        ''' reading the bytes.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property file() As Byte()
            Get
                ' The stored array itself is returned, not a copy, so a caller editing its bytes
                ' edits this object's data without any event.
                Return Me.fileField
            End Get
            Set
                ' Only a new array reference raises PropertyChanged. Changing bytes inside the
                ' current array does not.
                If (Object.ReferenceEquals(Me.fileField, value) <> true) Then
                    Me.fileField = value
                    ' Listeners receive the name "file", which matches both the property and its
                    ' DataMember name.
                    Me.RaisePropertyChanged("file")
                End If
            End Set
        End Property
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' This uses the same local-copy pattern as the request class. The delegate is read
            ' once so the check and the invocation see one value.
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
End Namespace
