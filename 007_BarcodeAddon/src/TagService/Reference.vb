' Defines two data contracts for a tag web service: a credential that carries an access token, and
' a category with a name, a start date, an optional end date and a status. Both classes implement
' the same two interfaces. The data contract serializer stores elements that match no declared
' member in ExtensionData, so they are written back out on reserialization. Each setter assigns
' and raises PropertyChanged only when the new value differs from the stored one.
Option Strict On
Option Explicit On


Namespace TagService
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="UserCredential", [Namespace]:="http://www.ws.tag.microsoft.com/ver1"),  _
     System.SerializableAttribute()>  _
    Partial Public Class UserCredential
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' NonSerialized keeps this holder out of binary formatting under SerializableAttribute;
        ''' only the data contract serializer uses it, through IExtensibleDataObject.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        Private AccessTokenField As String
        
        ''' <summary>
        ''' Browsable(false) hides this from property grids; the serializer, not the application, is
        ''' expected to fill it.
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
        ''' IsRequired makes deserialization fail with a SerializationException when the incoming
        ''' message has no AccessToken element.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true)>  _
        Public Property AccessToken() As String
            Get
                Return Me.AccessTokenField
            End Get
            Set
                ' ReferenceEquals checks identity, not text, so a different String instance
                ' holding the same characters still counts as a change and raises the event;
                ' Nothing replaced by Nothing does not.
                If (Object.ReferenceEquals(Me.AccessTokenField, value) = false) Then
                    Me.AccessTokenField = value
                    Me.RaisePropertyChanged("AccessToken")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Copying the implicit backing delegate to a local before the test means a handler
            ' removed between the check and the invoke cannot cause a null call.
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    '''<summary>
    '''Category
    '''</summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="Category", [Namespace]:="http://www.ws.tag.microsoft.com/ver1"),  _
     System.SerializableAttribute()>  _
    Partial Public Class Category
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        Private NameField As String
        
        ''' <summary>
        ''' A non-nullable Date, so an unset start date holds Date.MinValue rather than Nothing.
        ''' </summary>
        Private UTCStartDateField As Date
        
        ''' <summary>
        ''' OptionalField lets binary deserialization accept older streams that lack this field,
        ''' leaving it at its default.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private UTCEndDateField As System.Nullable(Of Date)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CategoryStatusField As CategoryStatus
        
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
        Public Property Name() As String
            Get
                Return Me.NameField
            End Get
            Set
                If (Object.ReferenceEquals(Me.NameField, value) = false) Then
                    Me.NameField = value
                    Me.RaisePropertyChanged("Name")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true)>  _
        Public Property UTCStartDate() As Date
            Get
                Return Me.UTCStartDateField
            End Get
            Set
                ' Date.Equals compares values, so assigning an equal date raises no event.
                If (Me.UTCStartDateField.Equals(value) = false) Then
                    Me.UTCStartDateField = value
                    Me.RaisePropertyChanged("UTCStartDate")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Members without Order are written first in alphabetical order, so Name and UTCStartDate
        ''' come before this member at order 2. It is not required, so a message without it leaves
        ''' the value as Nothing.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=2)>  _
        Public Property UTCEndDate() As System.Nullable(Of Date)
            Get
                Return Me.UTCEndDateField
            End Get
            Set
                ' Nullable equality treats two empty values as equal, so clearing an end date that
                ' is already empty raises nothing.
                If (Me.UTCEndDateField.Equals(value) = false) Then
                    Me.UTCEndDateField = value
                    Me.RaisePropertyChanged("UTCEndDate")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=3)>  _
        Public Property CategoryStatus() As CategoryStatus
            Get
                Return Me.CategoryStatusField
            End Get
            Set
                ' Same change test as the other value-type setters: an equal value leaves the
                ' field untouched and raises no event.
                If (Me.CategoryStatusField.Equals(value) = false) Then
                    Me.CategoryStatusField = value
                    Me.RaisePropertyChanged("CategoryStatus")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Raises PropertyChanged in the same way as the credential class; each setter passes its
        ''' own property name.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
End Namespace
