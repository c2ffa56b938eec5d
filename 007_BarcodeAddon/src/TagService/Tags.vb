Option Strict On
Option Explicit On


' The tag and fault data contracts that the other Reference files of this proxy name but do not hold.
Namespace TagService
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Serializable(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="Tag", [Namespace]:="http://www.ws.tag.microsoft.com/ver1"),  _
     System.Runtime.Serialization.KnownTypeAttribute(GetType(BarcodeAddon.TagService.VCardTag)),  _
     System.Runtime.Serialization.KnownTypeAttribute(GetType(BarcodeAddon.TagService.URITag)),  _
     System.Runtime.Serialization.KnownTypeAttribute(GetType(BarcodeAddon.TagService.FreeTextTag)),  _
     System.Runtime.Serialization.KnownTypeAttribute(GetType(BarcodeAddon.TagService.DialerTag))>  _
    Partial Public Class Tag
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        Private TitleField As String
        
        Private UTCStartDateField As Date
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private UTCEndDateField As System.Nullable(Of Date)
        
        <Global.System.ComponentModel.BrowsableAttribute(false)>  _
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true)>  _
        Public Property Title() As String
            Get
                Return Me.TitleField
            End Get
            Set
                If (Object.ReferenceEquals(Me.TitleField, value) <> true) Then
                    Me.TitleField = value
                    Me.RaisePropertyChanged("Title")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true)>  _
        Public Property UTCStartDate() As Date
            Get
                Return Me.UTCStartDateField
            End Get
            Set
                If (Me.UTCStartDateField.Equals(value) <> true) Then
                    Me.UTCStartDateField = value
                    Me.RaisePropertyChanged("UTCStartDate")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=2)>  _
        Public Property UTCEndDate() As System.Nullable(Of Date)
            Get
                Return Me.UTCEndDateField
            End Get
            Set
                If (Me.UTCEndDateField.Equals(value) <> true) Then
                    Me.UTCEndDateField = value
                    Me.RaisePropertyChanged("UTCEndDate")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Serializable(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="URITag", [Namespace]:="http://www.ws.tag.microsoft.com/ver1")>  _
    Public Class URITag
        Inherits BarcodeAddon.TagService.Tag
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private MedFiUrlField As String
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property MedFiUrl() As String
            Get
                Return Me.MedFiUrlField
            End Get
            Set
                If (Object.ReferenceEquals(Me.MedFiUrlField, value) <> true) Then
                    Me.MedFiUrlField = value
                    Me.RaisePropertyChanged("MedFiUrl")
                End If
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Serializable(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="FreeTextTag", [Namespace]:="http://www.ws.tag.microsoft.com/ver1")>  _
    Public Class FreeTextTag
        Inherits BarcodeAddon.TagService.Tag
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private FreeTextField As String
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property FreeText() As String
            Get
                Return Me.FreeTextField
            End Get
            Set
                If (Object.ReferenceEquals(Me.FreeTextField, value) <> true) Then
                    Me.FreeTextField = value
                    Me.RaisePropertyChanged("FreeText")
                End If
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Serializable(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="DialerTag", [Namespace]:="http://www.ws.tag.microsoft.com/ver1")>  _
    Public Class DialerTag
        Inherits BarcodeAddon.TagService.Tag
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PhoneNumberField As String
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property PhoneNumber() As String
            Get
                Return Me.PhoneNumberField
            End Get
            Set
                If (Object.ReferenceEquals(Me.PhoneNumberField, value) <> true) Then
                    Me.PhoneNumberField = value
                    Me.RaisePropertyChanged("PhoneNumber")
                End If
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Serializable(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="ReceiverFault", [Namespace]:="http://www.ws.tag.microsoft.com/ver1")>  _
    Public Class ReceiverFault
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        Private ErrorMessageField As String
        
        Private ReasonField As BarcodeAddon.TagService.ReceiverFaultReason
        
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true)>  _
        Public Property ErrorMessage() As String
            Get
                Return Me.ErrorMessageField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ErrorMessageField, value) <> true) Then
                    Me.ErrorMessageField = value
                    Me.RaisePropertyChanged("ErrorMessage")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true)>  _
        Public Property Reason() As BarcodeAddon.TagService.ReceiverFaultReason
            Get
                Return Me.ReasonField
            End Get
            Set
                If (Me.ReasonField.Equals(value) <> true) Then
                    Me.ReasonField = value
                    Me.RaisePropertyChanged("Reason")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Serializable(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="UserAuthFault", [Namespace]:="http://www.ws.tag.microsoft.com/ver1")>  _
    Public Class UserAuthFault
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        Private ErrorMessageField As String
        
        Private ReasonField As BarcodeAddon.TagService.UserAuthFaultReason
        
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true)>  _
        Public Property ErrorMessage() As String
            Get
                Return Me.ErrorMessageField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ErrorMessageField, value) <> true) Then
                    Me.ErrorMessageField = value
                    Me.RaisePropertyChanged("ErrorMessage")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true)>  _
        Public Property Reason() As BarcodeAddon.TagService.UserAuthFaultReason
            Get
                Return Me.ReasonField
            End Get
            Set
                If (Me.ReasonField.Equals(value) <> true) Then
                    Me.ReasonField = value
                    Me.RaisePropertyChanged("Reason")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Serializable(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="SenderFault", [Namespace]:="http://www.ws.tag.microsoft.com/ver1")>  _
    Public Class SenderFault
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        Private ErrorMessageField As String
        
        Private ReasonField As BarcodeAddon.TagService.SenderFaultReason
        
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true)>  _
        Public Property ErrorMessage() As String
            Get
                Return Me.ErrorMessageField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ErrorMessageField, value) <> true) Then
                    Me.ErrorMessageField = value
                    Me.RaisePropertyChanged("ErrorMessage")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true)>  _
        Public Property Reason() As BarcodeAddon.TagService.SenderFaultReason
            Get
                Return Me.ReasonField
            End Get
            Set
                If (Me.ReasonField.Equals(value) <> true) Then
                    Me.ReasonField = value
                    Me.RaisePropertyChanged("Reason")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Serializable(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="CategoryFault", [Namespace]:="http://www.ws.tag.microsoft.com/ver1")>  _
    Public Class CategoryFault
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        Private ErrorMessageField As String
        
        Private ReasonField As BarcodeAddon.TagService.CategoryFaultReason
        
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true)>  _
        Public Property ErrorMessage() As String
            Get
                Return Me.ErrorMessageField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ErrorMessageField, value) <> true) Then
                    Me.ErrorMessageField = value
                    Me.RaisePropertyChanged("ErrorMessage")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true)>  _
        Public Property Reason() As BarcodeAddon.TagService.CategoryFaultReason
            Get
                Return Me.ReasonField
            End Get
            Set
                If (Me.ReasonField.Equals(value) <> true) Then
                    Me.ReasonField = value
                    Me.RaisePropertyChanged("Reason")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
End Namespace
