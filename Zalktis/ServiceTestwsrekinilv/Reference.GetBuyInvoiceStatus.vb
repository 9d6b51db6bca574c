' Holds getBuyInvoiceStatus, with two strings named status and statusName, and statusRequest,
' which carries a language string. Both classes follow one pattern. Private fields are marked
' OptionalField, public properties are read by the serializer as DataMembers, and ExtensionData
' holds unknown XML. Setters call RaisePropertyChanged only when the stored reference changes, and
' Nothing strings are left out of the serialized XML.
Option Strict On
Option Explicit On

Imports System.Runtime.Serialization

Namespace ServiceTestwsrekinilv
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0")>  _
    <System.Runtime.Serialization.DataContractAttribute(Name:="getBuyInvoiceStatus", [Namespace]:="http://spring.io/guides/b2b-soap-web-services"),  _
     System.SerializableAttribute()>  _
    Partial Public Class getBuyInvoiceStatus
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' Both strings start as Nothing, which with EmitDefaultValue false means neither element
        ''' is written until it is set.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private statusField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private statusNameField As String
        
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
        ''' DefaultValue Nothing marks Nothing as the default value for designers and property
        ''' grids.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false),  _
         System.ComponentModel.DefaultValueAttribute(CType(Nothing,String))>  _
        Public Property status() As String
            Get
                Return Me.statusField
            End Get
            Set
                ' status and statusName are set independently, each raising PropertyChanged with
                ' its own name, so a caller updating both produces two events.
                If (Object.ReferenceEquals(Me.statusField, value) <> true) Then
                    Me.statusField = value
                    Me.RaisePropertyChanged("status")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false),  _
         System.ComponentModel.DefaultValueAttribute(CType(Nothing,String))>  _
        Public Property statusName() As String
            Get
                Return Me.statusNameField
            End Get
            Set
                If (Object.ReferenceEquals(Me.statusNameField, value) <> true) Then
                    Me.statusNameField = value
                    Me.RaisePropertyChanged("statusName")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Handlers receive this object as sender and the property name exactly as passed, such
            ' as "status" or "statusName". Binding code matches that name against property names.
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0")>  _
    <System.Runtime.Serialization.DataContractAttribute(Name:="statusRequest", [Namespace]:="http://spring.io/guides/b2b-soap-web-services"),  _
     System.SerializableAttribute()>  _
    Partial Public Class statusRequest
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private languageField As String
        
        ''' <summary>
        ''' Browsable(false) keeps this slot out of property grids; the serializer still reads and
        ''' writes it through the IExtensibleDataObject interface.
        ''' </summary>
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
        ''' language is the only data member of statusRequest. With EmitDefaultValue false, a
        ''' request with no language set serializes with no language element.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false),  _
         System.ComponentModel.DefaultValueAttribute(CType(Nothing,String))>  _
        Public Property language() As String
            Get
                Return Me.languageField
            End Get
            Set
                ' Because the check is by reference, assigning a freshly built string with the
                ' same text as the current one still notifies listeners.
                If (Object.ReferenceEquals(Me.languageField, value) <> true) Then
                    Me.languageField = value
                    Me.RaisePropertyChanged("language")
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
