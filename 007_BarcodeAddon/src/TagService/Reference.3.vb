' Declares the client-side WCF contract for a remote tag service, along with the enumerations its
' calls and faults exchange. The interface's operations create, update, activate and pause
' categories; create, update, activate, pause and delete tags; fetch a barcode image; and look up
' a tag id. Every operation takes a UserCredential first and then a category name or Category.
' Tag-level calls then name a tag inside that category, so a tag is always reached through its
' category. A channel built over the interface turns each call into a message whose Action comes
' from the operation's attribute, and each declared fault type comes back as a typed exception.
' Option Strict rules out implicit narrowing and late binding, so callers must convert arguments
' such as the barcode size explicitly.
Option Strict On
Option Explicit On

Imports System.Runtime.Serialization

Namespace TagService
    
    ''' <summary>
    ''' ConfigurationName is the key that a client endpoint's contract setting in configuration must
    ''' match. Renaming the interface leaves that key alone, but editing this string breaks lookup
    ''' of existing endpoint settings. The Namespace must match the service's, or the request and
    ''' reply body elements end up in a namespace the service does not expect.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute([Namespace]:="http://www.ws.tag.microsoft.com/ver1", ConfigurationName:="TagService.IMIBPContract")>  _
    Public Interface IMIBPContract
        
        ''' <summary>
        ''' Each FaultContract lets the service send that detail type back as a typed fault, which
        ''' the client sees as FaultException(Of T), for example FaultException(Of CategoryFault).
        ''' The order of the four attributes has no effect. Each fault Action is the operation name
        ''' followed by the fault type name and "Fault", as in CreateCategory plus CategoryFault
        ''' giving CreateCategoryCategoryFaultFault.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://www.ws.tag.microsoft.com/ver1/IMIBPContract/CreateCategory", ReplyAction:="http://www.ws.tag.microsoft.com/ver1/IMIBPContract/CreateCategoryResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(BarcodeAddon.TagService.ReceiverFault), Action:="http://www.ws.tag.microsoft.com/ver1/IMIBPContract/CreateCategoryReceiverFaultFault", Name:="ReceiverFault"),  _
         System.ServiceModel.FaultContractAttribute(GetType(BarcodeAddon.TagService.UserAuthFault), Action:="http://www.ws.tag.microsoft.com/ver1/IMIBPContract/CreateCategoryUserAuthFaultFault", Name:="UserAuthFault"),  _
         System.ServiceModel.FaultContractAttribute(GetType(BarcodeAddon.TagService.SenderFault), Action:="http://www.ws.tag.microsoft.com/ver1/IMIBPContract/CreateCategorySenderFaultFault", Name:="SenderFault"),  _
         System.ServiceModel.FaultContractAttribute(GetType(BarcodeAddon.TagService.CategoryFault), Action:="http://www.ws.tag.microsoft.com/ver1/IMIBPContract/CreateCategoryCategoryFaultFault", Name:="CategoryFault")>  _
        Function CreateCategory(ByVal userCredential As BarcodeAddon.TagService.UserCredential, ByVal category As BarcodeAddon.TagService.Category) As Boolean
        
        ''' <summary>
        ''' Unlike CreateCategory, this operation takes the existing category name as its own
        ''' argument ahead of the Category payload, so the name used to find the category and the
        ''' new data travel as separate parts of the request.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://www.ws.tag.microsoft.com/ver1/IMIBPContract/UpdateCategory", ReplyAction:="http://www.ws.tag.microsoft.com/ver1/IMIBPContract/UpdateCategoryResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(BarcodeAddon.TagService.CategoryFault), Action:="http://www.ws.tag.microsoft.com/ver1/IMIBPContract/UpdateCategoryCategoryFaultFault", Name:="CategoryFault"),  _
         System.ServiceModel.FaultContractAttribute(GetType(BarcodeAddon.TagService.ReceiverFault), Action:="http://www.ws.tag.microsoft.com/ver1/IMIBPContract/UpdateCategoryReceiverFaultFault", Name:="ReceiverFault"),  _
         System.ServiceModel.FaultContractAttribute(GetType(BarcodeAddon.TagService.UserAuthFault), Action:="http://www.ws.tag.microsoft.com/ver1/IMIBPContract/UpdateCategoryUserAuthFaultFault", Name:="UserAuthFault"),  _
         System.ServiceModel.FaultContractAttribute(GetType(BarcodeAddon.TagService.SenderFault), Action:="http://www.ws.tag.microsoft.com/ver1/IMIBPContract/UpdateCategorySenderFaultFault", Name:="SenderFault")>  _
        Function UpdateCategory(ByVal userCredential As BarcodeAddon.TagService.UserCredential, ByVal existingCategoryName As String, ByVal category As BarcodeAddon.TagService.Category) As Boolean
        
        ''' <summary>
        ''' ActivateCategory and PauseCategory have the same signature and the same four faults, and
        ''' only their Action strings tell the two calls apart. A copied Action that is not edited
        ''' sends the message to the other operation, or to no operation at all.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://www.ws.tag.microsoft.com/ver1/IMIBPContract/ActivateCategory", ReplyAction:="http://www.ws.tag.microsoft.com/ver1/IMIBPContract/ActivateCategoryResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(BarcodeAddon.TagService.UserAuthFault), Action:="http://www.ws.tag.microsoft.com/ver1/IMIBPContract/ActivateCategoryUserAuthFaultFault", Name:="UserAuthFault"),  _
         System.ServiceModel.FaultContractAttribute(GetType(BarcodeAddon.TagService.SenderFault), Action:="http://www.ws.tag.microsoft.com/ver1/IMIBPContract/ActivateCategorySenderFaultFault", Name:="SenderFault"),  _
         System.ServiceModel.FaultContractAttribute(GetType(BarcodeAddon.TagService.CategoryFault), Action:="http://www.ws.tag.microsoft.com/ver1/IMIBPContract/ActivateCategoryCategoryFaultFault", Name:="CategoryFault"),  _
         System.ServiceModel.FaultContractAttribute(GetType(BarcodeAddon.TagService.ReceiverFault), Action:="http://www.ws.tag.microsoft.com/ver1/IMIBPContract/ActivateCategoryReceiverFaultFault", Name:="ReceiverFault")>  _
        Function ActivateCategory(ByVal userCredential As BarcodeAddon.TagService.UserCredential, ByVal categoryName As String) As Boolean
        
        ''' <summary>
        ''' Parameter names become element names in the request body. Renaming categoryName here
        ''' therefore changes the message the service receives, even though VB callers pass the
        ''' argument by position and would still compile.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://www.ws.tag.microsoft.com/ver1/IMIBPContract/PauseCategory", ReplyAction:="http://www.ws.tag.microsoft.com/ver1/IMIBPContract/PauseCategoryResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(BarcodeAddon.TagService.CategoryFault), Action:="http://www.ws.tag.microsoft.com/ver1/IMIBPContract/PauseCategoryCategoryFaultFault", Name:="CategoryFault"),  _
         System.ServiceModel.FaultContractAttribute(GetType(BarcodeAddon.TagService.SenderFault), Action:="http://www.ws.tag.microsoft.com/ver1/IMIBPContract/PauseCategorySenderFaultFault", Name:="SenderFault"),  _
         System.ServiceModel.FaultContractAttribute(GetType(BarcodeAddon.TagService.UserAuthFault), Action:="http://www.ws.tag.microsoft.com/ver1/IMIBPContract/PauseCategoryUserAuthFaultFault", Name:="UserAuthFault"),  _
         System.ServiceModel.FaultContractAttribute(GetType(BarcodeAddon.TagService.ReceiverFault), Action:="http://www.ws.tag.microsoft.com/ver1/IMIBPContract/PauseCategoryReceiverFaultFault", Name:="ReceiverFault")>  _
        Function PauseCategory(ByVal userCredential As BarcodeAddon.TagService.UserCredential, ByVal categoryName As String) As Boolean
        
        ''' <summary>
        ''' From here on, every tag-level operation declares TagFault alongside CategoryFault. A
        ''' caller handling failures of these calls should therefore catch both FaultException(Of
        ''' TagFault) and FaultException(Of CategoryFault), as well as the sender, receiver and
        ''' authentication faults.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://www.ws.tag.microsoft.com/ver1/IMIBPContract/CreateTag", ReplyAction:="http://www.ws.tag.microsoft.com/ver1/IMIBPContract/CreateTagResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(BarcodeAddon.TagService.CategoryFault), Action:="http://www.ws.tag.microsoft.com/ver1/IMIBPContract/CreateTagCategoryFaultFault", Name:="CategoryFault"),  _
         System.ServiceModel.FaultContractAttribute(GetType(BarcodeAddon.TagService.TagFault), Action:="http://www.ws.tag.microsoft.com/ver1/IMIBPContract/CreateTagTagFaultFault", Name:="TagFault"),  _
         System.ServiceModel.FaultContractAttribute(GetType(BarcodeAddon.TagService.SenderFault), Action:="http://www.ws.tag.microsoft.com/ver1/IMIBPContract/CreateTagSenderFaultFault", Name:="SenderFault"),  _
         System.ServiceModel.FaultContractAttribute(GetType(BarcodeAddon.TagService.UserAuthFault), Action:="http://www.ws.tag.microsoft.com/ver1/IMIBPContract/CreateTagUserAuthFaultFault", Name:="UserAuthFault"),  _
         System.ServiceModel.FaultContractAttribute(GetType(BarcodeAddon.TagService.ReceiverFault), Action:="http://www.ws.tag.microsoft.com/ver1/IMIBPContract/CreateTagReceiverFaultFault", Name:="ReceiverFault")>  _
        Function CreateTag(ByVal userCredential As BarcodeAddon.TagService.UserCredential, ByVal categoryName As String, ByVal tag As BarcodeAddon.TagService.Tag) As Boolean
        
        ''' <summary>
        ''' ActivateTag, PauseTag and DeleteTag share the same three arguments: the credential, the
        ''' category name, then the tag name within that category. Swapping the two strings still
        ''' compiles, because both are String, but it addresses a different category and tag.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://www.ws.tag.microsoft.com/ver1/IMIBPContract/ActivateTag", ReplyAction:="http://www.ws.tag.microsoft.com/ver1/IMIBPContract/ActivateTagResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(BarcodeAddon.TagService.UserAuthFault), Action:="http://www.ws.tag.microsoft.com/ver1/IMIBPContract/ActivateTagUserAuthFaultFault", Name:="UserAuthFault"),  _
         System.ServiceModel.FaultContractAttribute(GetType(BarcodeAddon.TagService.SenderFault), Action:="http://www.ws.tag.microsoft.com/ver1/IMIBPContract/ActivateTagSenderFaultFault", Name:="SenderFault"),  _
         System.ServiceModel.FaultContractAttribute(GetType(BarcodeAddon.TagService.TagFault), Action:="http://www.ws.tag.microsoft.com/ver1/IMIBPContract/ActivateTagTagFaultFault", Name:="TagFault"),  _
         System.ServiceModel.FaultContractAttribute(GetType(BarcodeAddon.TagService.CategoryFault), Action:="http://www.ws.tag.microsoft.com/ver1/IMIBPContract/ActivateTagCategoryFaultFault", Name:="CategoryFault"),  _
         System.ServiceModel.FaultContractAttribute(GetType(BarcodeAddon.TagService.ReceiverFault), Action:="http://www.ws.tag.microsoft.com/ver1/IMIBPContract/ActivateTagReceiverFaultFault", Name:="ReceiverFault")>  _
        Function ActivateTag(ByVal userCredential As BarcodeAddon.TagService.UserCredential, ByVal categoryName As String, ByVal tagName As String) As Boolean
        
        ''' <summary>
        ''' A fault the service raises that is not listed here reaches the client as a plain
        ''' FaultException, not a typed one, so a handler that catches only the typed faults will
        ''' not see it.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://www.ws.tag.microsoft.com/ver1/IMIBPContract/PauseTag", ReplyAction:="http://www.ws.tag.microsoft.com/ver1/IMIBPContract/PauseTagResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(BarcodeAddon.TagService.CategoryFault), Action:="http://www.ws.tag.microsoft.com/ver1/IMIBPContract/PauseTagCategoryFaultFault", Name:="CategoryFault"),  _
         System.ServiceModel.FaultContractAttribute(GetType(BarcodeAddon.TagService.SenderFault), Action:="http://www.ws.tag.microsoft.com/ver1/IMIBPContract/PauseTagSenderFaultFault", Name:="SenderFault"),  _
         System.ServiceModel.FaultContractAttribute(GetType(BarcodeAddon.TagService.UserAuthFault), Action:="http://www.ws.tag.microsoft.com/ver1/IMIBPContract/PauseTagUserAuthFaultFault", Name:="UserAuthFault"),  _
         System.ServiceModel.FaultContractAttribute(GetType(BarcodeAddon.TagService.TagFault), Action:="http://www.ws.tag.microsoft.com/ver1/IMIBPContract/PauseTagTagFaultFault", Name:="TagFault"),  _
         System.ServiceModel.FaultContractAttribute(GetType(BarcodeAddon.TagService.ReceiverFault), Action:="http://www.ws.tag.microsoft.com/ver1/IMIBPContract/PauseTagReceiverFaultFault", Name:="ReceiverFault")>  _
        Function PauseTag(ByVal userCredential As BarcodeAddon.TagService.UserCredential, ByVal categoryName As String, ByVal tagName As String) As Boolean
        
        ''' <summary>
        ''' DeleteTag declares the same five fault types as ActivateTag and PauseTag, only in a
        ''' different order, which makes no difference to how faults are matched.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://www.ws.tag.microsoft.com/ver1/IMIBPContract/DeleteTag", ReplyAction:="http://www.ws.tag.microsoft.com/ver1/IMIBPContract/DeleteTagResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(BarcodeAddon.TagService.TagFault), Action:="http://www.ws.tag.microsoft.com/ver1/IMIBPContract/DeleteTagTagFaultFault", Name:="TagFault"),  _
         System.ServiceModel.FaultContractAttribute(GetType(BarcodeAddon.TagService.UserAuthFault), Action:="http://www.ws.tag.microsoft.com/ver1/IMIBPContract/DeleteTagUserAuthFaultFault", Name:="UserAuthFault"),  _
         System.ServiceModel.FaultContractAttribute(GetType(BarcodeAddon.TagService.CategoryFault), Action:="http://www.ws.tag.microsoft.com/ver1/IMIBPContract/DeleteTagCategoryFaultFault", Name:="CategoryFault"),  _
         System.ServiceModel.FaultContractAttribute(GetType(BarcodeAddon.TagService.SenderFault), Action:="http://www.ws.tag.microsoft.com/ver1/IMIBPContract/DeleteTagSenderFaultFault", Name:="SenderFault"),  _
         System.ServiceModel.FaultContractAttribute(GetType(BarcodeAddon.TagService.ReceiverFault), Action:="http://www.ws.tag.microsoft.com/ver1/IMIBPContract/DeleteTagReceiverFaultFault", Name:="ReceiverFault")>  _
        Function DeleteTag(ByVal userCredential As BarcodeAddon.TagService.UserCredential, ByVal categoryName As String, ByVal tagName As String) As Boolean
        
        ''' <summary>
        ''' The argument order is credential, category name, the tag's current name, then the Tag
        ''' object. The current name locates the tag separately from the Tag payload, in the same
        ''' way UpdateCategory takes existingCategoryName before its Category.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://www.ws.tag.microsoft.com/ver1/IMIBPContract/UpdateTag", ReplyAction:="http://www.ws.tag.microsoft.com/ver1/IMIBPContract/UpdateTagResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(BarcodeAddon.TagService.TagFault), Action:="http://www.ws.tag.microsoft.com/ver1/IMIBPContract/UpdateTagTagFaultFault", Name:="TagFault"),  _
         System.ServiceModel.FaultContractAttribute(GetType(BarcodeAddon.TagService.ReceiverFault), Action:="http://www.ws.tag.microsoft.com/ver1/IMIBPContract/UpdateTagReceiverFaultFault", Name:="ReceiverFault"),  _
         System.ServiceModel.FaultContractAttribute(GetType(BarcodeAddon.TagService.SenderFault), Action:="http://www.ws.tag.microsoft.com/ver1/IMIBPContract/UpdateTagSenderFaultFault", Name:="SenderFault"),  _
         System.ServiceModel.FaultContractAttribute(GetType(BarcodeAddon.TagService.UserAuthFault), Action:="http://www.ws.tag.microsoft.com/ver1/IMIBPContract/UpdateTagUserAuthFaultFault", Name:="UserAuthFault"),  _
         System.ServiceModel.FaultContractAttribute(GetType(BarcodeAddon.TagService.CategoryFault), Action:="http://www.ws.tag.microsoft.com/ver1/IMIBPContract/UpdateTagCategoryFaultFault", Name:="CategoryFault")>  _
        Function UpdateTag(ByVal userCredential As BarcodeAddon.TagService.UserCredential, ByVal categoryName As String, ByVal existingTagName As String, ByVal tag As BarcodeAddon.TagService.Tag) As Boolean
        
        ''' <summary>
        ''' GetBarcode returns raw bytes rather than a Boolean, and it is the only operation that
        ''' declares BarCodeFault, giving it six fault types in all. imageType chooses among the
        ''' ImageTypes members; for example, png (value 4) goes on the wire as the name png.
        ''' sizeInInches is a Single, so under Option Strict a Double variable must be passed
        ''' through CSng. The decorationsType and isBlackWhite arguments travel as further body
        ''' elements in the order shown.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://www.ws.tag.microsoft.com/ver1/IMIBPContract/GetBarcode", ReplyAction:="http://www.ws.tag.microsoft.com/ver1/IMIBPContract/GetBarcodeResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(BarcodeAddon.TagService.BarCodeFault), Action:="http://www.ws.tag.microsoft.com/ver1/IMIBPContract/GetBarcodeBarCodeFaultFault", Name:="BarCodeFault"),  _
         System.ServiceModel.FaultContractAttribute(GetType(BarcodeAddon.TagService.UserAuthFault), Action:="http://www.ws.tag.microsoft.com/ver1/IMIBPContract/GetBarcodeUserAuthFaultFault", Name:="UserAuthFault"),  _
         System.ServiceModel.FaultContractAttribute(GetType(BarcodeAddon.TagService.TagFault), Action:="http://www.ws.tag.microsoft.com/ver1/IMIBPContract/GetBarcodeTagFaultFault", Name:="TagFault"),  _
         System.ServiceModel.FaultContractAttribute(GetType(BarcodeAddon.TagService.ReceiverFault), Action:="http://www.ws.tag.microsoft.com/ver1/IMIBPContract/GetBarcodeReceiverFaultFault", Name:="ReceiverFault"),  _
         System.ServiceModel.FaultContractAttribute(GetType(BarcodeAddon.TagService.SenderFault), Action:="http://www.ws.tag.microsoft.com/ver1/IMIBPContract/GetBarcodeSenderFaultFault", Name:="SenderFault"),  _
         System.ServiceModel.FaultContractAttribute(GetType(BarcodeAddon.TagService.CategoryFault), Action:="http://www.ws.tag.microsoft.com/ver1/IMIBPContract/GetBarcodeCategoryFaultFault", Name:="CategoryFault")>  _
        Function GetBarcode(ByVal userCredential As BarcodeAddon.TagService.UserCredential, ByVal categoryName As String, ByVal tagName As String, ByVal imageType As BarcodeAddon.TagService.ImageTypes, ByVal sizeInInches As Single, ByVal decorationsType As BarcodeAddon.TagService.DecorationType, ByVal isBlackWhite As Boolean) As Byte()
        
        ''' <summary>
        ''' GetTagId returns a String and declares the same five faults as the other tag-level
        ''' calls, including TagFault and CategoryFault. Like them, it needs both the category name
        ''' and the tag name to find the tag.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://www.ws.tag.microsoft.com/ver1/IMIBPContract/GetTagId", ReplyAction:="http://www.ws.tag.microsoft.com/ver1/IMIBPContract/GetTagIdResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(BarcodeAddon.TagService.TagFault), Action:="http://www.ws.tag.microsoft.com/ver1/IMIBPContract/GetTagIdTagFaultFault", Name:="TagFault"),  _
         System.ServiceModel.FaultContractAttribute(GetType(BarcodeAddon.TagService.ReceiverFault), Action:="http://www.ws.tag.microsoft.com/ver1/IMIBPContract/GetTagIdReceiverFaultFault", Name:="ReceiverFault"),  _
         System.ServiceModel.FaultContractAttribute(GetType(BarcodeAddon.TagService.CategoryFault), Action:="http://www.ws.tag.microsoft.com/ver1/IMIBPContract/GetTagIdCategoryFaultFault", Name:="CategoryFault"),  _
         System.ServiceModel.FaultContractAttribute(GetType(BarcodeAddon.TagService.SenderFault), Action:="http://www.ws.tag.microsoft.com/ver1/IMIBPContract/GetTagIdSenderFaultFault", Name:="SenderFault"),  _
         System.ServiceModel.FaultContractAttribute(GetType(BarcodeAddon.TagService.UserAuthFault), Action:="http://www.ws.tag.microsoft.com/ver1/IMIBPContract/GetTagIdUserAuthFaultFault", Name:="UserAuthFault")>  _
        Function GetTagId(ByVal userCredential As BarcodeAddon.TagService.UserCredential, ByVal categoryName As String, ByVal tagName As String) As String
        
    End Interface
    
    ''' <summary>
    ''' A data contract enum is sent by member name rather than by number, so renaming a member
    ''' changes the wire value even if its integer stays the same. Each member is a distinct integer
    ''' from 1 to 7.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"), _
     System.Runtime.Serialization.DataContractAttribute(Name:="ImageTypes", [Namespace]:="http://www.ws.tag.microsoft.com/ver1"), _
     System.FlagsAttribute()> _
    Public Enum ImageTypes As Integer
        
        ''' <summary>
        ''' Numbering starts at 1, so the default value 0 of an ImageTypes variable that was never
        ''' assigned matches none of the listed members. Set imageType explicitly before calling
        ''' GetBarcode.
        ''' </summary>
        <System.Runtime.Serialization.EnumMemberAttribute()> _
        pdf = 1
        
        <System.Runtime.Serialization.EnumMemberAttribute()> _
        wmf = 2
        
        <System.Runtime.Serialization.EnumMemberAttribute()> _
        jpeg = 3
        
        <System.Runtime.Serialization.EnumMemberAttribute()> _
        png = 4
        
        <System.Runtime.Serialization.EnumMemberAttribute()> _
        gif = 5
        
        <System.Runtime.Serialization.EnumMemberAttribute()> _
        tiff = 6
        
        ''' <summary>
        ''' The last member is named tag, the same word as the Tag data type. Inside this namespace,
        ''' code must qualify it as ImageTypes.tag to avoid confusion with that type.
        ''' </summary>
        <System.Runtime.Serialization.EnumMemberAttribute()> _
        tag = 7
    End Enum
    
    ''' <summary>
    ''' Each reason enum carries the detail of one fault kind. Because members are sent by name, an
    ''' integer outside the listed members, such as 3 here, has no name to send. The data contract
    ''' serializer then throws a SerializationException, and a name from the service that is not
    ''' listed here likewise fails to deserialize.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"), _
     System.Runtime.Serialization.DataContractAttribute(Name:="ReceiverFaultReason", [Namespace]:="http://www.ws.tag.microsoft.com/ver1")> _
    Public Enum ReceiverFaultReason As Integer
        
        ''' <summary>
        ''' Unspecified is 0, so a ReceiverFaultReason that was never set serializes as Unspecified
        ''' rather than failing. The same holds for the other reason enums below, each of which also
        ''' starts at Unspecified = 0.
        ''' </summary>
        <System.Runtime.Serialization.EnumMemberAttribute()> _
        Unspecified = 0
        
        <System.Runtime.Serialization.EnumMemberAttribute()> _
        InternalError = 1
        
        <System.Runtime.Serialization.EnumMemberAttribute()> _
        RuleFailure = 2
    End Enum
    
    ''' <summary>
    ''' SenderFaultReason has six members numbered 0 through 5. Because the wire carries names,
    ''' adding a member here only helps if the service sends that same name.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"), _
     System.Runtime.Serialization.DataContractAttribute(Name:="SenderFaultReason", [Namespace]:="http://www.ws.tag.microsoft.com/ver1")> _
    Public Enum SenderFaultReason As Integer
        
        <System.Runtime.Serialization.EnumMemberAttribute()> _
        Unspecified = 0
        
        <System.Runtime.Serialization.EnumMemberAttribute()> _
        InvalidArgument = 1
        
        <System.Runtime.Serialization.EnumMemberAttribute()> _
        NullOrEmptyArgument = 2
        
        <System.Runtime.Serialization.EnumMemberAttribute()> _
        InvalidFormat = 3
        
        <System.Runtime.Serialization.EnumMemberAttribute()> _
        ValueOutOfRange = 4
        
        ''' <summary>
        ''' Overflow is the highest value, 5. Casting any larger integer to SenderFaultReason
        ''' compiles under Option Strict with CType, but it cannot be serialized.
        ''' </summary>
        <System.Runtime.Serialization.EnumMemberAttribute()> _
        Overflow = 5
    End Enum
    
    ''' <summary>
    ''' TagFaultReason has twelve members, 0 through 11, and is the only reason enum that describes
    ''' a tag's state. Its Paused member shares its name with TagStatus.Paused, but the two values
    ''' are independent, since Paused is 4 here and 1 there.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"), _
     System.Runtime.Serialization.DataContractAttribute(Name:="TagFaultReason", [Namespace]:="http://www.ws.tag.microsoft.com/ver1")> _
    Public Enum TagFaultReason As Integer
        
        <System.Runtime.Serialization.EnumMemberAttribute()> _
        Unspecified = 0
        
        <System.Runtime.Serialization.EnumMemberAttribute()> _
        DuplicateName = 1
        
        <System.Runtime.Serialization.EnumMemberAttribute()> _
        NotFound = 2
        
        <System.Runtime.Serialization.EnumMemberAttribute()> _
        InvalidStatus = 3
        
        <System.Runtime.Serialization.EnumMemberAttribute()> _
        Paused = 4
        
        <System.Runtime.Serialization.EnumMemberAttribute()> _
        Blocked = 5
        
        <System.Runtime.Serialization.EnumMemberAttribute()> _
        Frozen = 6
        
        ''' <summary>
        ''' The member names here are used exactly as written, including the spelling
        ''' FourRowBarcodeLimitExceed. Correcting that spelling would change the wire name, so
        ''' values carrying the current name would no longer deserialize.
        ''' </summary>
        <System.Runtime.Serialization.EnumMemberAttribute()> _
        FourRowBarcodeLimitExceed = 7
        
        <System.Runtime.Serialization.EnumMemberAttribute()> _
        InvalidTagType = 8
        
        <System.Runtime.Serialization.EnumMemberAttribute()> _
        DatesConflict = 9
        
        <System.Runtime.Serialization.EnumMemberAttribute()> _
        PropertyUpdateNotAllowed = 10
        
        ''' <summary>
        ''' RangeSearchNotSupported, at 11, is the last member. A reason received from the service
        ''' that is not among these twelve names fails deserialization rather than mapping to
        ''' Unspecified.
        ''' </summary>
        <System.Runtime.Serialization.EnumMemberAttribute()> _
        RangeSearchNotSupported = 11
    End Enum
    
    ''' <summary>
    ''' TagStatus starts at Active = 0, so a TagStatus variable that was never assigned, such as a
    ''' field on a newly constructed object, holds Active by default.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"), _
     System.Runtime.Serialization.DataContractAttribute(Name:="TagStatus", [Namespace]:="http://www.ws.tag.microsoft.com/ver1")> _
    Public Enum TagStatus As Integer
        
        <System.Runtime.Serialization.EnumMemberAttribute()> _
        Active = 0
        
        <System.Runtime.Serialization.EnumMemberAttribute()> _
        Paused = 1
        
        ''' <summary>
        ''' Delete is 2 and is the last of the three states. Like the other members, it travels by
        ''' its name, Delete.
        ''' </summary>
        <System.Runtime.Serialization.EnumMemberAttribute()> _
        Delete = 2
    End Enum
    
    ''' <summary>
    ''' UserAuthFaultReason has six members, 0 through 5, covering authentication, user state and
    ''' feature permissions. It is sent by name, like the other reason enums.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"), _
     System.Runtime.Serialization.DataContractAttribute(Name:="UserAuthFaultReason", [Namespace]:="http://www.ws.tag.microsoft.com/ver1")> _
    Public Enum UserAuthFaultReason As Integer
        
        <System.Runtime.Serialization.EnumMemberAttribute()> _
        Unspecified = 0
        
        <System.Runtime.Serialization.EnumMemberAttribute()> _
        AuthenticationFailed = 1
        
        <System.Runtime.Serialization.EnumMemberAttribute()> _
        InactiveUser = 2
        
        ''' <summary>
        ''' PremiumTagCreationDenied, InsufficientFeaturePermission and InvalidFeaturePermission are
        ''' 3, 4 and 5. Because values travel by name, reordering or renumbering these members does
        ''' not change what is sent, but renaming them does.
        ''' </summary>
        <System.Runtime.Serialization.EnumMemberAttribute()> _
        PremiumTagCreationDenied = 3
        
        <System.Runtime.Serialization.EnumMemberAttribute()> _
        InsufficientFeaturePermission = 4
        
        <System.Runtime.Serialization.EnumMemberAttribute()> _
        InvalidFeaturePermission = 5
    End Enum
End Namespace
