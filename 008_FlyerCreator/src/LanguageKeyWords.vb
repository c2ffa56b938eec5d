''' <summary>
''' Holds public String fields that the rest of the program reads by bare name, because a module's
''' members are shared and visible project-wide. They cover message-box texts, color picker
''' captions, page and data-source labels, update and template URLs, a product name and a language
''' code. Nothing here assigns a value, so each field stays Nothing until other code fills it, and
''' any caller reading a field before then gets Nothing. Any code can also overwrite a field at any
''' time, which makes the order of loading the text and showing it matter.
''' </summary>
Module LanguageKeyWords

    'to use in Messages
    Public RegmailToAddress As String
    Public RegPurchaseURL As String
    Public msgUnableLocateHelpFile As String
    Public msgNoMailClient As String
    Public msgSelectTemplate As String
    Public msgPrinterOffline As String
    Public msgNoPhotoSelected As String
    Public msgSelectItemToDelete As String
    Public msgNoItemSelected As String
    Public msgEnterSomeText As String
    Public msgNumber As String
    Public msgInvalidNumber As String
    Public msgInvalidValue As String
    Public msgCanNotCopyItem As String
    Public msgValue As String
    Public msgImgWidthLimit As String
    Public msgImgHeightLImit As String
    Public msgEnterValidJPGFile As String
    Public msgUploadedSuccessfully As String
    Public msgInvalidRegistrationInfo As String
    Public msgCongratulation As String
    Public msgInvalidRegistrationInfoCaption As String
    Public msgTranslateConfirmation As String
    Public msgIfTicketAndNeedDB As String
    Public msgIfDBAndNeedTicket As String
    Public msgFileISAlreadyOpen As String
    Public msgBlankLayer As String
    Public msgBlankLayerName As String
    Public msgScreenRes As String
    Public msgChangeDPI As String
    Public msgChangeDPIdetail As String

    '-- Color Picker
    Public ColorPickerDialog As String
    Public SelectColor As String
    Public Selected As String
    Public Original As String
    Public ColorPicker As String
    Public btnOk As String

    Public strPageCountlbl As String
    Public strTicketNumber As String
    Public strDBField As String
    Public PagePropertiesShow As String
    Public PagePropertiesHide As String
    Public ProductName As String
    Public LanguageCode As String

    Public objSelDataSource As String
    Public objUseExistList As String
    Public objBrowse As String
    Public objSelNameFromFile As String
    Public objSelDiffList As String
    Public objSelOutlookCont As String
    Public objSelOutlookNames As String
    Public objSelContactFolder As String

    '--08/09/2007 New Update Agent
    Public strUpdateURL As String
    Public strLinkDown As String 'link to the new file
    Public btnCancelCaption As String
    Public ImagePropertyShowError As String
    '--------------------------------

    '--10/05/07 Update version checking
    Public UpdateChangesConfirmation As String
    Public strOnlineTemplateURL As String
    '--------------------------------
    Public PrivatePolicyLink As String 'follow the link for Policies

End Module
