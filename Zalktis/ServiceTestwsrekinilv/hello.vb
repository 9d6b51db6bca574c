Option Strict On
Option Explicit On

Imports System.Runtime.Serialization

Namespace ServiceTestwsrekinilv
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0")>  _
    <System.Runtime.Serialization.DataContractAttribute(Name:="hello", [Namespace]:="http://spring.io/guides/b2b-soap-web-services"),  _
     System.SerializableAttribute()>  _
    Partial Public Class hello
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Contract with a single greeting string.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' A binary-serialized stream without this field loads with the greeting left Nothing.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private greetingField As String
        
        ''' <summary>
        ''' Carries XML elements that match no member of the contract, so they are written back on
        ''' the next serialization. It is hidden from designer property grids.
        ''' </summary>
        <Global.System.ComponentModel.BrowsableAttribute(false)>  _
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                ' No PropertyChanged is raised when the extension data is replaced.
                Me.extensionDataField = value
            End Set
        End Property
        
        ''' <summary>
        ''' A Nothing greeting is left out of the message rather than sent empty.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false),  _
         System.ComponentModel.DefaultValueAttribute(CType(Nothing,String))>  _
        Public Property greeting() As String
            Get
                ' Returns the stored reference, which is Nothing until something is assigned or
                ' deserialized.
                Return Me.greetingField
            End Get
            Set
                ' Reference comparison, so an equal string from another instance still raises
                ' PropertyChanged.
                If (Object.ReferenceEquals(Me.greetingField, value) <> true) Then
                    Me.greetingField = value
                    ' The greeting is already stored here, so handlers reading it see the new
                    ' value.
                    Me.RaisePropertyChanged("greeting")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Handlers added to this event are the ones RaisePropertyChanged invokes. Its hidden
        ''' PropertyChangedEvent field is Nothing while none are attached.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' The delegate is copied once so the check below and the invocation use the same
            ' handler list.
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                ' Each handler gets this object as sender and the name, such as "greeting".
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
End Namespace
