' Defines a shared response shape and two helper contracts. responseBase reports an outcome
' through an optional error number, a failed flag, a status string and a list of missing entries.
' Each missing entry pairs its own optional error number with an array of element names, and post
' carries a single sendingIdentifier. All three keep unknown XML in ExtensionData and raise
' PropertyChanged from their setters. Strings, lists and arrays are compared by reference, numbers
' and flags by value.
Option Strict On
Option Explicit On

Imports System.Runtime.Serialization

Namespace ServiceTestwsrekinilv
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0")>  _
    <System.Runtime.Serialization.DataContractAttribute(Name:="responseBase", [Namespace]:="http://spring.io/guides/b2b-soap-web-services"),  _
     System.SerializableAttribute()>  _
    Partial Public Class responseBase
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Collects XML the contract does not map, so a resent response keeps it.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' Nullable, so a missing error is distinct from error 0: Nothing means none was received.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private errorField As System.Nullable(Of Integer)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private failedField As Boolean
        
        ''' <summary>
        ''' Starts as Nothing, not an empty list, and stays Nothing when the response carried no
        ''' such element.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private missingField As System.Collections.Generic.List(Of missing)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private statusField As String
        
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
        ''' EmitDefaultValue false compares against the Nullable default, Nothing. An error of
        ''' Nothing is therefore omitted, while an error of 0 is still written.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property [error]() As System.Nullable(Of Integer)
            Get
                Return Me.errorField
            End Get
            Set
                ' Nullable.Equals treats Nothing and Nothing as equal and otherwise compares the
                ' numbers, so only a real change raises PropertyChanged.
                If (Me.errorField.Equals(value) <> true) Then
                    Me.errorField = value
                    Me.RaisePropertyChanged("error")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' A False flag is omitted, and a response without the element reads back as False, so
        ''' False and absent cannot be told apart.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property failed() As Boolean
            Get
                Return Me.failedField
            End Get
            Set
                ' Boolean.Equals means each actual flip of the flag raises exactly one event.
                If (Me.failedField.Equals(value) <> true) Then
                    Me.failedField = value
                    Me.RaisePropertyChanged("failed")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Only replacing the whole list raises PropertyChanged; adding or removing items in the
        ''' current list is not seen by this setter.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property missing() As System.Collections.Generic.List(Of missing)
            Get
                Return Me.missingField
            End Get
            Set
                If (Object.ReferenceEquals(Me.missingField, value) <> true) Then
                    Me.missingField = value
                    Me.RaisePropertyChanged("missing")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Omitted while Nothing; DefaultValue tells designers that Nothing is the default.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false),  _
         System.ComponentModel.DefaultValueAttribute(CType(Nothing,String))>  _
        Public Property status() As String
            Get
                Return Me.statusField
            End Get
            Set
                ' Reference comparison, so the same status text in a new string instance still
                ' notifies.
                If (Object.ReferenceEquals(Me.statusField, value) <> true) Then
                    Me.statusField = value
                    Me.RaisePropertyChanged("status")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Shared by all four setters. The local copy of the event's backing field keeps the
            ' null check and the call on one delegate.
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0")>  _
    <System.Runtime.Serialization.DataContractAttribute(Name:="missing", [Namespace]:="http://spring.io/guides/b2b-soap-web-services"),  _
     System.SerializableAttribute()>  _
    Partial Public Class missing
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' Each missing entry has its own optional error number, independent of the one on
        ''' responseBase.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private errorField As System.Nullable(Of Integer)
        
        ''' <summary>
        ''' Array of names; Nothing when the element was not in the message.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private elementsField() As String
        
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
        ''' As on responseBase, Nothing is left out of the XML while 0 is written.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property [error]() As System.Nullable(Of Integer)
            Get
                Return Me.errorField
            End Get
            Set
                If (Me.errorField.Equals(value) <> true) Then
                    Me.errorField = value
                    Me.RaisePropertyChanged("error")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
        Public Property elements() As String()
            Get
                Return Me.elementsField
            End Get
            Set
                ' Reference check: editing an element of the current array in place raises no
                ' event, while assigning a new array, even with the same contents, does.
                If (Object.ReferenceEquals(Me.elementsField, value) <> true) Then
                    Me.elementsField = value
                    Me.RaisePropertyChanged("elements")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Handlers run synchronously inside the setter, before it returns.
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0")>  _
    <System.Runtime.Serialization.DataContractAttribute(Name:="post", [Namespace]:="http://spring.io/guides/b2b-soap-web-services"),  _
     System.SerializableAttribute()>  _
    Partial Public Class post
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' sendingIdentifier is the one data member of post; unknown members of a post message
        ''' still land in ExtensionData.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private sendingIdentifierField As String
        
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
        ''' Nothing leaves the element out of the serialized post.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false),  _
         System.ComponentModel.DefaultValueAttribute(CType(Nothing,String))>  _
        Public Property sendingIdentifier() As String
            Get
                Return Me.sendingIdentifierField
            End Get
            Set
                ' Setting the same instance again does nothing; a new instance raises
                ' PropertyChanged with "sendingIdentifier".
                If (Object.ReferenceEquals(Me.sendingIdentifierField, value) <> true) Then
                    Me.sendingIdentifierField = value
                    Me.RaisePropertyChanged("sendingIdentifier")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Reached only when a value actually changed. Data bindings refresh only when this
            ' name matches the property name.
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
End Namespace
