' Defines the data contracts and the client proxy used to call a remote tag and barcode service
' through WCF. VCardTag extends Tag with contact fields and an optional file payload. TagFault and
' BarCodeFault carry an error message and a reason code. The enums fix the wire names of reasons,
' statuses and decoration styles. MIBPContractClient forwards each operation synchronously through
' the ClientBase channel and passes the caller's credential on every call, so the proxy keeps no
' login state between calls. Property setters on the data classes raise PropertyChanged only when
' the stored value actually changes, so bound views see real edits and not repeated assignments.
Option Strict On
Option Explicit On

Imports System.ComponentModel
Imports System.Runtime.Serialization
Imports System.ServiceModel


Namespace TagService
    
    ''' <summary>
    ''' Contact-card tag sent to the service as a Tag subtype. It adds a flag and raw bytes for an
    ''' attached file, plus eighteen optional text fields. Every setter calls the inherited
    ''' RaisePropertyChanged, so change notification depends on the base class wiring the event.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Serializable(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="VCardTag", [Namespace]:="http://www.ws.tag.microsoft.com/ver1")>  _
    Public Class VCardTag
        Inherits BarcodeAddon.TagService.Tag
        
        ''' <summary>
        ''' This is the only backing field here without OptionalFieldAttribute. Under the
        ''' Serializable (formatter) path it must therefore be present when old payloads are read,
        ''' while every other field may be missing and stays at its default.
        ''' </summary>
        Private HasFileField As Boolean
        
        ''' <summary>
        ''' OptionalFieldAttribute lets formatter-based deserialization accept data that lacks this
        ''' member and leave it Nothing. It does not affect the DataContractSerializer, which uses
        ''' the DataMember settings below instead.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private VcfDataField() As Byte
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private FirstNameField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private LastNameField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private EmailField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CompanyField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private WorkPhoneField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private MobilePhoneField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private FaxField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private StreetField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CityField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private StateField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ZipField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CountryField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private WebPageField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PasswordField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private HomePhoneField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DepartmentField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private JobTitleField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private IMAddressField As String
        
        ''' <summary>
        ''' IsRequired makes DataContractSerializer reject any incoming VCardTag whose HasFile
        ''' element is absent. A Boolean always serializes, so outgoing messages carry False when
        ''' the flag was never set.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true)>  _
        Public Property HasFile() As Boolean
            Get
                Return Me.HasFileField
            End Get
            Set
                ' Value comparison through Equals. Setting True twice raises PropertyChanged once,
                ' on the first change from False.
                If (Me.HasFileField.Equals(value) <> true) Then
                    Me.HasFileField = value
                    Me.RaisePropertyChanged("HasFile")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' No Order is given here or on HasFile. Data contract ordering writes unordered members
        ''' first, alphabetically, after any base-class members, so the element order is HasFile,
        ''' VcfData, then FirstName through IMAddress by Order 2 to 19. Reordering these attributes
        ''' changes the XML sequence the service expects.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property VcfData() As Byte()
            Get
                Return Me.VcfDataField
            End Get
            Set
                ' Arrays are compared by reference. Assigning a new array with identical bytes
                ' still raises VcfData, while changing bytes inside the current array raises
                ' nothing, so callers who edit the buffer in place must reassign it to notify
                ' listeners.
                If (Object.ReferenceEquals(Me.VcfDataField, value) <> true) Then
                    Me.VcfDataField = value
                    Me.RaisePropertyChanged("VcfData")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Orders 2 through 19 run without gaps. A new member needs an explicit Order that fits
        ''' this sequence, or it lands among the unordered members at the front.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=2)>  _
        Public Property FirstName() As String
            Get
                Return Me.FirstNameField
            End Get
            Set
                ' Strings are also compared by reference, not content. Setting FirstName to "Ann"
                ' and then to a separately built "Ann" usually raises a second notification,
                ' because the two instances differ even though the text matches. Setting it to
                ' Nothing after a value raises once.
                If (Object.ReferenceEquals(Me.FirstNameField, value) <> true) Then
                    Me.FirstNameField = value
                    Me.RaisePropertyChanged("FirstName")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=3)>  _
        Public Property LastName() As String
            Get
                Return Me.LastNameField
            End Get
            Set
                If (Object.ReferenceEquals(Me.LastNameField, value) <> true) Then
                    Me.LastNameField = value
                    Me.RaisePropertyChanged("LastName")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=4)>  _
        Public Property Email() As String
            Get
                Return Me.EmailField
            End Get
            Set
                If (Object.ReferenceEquals(Me.EmailField, value) <> true) Then
                    Me.EmailField = value
                    Me.RaisePropertyChanged("Email")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=5)>  _
        Public Property Company() As String
            Get
                Return Me.CompanyField
            End Get
            Set
                If (Object.ReferenceEquals(Me.CompanyField, value) <> true) Then
                    Me.CompanyField = value
                    Me.RaisePropertyChanged("Company")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=6)>  _
        Public Property WorkPhone() As String
            Get
                Return Me.WorkPhoneField
            End Get
            Set
                If (Object.ReferenceEquals(Me.WorkPhoneField, value) <> true) Then
                    Me.WorkPhoneField = value
                    Me.RaisePropertyChanged("WorkPhone")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=7)>  _
        Public Property MobilePhone() As String
            Get
                Return Me.MobilePhoneField
            End Get
            Set
                If (Object.ReferenceEquals(Me.MobilePhoneField, value) <> true) Then
                    Me.MobilePhoneField = value
                    Me.RaisePropertyChanged("MobilePhone")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=8)>  _
        Public Property Fax() As String
            Get
                Return Me.FaxField
            End Get
            Set
                If (Object.ReferenceEquals(Me.FaxField, value) <> true) Then
                    Me.FaxField = value
                    Me.RaisePropertyChanged("Fax")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=9)>  _
        Public Property Street() As String
            Get
                Return Me.StreetField
            End Get
            Set
                If (Object.ReferenceEquals(Me.StreetField, value) <> true) Then
                    Me.StreetField = value
                    Me.RaisePropertyChanged("Street")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=10)>  _
        Public Property City() As String
            Get
                Return Me.CityField
            End Get
            Set
                If (Object.ReferenceEquals(Me.CityField, value) <> true) Then
                    Me.CityField = value
                    Me.RaisePropertyChanged("City")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=11)>  _
        Public Property State() As String
            Get
                Return Me.StateField
            End Get
            Set
                If (Object.ReferenceEquals(Me.StateField, value) <> true) Then
                    Me.StateField = value
                    Me.RaisePropertyChanged("State")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=12)>  _
        Public Property Zip() As String
            Get
                Return Me.ZipField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ZipField, value) <> true) Then
                    Me.ZipField = value
                    Me.RaisePropertyChanged("Zip")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=13)>  _
        Public Property Country() As String
            Get
                Return Me.CountryField
            End Get
            Set
                If (Object.ReferenceEquals(Me.CountryField, value) <> true) Then
                    Me.CountryField = value
                    Me.RaisePropertyChanged("Country")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=14)>  _
        Public Property WebPage() As String
            Get
                Return Me.WebPageField
            End Get
            Set
                If (Object.ReferenceEquals(Me.WebPageField, value) <> true) Then
                    Me.WebPageField = value
                    Me.RaisePropertyChanged("WebPage")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Stored and serialized as plain text like the other optional fields. No transformation
        ''' happens in this class before it goes on the wire.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=15)>  _
        Public Property Password() As String
            Get
                Return Me.PasswordField
            End Get
            Set
                If (Object.ReferenceEquals(Me.PasswordField, value) <> true) Then
                    Me.PasswordField = value
                    Me.RaisePropertyChanged("Password")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=16)>  _
        Public Property HomePhone() As String
            Get
                Return Me.HomePhoneField
            End Get
            Set
                If (Object.ReferenceEquals(Me.HomePhoneField, value) <> true) Then
                    Me.HomePhoneField = value
                    Me.RaisePropertyChanged("HomePhone")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=17)>  _
        Public Property Department() As String
            Get
                Return Me.DepartmentField
            End Get
            Set
                If (Object.ReferenceEquals(Me.DepartmentField, value) <> true) Then
                    Me.DepartmentField = value
                    Me.RaisePropertyChanged("Department")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=18)>  _
        Public Property JobTitle() As String
            Get
                Return Me.JobTitleField
            End Get
            Set
                If (Object.ReferenceEquals(Me.JobTitleField, value) <> true) Then
                    Me.JobTitleField = value
                    Me.RaisePropertyChanged("JobTitle")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=19)>  _
        Public Property IMAddress() As String
            Get
                Return Me.IMAddressField
            End Get
            Set
                If (Object.ReferenceEquals(Me.IMAddressField, value) <> true) Then
                    Me.IMAddressField = value
                    Me.RaisePropertyChanged("IMAddress")
                End If
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Fault detail describing why a tag operation failed: a message plus a TagFaultReason code.
    ''' ExtensionData keeps unknown elements from newer service versions, so a fault deserialized
    ''' and then serialized again does not lose them.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Serializable(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="TagFault", [Namespace]:="http://www.ws.tag.microsoft.com/ver1")>  _
    Public Class TagFault
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Excluded from formatter serialization by NonSerializedAttribute. The
        ''' DataContractSerializer fills it through IExtensibleDataObject instead, so it only
        ''' survives a round trip on the data contract path.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        Private ErrorMessageField As String
        
        Private ReasonField As BarcodeAddon.TagService.TagFaultReason
        
        ''' <summary>
        ''' The setter raises no PropertyChanged, unlike the data members. The serializer sets this
        ''' during deserialization, and listeners are not told about it.
        ''' </summary>
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Both data members are required. A fault payload missing either element fails
        ''' deserialization instead of producing an instance with defaults.
        ''' </summary>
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
        Public Property Reason() As BarcodeAddon.TagService.TagFaultReason
            Get
                Return Me.ReasonField
            End Get
            Set
                ' Enum values compare by value. A fresh instance already holds the zero value of
                ' TagFaultReason, so assigning that same value raises no event.
                If (Me.ReasonField.Equals(value) <> true) Then
                    Me.ReasonField = value
                    Me.RaisePropertyChanged("Reason")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Declared here because TagFault derives straight from Object and implements
        ''' INotifyPropertyChanged itself, unlike VCardTag, which relies on its base class.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' RaiseEvent in Visual Basic does nothing when no handler is attached, so calling this
        ''' with no subscribers is harmless. The name is passed through unchecked and must match the
        ''' property name exactly for binding to react.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Same shape as TagFault but typed to BarCodeFaultReason. A new instance reports Unspecified,
    ''' since that member is zero, until the serializer or a caller sets Reason.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Serializable(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="BarCodeFault", [Namespace]:="http://www.ws.tag.microsoft.com/ver1")>  _
    Public Class BarCodeFault
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        Private ErrorMessageField As String
        
        Private ReasonField As BarcodeAddon.TagService.BarCodeFaultReason
        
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
        Public Property Reason() As BarcodeAddon.TagService.BarCodeFaultReason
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
    
    ''' <summary>
    ''' Synchronous proxy for IMIBPContract. Every method sends its arguments through MyBase.Channel
    ''' and returns the service result unchanged. Any exception raised by the channel, including a
    ''' service fault, reaches the caller directly because nothing here catches it. ClientBase
    ''' implements IDisposable, and once its channel faults it cannot be reused, so a new client is
    ''' needed after a failure.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class MIBPContractClient
        Inherits System.ServiceModel.ClientBase(Of BarcodeAddon.TagService.IMIBPContract)
        Implements BarcodeAddon.TagService.IMIBPContract
        
        ''' <summary>
        ''' Takes binding and address from the application configuration. ClientBase expects exactly
        ''' one client endpoint for this contract there and throws when it finds none or several.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Picks the configured client endpoint with this name, which resolves the ambiguity when
        ''' several endpoints exist for the contract.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub
        
        ''' <summary>
        ''' Uses the binding and behaviors of the named configuration entry but sends to this
        ''' address instead of the configured one.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Needs no configuration file: the binding and address passed in define the endpoint
        ''' completely.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Each method passes the UserCredential explicitly, because the proxy stores none. Calls
        ''' made with different credentials on the same client are independent.
        ''' </summary>
        Public Function CreateCategory(ByVal userCredential As BarcodeAddon.TagService.UserCredential, ByVal category As BarcodeAddon.TagService.Category) As Boolean Implements BarcodeAddon.TagService.IMIBPContract.CreateCategory
            Return MyBase.Channel.CreateCategory(userCredential, category)
        End Function
        
        ''' <summary>
        ''' The category to change is identified by existingCategoryName, separately from the
        ''' category object carrying the new values.
        ''' </summary>
        Public Function UpdateCategory(ByVal userCredential As BarcodeAddon.TagService.UserCredential, ByVal existingCategoryName As String, ByVal category As BarcodeAddon.TagService.Category) As Boolean Implements BarcodeAddon.TagService.IMIBPContract.UpdateCategory
            Return MyBase.Channel.UpdateCategory(userCredential, existingCategoryName, category)
        End Function
        
        Public Function ActivateCategory(ByVal userCredential As BarcodeAddon.TagService.UserCredential, ByVal categoryName As String) As Boolean Implements BarcodeAddon.TagService.IMIBPContract.ActivateCategory
            Return MyBase.Channel.ActivateCategory(userCredential, categoryName)
        End Function
        
        Public Function PauseCategory(ByVal userCredential As BarcodeAddon.TagService.UserCredential, ByVal categoryName As String) As Boolean Implements BarcodeAddon.TagService.IMIBPContract.PauseCategory
            Return MyBase.Channel.PauseCategory(userCredential, categoryName)
        End Function
        
        ''' <summary>
        ''' Accepts the base Tag type, so a VCardTag can be passed here and goes out as that subtype
        ''' in the message.
        ''' </summary>
        Public Function CreateTag(ByVal userCredential As BarcodeAddon.TagService.UserCredential, ByVal categoryName As String, ByVal tag As BarcodeAddon.TagService.Tag) As Boolean Implements BarcodeAddon.TagService.IMIBPContract.CreateTag
            Return MyBase.Channel.CreateTag(userCredential, categoryName, tag)
        End Function
        
        Public Function ActivateTag(ByVal userCredential As BarcodeAddon.TagService.UserCredential, ByVal categoryName As String, ByVal tagName As String) As Boolean Implements BarcodeAddon.TagService.IMIBPContract.ActivateTag
            Return MyBase.Channel.ActivateTag(userCredential, categoryName, tagName)
        End Function
        
        Public Function PauseTag(ByVal userCredential As BarcodeAddon.TagService.UserCredential, ByVal categoryName As String, ByVal tagName As String) As Boolean Implements BarcodeAddon.TagService.IMIBPContract.PauseTag
            Return MyBase.Channel.PauseTag(userCredential, categoryName, tagName)
        End Function
        
        Public Function DeleteTag(ByVal userCredential As BarcodeAddon.TagService.UserCredential, ByVal categoryName As String, ByVal tagName As String) As Boolean Implements BarcodeAddon.TagService.IMIBPContract.DeleteTag
            Return MyBase.Channel.DeleteTag(userCredential, categoryName, tagName)
        End Function
        
        ''' <summary>
        ''' As with UpdateCategory, existingTagName identifies the stored tag and the tag argument
        ''' carries the replacement data, both scoped by categoryName.
        ''' </summary>
        Public Function UpdateTag(ByVal userCredential As BarcodeAddon.TagService.UserCredential, ByVal categoryName As String, ByVal existingTagName As String, ByVal tag As BarcodeAddon.TagService.Tag) As Boolean Implements BarcodeAddon.TagService.IMIBPContract.UpdateTag
            Return MyBase.Channel.UpdateTag(userCredential, categoryName, existingTagName, tag)
        End Function
        
        ''' <summary>
        ''' Returns the image bytes from the service as-is. All formatting choices, including image
        ''' type, size in inches, decoration and black-and-white, go to the service, which reports
        ''' invalid combinations through its faults rather than through checks here.
        ''' </summary>
        Public Function GetBarcode(ByVal userCredential As BarcodeAddon.TagService.UserCredential, ByVal categoryName As String, ByVal tagName As String, ByVal imageType As BarcodeAddon.TagService.ImageTypes, ByVal sizeInInches As Single, ByVal decorationsType As BarcodeAddon.TagService.DecorationType, ByVal isBlackWhite As Boolean) As Byte() Implements BarcodeAddon.TagService.IMIBPContract.GetBarcode
            Return MyBase.Channel.GetBarcode(userCredential, categoryName, tagName, imageType, sizeInInches, decorationsType, isBlackWhite)
        End Function
        
        ''' <summary>
        ''' Returns the service's identifier string for the tag named within the category, with no
        ''' parsing or caching on the client side.
        ''' </summary>
        Public Function GetTagId(ByVal userCredential As BarcodeAddon.TagService.UserCredential, ByVal categoryName As String, ByVal tagName As String) As String Implements BarcodeAddon.TagService.IMIBPContract.GetTagId
            Return MyBase.Channel.GetTagId(userCredential, categoryName, tagName)
        End Function
    End Class
    
    ''' <summary>
    ''' Reason codes carried by BarCodeFault. Data contract enums are written by member name, not
    ''' number, so renaming a member breaks compatibility with the service while its numeric value
    ''' matters only inside this program.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="BarCodeFaultReason", [Namespace]:="http://www.ws.tag.microsoft.com/ver1")>  _
    Public Enum BarCodeFaultReason
        
        ''' <summary>
        ''' Zero makes this the value of any BarCodeFaultReason field that was never assigned.
        ''' </summary>
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Unspecified = 0
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        InsufficientFeaturePermission = 1
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        ImageGenerationFail = 2
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Overflow = 3
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        IncorrectFormat = 4
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        BlackAndWhiteFourRowBarcodeNotAllowed = 5
    End Enum
    
    ''' <summary>
    ''' Reason codes for category operations. Like the other enums, each member serializes under its
    ''' name, and a value that matches no member cannot be serialized.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="CategoryFaultReason", [Namespace]:="http://www.ws.tag.microsoft.com/ver1")>  _
    Public Enum CategoryFaultReason
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Unspecified = 0
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        DuplicateName = 1
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        NotFound = 2
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        InvalidStatus = 3
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Blocked = 4
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        CascadeDelete = 5
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        DefaultCategoryDelete = 6
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        RangeSearchNotSupported = 7
    End Enum
    
    ''' <summary>
    ''' Only two states. Active is zero, so any field of this type that is left unset reads as
    ''' Active rather than Paused.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="CategoryStatus", [Namespace]:="http://www.ws.tag.microsoft.com/ver1")>  _
    Public Enum CategoryStatus
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Active = 0
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Paused = 1
    End Enum
    
    ''' <summary>
    ''' Decoration choices passed to GetBarcode. The enum is not marked Flags, so only the listed
    ''' values serialize: combining members, such as 3 Or 32 giving 35, produces a value with no
    ''' EnumMember, and serialization fails.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="DecorationType", [Namespace]:="http://www.ws.tag.microsoft.com/ver1")>  _
    Public Enum DecorationType
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        HCCBRP_DECORATION_NONE = 0
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        HCCBRP_DECORATION_DOWNLOAD = 3
        
        ''' <summary>
        ''' Members are declared out of numeric order. Serialization uses names, so the declaration
        ''' order has no effect on the wire.
        ''' </summary>
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        HCCBENCODEFLAG_STYLIZED = 19
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        HCCBRP_DECORATION_FRAMEPLAIN = 8
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        HCCBRP_DECORATION_TEXT = 32
    End Enum
End Namespace
