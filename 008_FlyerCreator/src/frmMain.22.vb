' Loads translated interface strings from a Language.xml file next to the executable and applies
' them to the main form, to several other forms and dialogs, and to the shared LanguageKeyWords
' store. SetLanguage reads the whole file into a DataSet and walks the rows of its tblAppLanguages
' table. For every row whose Language value equals the requested language, it copies each non-null
' column onto the controls or fields tied to that column. One column often feeds several targets,
' so a toolbar button, its menu item and its tooltip read alike, while message texts and links are
' only stored in LanguageKeyWords. A few steps read state the forms already hold: the
' page-properties panel's visibility, the wizard's radio button and description label, and the
' print page counters.
#Region "Imports"
Imports System.ComponentModel
Imports System.IO.Packaging
Imports FlyerCreator.GlobalClass
Imports FlyerMagic
Imports PixTwix
Imports System.Xml
Imports System.Drawing.Imaging
Imports System.Drawing.Text
Imports System.Drawing.Drawing2D.GraphicsPath
Imports System.Drawing.Drawing2D
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Runtime.InteropServices
Imports System.Drawing.Printing
Imports ColorPicker

#End Region


Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " LANGUAGE "

    '*************************************************************************************************
    'PURPOSE: Setting language to what user selected
    'Params:  CurrentLanguage
    '*************************************************************************************************
    Private Sub SetLanguage(ByVal CurrentLanguage As String)
        'loop through the datasets in the dataset object called LanguageDataSet and 
        'find the requested language and then assign those values into controls.

        Dim oAppLanguage As New System.Data.DataSet("tblAppLanguages")
        ' One row variable is reused across the loop. Each pass binds it to the next row of the
        ' languages table, and every lookup below indexes it by column name.
        Dim objRows As DataRow
        ' The file is looked for only in the folder that holds the executable. When it is missing,
        ' the whole body is skipped, so every control keeps the text it already has and only the
        ' DataSet is disposed.
        If My.Computer.FileSystem.FileExists(Application.StartupPath & "\Language.xml") = True Then
            ' Unless the file carries its own schema, ReadXml infers the columns from the elements
            ' it finds. A row that lacks an element that some other row has gets DBNull there, and
            ' the checks below skip it. An element that no row has never becomes a column, and
            ' indexing a DataRow by an unknown column name throws, so the file must carry each key
            ' named in this method at least once.
            oAppLanguage.ReadXml(Application.StartupPath & "\Language.xml")
            ' Rows are visited in file order and the loop has no exit, so the whole table is
            ' scanned even after a match. The table must exist under exactly this name, because
            ' Tables returns Nothing for a name it does not hold.
            For Each objRows In oAppLanguage.Tables("tblAppLanguages").Rows
                ' Every row whose Language value equals the argument is applied, not just the
                ' first. If two rows share a language, the later one overwrites each key it has
                ' non-null and leaves the earlier row's text wherever its own cell is DBNull. Each
                ' block below follows one pattern: test the column for DBNull, then copy its
                ' ToString onto one or more targets, so a missing translation keeps the previous
                ' text instead of blanking it.
                If objRows("Language") = CurrentLanguage Then

                    'change layout
                    If Not objRows("lblSelectLayout") Is DBNull.Value Then lblSelectLayout.Text = objRows("lblSelectLayout").ToString()

                    'change toolbar's AddPicture
                    If Not objRows("btnAddImageFromCamera") Is DBNull.Value Then
                        ' One caption serves both the toolbar button and the menu entry, as both
                        ' text and tooltip, so the camera command reads the same wherever it
                        ' appears.
                        btnAddImageFromCamera.Text = objRows("btnAddImageFromCamera").ToString
                        AddImageFromcamera.Text = objRows("btnAddImageFromCamera").ToString
                        btnAddImageFromCamera.ToolTipText = objRows("btnAddImageFromCamera").ToString
                        AddImageFromcamera.ToolTipText = objRows("btnAddImageFromCamera").ToString
                    End If
                    ' The text and tooltip of the add-new menu item share one string.
                    If Not objRows("AddNewToolStripMenuItem") Is DBNull.Value Then
                        AddNewToolStripMenuItem.Text = objRows("AddNewToolStripMenuItem").ToString
                        AddNewToolStripMenuItem.ToolTipText = objRows("AddNewToolStripMenuItem").ToString
                    End If


                    'change after design step 1 label
                    If Not objRows("lblEnterData") Is DBNull.Value Then lblEnterData.Text = objRows("lblEnterData").ToString

                    'change after preview step label
                    If Not objRows("lblPreview") Is DBNull.Value Then lblPreview.Text = objRows("lblPreview").ToString


                    ' change next back button in flyer designer
                    If Not objRows("btnNext") Is DBNull.Value Then
                        ' The arrows are added in code rather than stored in the file, so
                        ' translators supply only the word. With a value of Next, the button reads
                        ' Next >> while its tooltip and menu entry show the bare word.
                        btnNext.Text = objRows("btnNext").ToString & " >>"
                        ToolTip1.SetToolTip(btnNext, objRows("btnNext").ToString)
                        NextToolStripMenuItem.Text = objRows("btnNext").ToString
                    End If

                    ' This mirrors the Next block, except that the arrows go in front, giving for
                    ' example << Back. The tooltip and menu item get the plain word.
                    If Not objRows("btnBack") Is DBNull.Value Then
                        btnBack.Text = "<< " & objRows("btnBack").ToString
                        ToolTip1.SetToolTip(btnBack, objRows("btnBack").ToString)
                        BackToolStripMenuItem.Text = objRows("btnBack").ToString
                    End If

                    ' change register button and frm registration form controls
                    If Not objRows("btnRegister") Is DBNull.Value Then
                        ' The same caption is reused on the Register button of frmRegistration.
                        ' That form and the other dialogs below are reached through their class
                        ' names rather than through a parameter.
                        btnRegister.Text = objRows("btnRegister").ToString
                        ' ToolTipText is a helper that takes a control and a string. It is used
                        ' again further down for other buttons whose tooltip is set this way.
                        ToolTipText(btnRegister, objRows("btnRegister").ToString)
                        frmRegistration.Register.Text = objRows("btnRegister").ToString
                        RegisterToolStripMenuItem.Text = objRows("btnRegister").ToString
                    End If

                    ' changing print button
                    If Not objRows("btnPrint") Is DBNull.Value Then
                        ' The Print button and the Print menu share one caption. The button's
                        ' tooltip comes from a separate key, TTPrintFlyer, applied later.
                        btnPrint.Text = objRows("btnPrint").ToString
                        PrintToolStripMenuItem.Text = objRows("btnPrint").ToString
                    End If

                    ' chanigng save text
                    If Not objRows("btnSavefrmMain") Is DBNull.Value Then
                        ' The key carries the frmMain suffix in the file, while the targets are
                        ' btnSave and its menu item. The save tooltip is set later from
                        ' TTSaveTemplate.
                        btnSave.Text = objRows("btnSavefrmMain").ToString
                        SaveToolStripMenuItem.Text = objRows("btnSavefrmMain").ToString
                    End If

                    ' changing email button
                    If Not objRows("btnEmail") Is DBNull.Value Then
                        ' The Email word also labels the email field on the registration form, so
                        ' one translation covers the button, the menu and that label.
                        btnEmail.Text = objRows("btnEmail").ToString
                        frmRegistration.lblEmail.Text = objRows("btnEmail").ToString
                        EmailToolStripMenuItem.Text = objRows("btnEmail").ToString
                    End If

                    'change upload button 
                    If Not objRows("btnUploadfrmMain") Is DBNull.Value Then
                        ' The Upload word also renames the Upload button on frmFTP, so the main
                        ' form's button and the upload dialog's button carry the same word for
                        ' this row.
                        btnUpload.Text = objRows("btnUploadfrmMain").ToString
                        UploadToolStripMenuItem.Text = objRows("btnUploadfrmMain").ToString
                        frmFTP.btnUpload.Text = objRows("btnUploadfrmMain").ToString
                    End If

                    ' change close (exit) button 
                    If Not objRows("btnClosefrmMain") Is DBNull.Value Then
                        ' The Close button and the Exit menu share this caption. The tooltip for
                        ' both close buttons comes from TTCloseProgram further down.
                        btnClose.Text = objRows("btnClosefrmMain").ToString
                        ExitToolStripMenuItem.Text = objRows("btnClosefrmMain").ToString
                    End If

                    ' change Loading... label
                    If Not objRows("lblLoading") Is DBNull.Value Then lblLoading.Text = objRows("lblLoading").ToString

                    ' This is a single-target key and, like the others, it is skipped when the
                    ' cell is DBNull.
                    If Not objRows("lblCatCaption") Is DBNull.Value Then lblCatCaption.Text = objRows("lblCatCaption").ToString

                    'change zoom tool strip
                    If Not objRows("ToolStripZoom") Is DBNull.Value Then
                        ' The zoom caption is the label's text and also the tooltip of both the
                        ' magnifier image and the zoom combo box beside it.
                        ToolStripZoom.Text = objRows("ToolStripZoom").ToString
                        TSlblMagnifierImage.ToolTipText = objRows("ToolStripZoom").ToString
                        ToolStripCmbFlyerZoom.ToolTipText = objRows("ToolStripZoom").ToString
                    End If


                    ' change no printer installed label
                    If Not objRows("lblNoPrinter") Is DBNull.Value Then lblNoPrinter.Text = objRows("lblNoPrinter").ToString

                    ' change layer user control text
                    If Not objRows("lblLayers") Is DBNull.Value Then lblLayers.Text = objRows("lblLayers").ToString

                    ' change location labels objects
                    If Not objRows("lblLocation") Is DBNull.Value Then
                        ' One Location word serves four panels: the page, image, text and
                        ' caption-image labels are all set from this key.
                        lblLocation.Text = objRows("lblLocation").ToString
                        lblImgLocation.Text = objRows("lblLocation").ToString
                        lblTextLocation.Text = objRows("lblLocation").ToString
                        lblCaptionImageLocation.Text = objRows("lblLocation").ToString
                    End If

                    ' change image option text
                    If Not objRows("btnImageOption") Is DBNull.Value Then btnImageOption.ToolTipText = objRows("btnImageOption").ToString
                    ' Only tooltips are translated for the image-option and plugins toolbar
                    ' buttons. Their Text is left as it is.
                    If Not objRows("TSbtnPlugins") Is DBNull.Value Then TSbtnPlugins.ToolTipText = objRows("TSbtnPlugins").ToString

                    ' change margins labels
                    If Not objRows("lblLeftMargin") Is DBNull.Value Then lblLeftMargin.Text = objRows("lblLeftMargin").ToString
                    ' The left and top margin labels come from separate keys, and each is set only
                    ' when present.
                    If Not objRows("lblTopMargin") Is DBNull.Value Then lblTopMargin.Text = objRows("lblTopMargin").ToString

                    ' change centered tool strip button to my document canvas
                    If Not objRows("TsbtnCenteredAl") Is DBNull.Value Then TsbtnCenteredAll.ToolTipText = objRows("TsbtnCenteredAl").ToString

                    ' change Portrait tooltip on page properties
                    If Not objRows("TTPagePortrait") Is DBNull.Value Then
                        ' rbtnPagePortrait takes its tooltip through the form's ToolTip1
                        ' component, while the tool strip button carries its own ToolTipText
                        ' property. The same portrait string is written both ways.
                        ToolTip1.SetToolTip(rbtnPagePortrait, objRows("TTPagePortrait").ToString)
                        TSbtnPortrait.ToolTipText = objRows("TTPagePortrait").ToString
                    End If

                    ' change landscpae tooltip on page properties
                    If Not objRows("TTPageLandscape") Is DBNull.Value Then
                        ' Landscape follows the same two routes as portrait: ToolTip1 for the
                        ' radio button and ToolTipText for the tool strip button.
                        ToolTip1.SetToolTip(rbtnPageLandscape, objRows("TTPageLandscape").ToString)
                        TSbtnLandscape.ToolTipText = objRows("TTPageLandscape").ToString
                    End If

                    ' change outline and shadow caption bar
                    If Not objRows("cgOutlineandShadow") Is DBNull.Value Then
                        ' Text and image each have their own outline-and-shadow group, and both
                        ' captions come from this one key.
                        cgOutlineandShadow.Caption = objRows("cgOutlineandShadow").ToString
                        cgImgOutlineandShadow.Caption = objRows("cgOutlineandShadow").ToString
                    End If

                    ' change rotation caption bar and label
                    If Not objRows("cgRotation") Is DBNull.Value Then
                        ' The rotation caption is shared by the text rotation group, the image
                        ' rotation group and the image rotate label.
                        cgRotation.Caption = objRows("cgRotation").ToString
                        lblImgRotate.Text = objRows("cgRotation").ToString
                        cgImgRotation.Caption = objRows("cgRotation").ToString
                    End If

                    'change  picture as caption bar
                    If Not objRows("cgImage") Is DBNull.Value Then cgImage.Caption = objRows("cgImage").ToString

                    'change edit page properties button
                    If Not objRows("btnEditPageProperties") Is DBNull.Value Then LanguageKeyWords.PagePropertiesShow = objRows("btnEditPageProperties").ToString
                    ' Both captions of the page-properties toggle are stored, so the toggle can
                    ' show the current language whichever way it flips later.
                    If Not objRows("btnEditPagePropertiesHide") Is DBNull.Value Then LanguageKeyWords.PagePropertiesHide = objRows("btnEditPagePropertiesHide").ToString
                    ' The button text is chosen from the group's Visible flag at the moment
                    ' SetLanguage runs. A language change while the panel is open shows the hide
                    ' caption, and while it is closed shows the show caption.
                    If GrpEditPageProperties.Visible = True Then
                        If Not objRows("btnEditPagePropertiesHide") Is DBNull.Value Then btnEditPageProperties.Text = objRows("btnEditPagePropertiesHide").ToString
                    Else
                        If Not objRows("btnEditPageProperties") Is DBNull.Value Then btnEditPageProperties.Text = objRows("btnEditPageProperties").ToString
                    End If

                    ' This size caption is shared by the page panel and the image panel.
                    If Not objRows("lblPSize") Is DBNull.Value Then
                        lblPSize.Text = objRows("lblPSize").ToString
                        lblImgSize.Text = objRows("lblPSize").ToString
                    End If

                    ' The page background colour, DPI and style labels each map one-to-one to a
                    ' key of the same name.
                    If Not objRows("lblPBackColor") Is DBNull.Value Then lblPBackColor.Text = objRows("lblPBackColor").ToString

                    If Not objRows("lblPDPI") Is DBNull.Value Then lblPDPI.Text = objRows("lblPDPI").ToString

                    If Not objRows("lblPStyle") Is DBNull.Value Then lblPStyle.Text = objRows("lblPStyle").ToString

                    ' The reset-to-default button and the update-text label each take one key.
                    If Not objRows("btnResetPageDefault") Is DBNull.Value Then btnResetPageDefault.Text = objRows("btnResetPageDefault").ToString

                    If Not objRows("lblUpdateText") Is DBNull.Value Then lblUpdateText.Text = objRows("lblUpdateText").ToString

                    ' The Font word is both the label's text and the caption of CollapsableGroup1.
                    If Not objRows("lblFont") Is DBNull.Value Then
                        lblFont.Text = objRows("lblFont").ToString
                        CollapsableGroup1.Caption = objRows("lblFont").ToString
                    End If
                    If Not objRows("lblTextAlign") Is DBNull.Value Then lblTextAlign.Text = objRows("lblTextAlign").ToString
                    ' The key lblPColor is applied to lblTextColor, the text colour label, while
                    ' the page background label uses lblPBackColor above. The outline check box
                    ' follows with its own key.
                    If Not objRows("lblPColor") Is DBNull.Value Then lblTextColor.Text = objRows("lblPColor").ToString
                    If Not objRows("ChkTextOutline") Is DBNull.Value Then ChkTextOutline.Text = objRows("ChkTextOutline").ToString

                    ' The shadow caption is shared by the text panel and the image panel, and so
                    ' is the shadow direction caption just below.
                    If Not objRows("lblTextShadow") Is DBNull.Value Then
                        lblTextShadow.Text = objRows("lblTextShadow").ToString
                        lblImgShadow.Text = objRows("lblTextShadow").ToString
                    End If

                    If Not objRows("lblShadowDirection") Is DBNull.Value Then
                        lblShadowDirection.Text = objRows("lblShadowDirection").ToString
                        lblImgShadowDirection.Text = objRows("lblShadowDirection").ToString
                    End If

                    ' The text rotate label and the image outline label each take one key.
                    If Not objRows("lblTextRotate") Is DBNull.Value Then lblTextRotate.Text = objRows("lblTextRotate").ToString
                    If Not objRows("lblImgOutline") Is DBNull.Value Then lblImgOutline.Text = objRows("lblImgOutline").ToString

                    ' The key ToolStripMenuItem6 names a paste command. It is applied to three
                    ' paste entries: PasteMenu, the item of the same name, and
                    ' PasteToolStripMenuItem.
                    If Not objRows("ToolStripMenuItem6") Is DBNull.Value Then
                        PasteMenu.Text = objRows("ToolStripMenuItem6").ToString
                        ToolStripMenuItem6.Text = objRows("ToolStripMenuItem6").ToString
                        PasteToolStripMenuItem.Text = objRows("ToolStripMenuItem6").ToString
                    End If
                    ' The remove-background menu item takes its own key.
                    If Not objRows("RemoveBackgroundToolStripMenuItem") Is DBNull.Value Then RemoveBackgroundToolStripMenuItem.Text = objRows("RemoveBackgroundToolStripMenuItem").ToString

                    ' The Copy word also renames the copy button on the registration form. That
                    ' button's tooltip is set separately from TTCopySerialNumber.
                    If Not objRows("CopyToolStripMenuItem") Is DBNull.Value Then
                        CopyMenu.Text = objRows("CopyToolStripMenuItem").ToString
                        CopyToolStripMenuItem.Text = objRows("CopyToolStripMenuItem").ToString
                        frmRegistration.btnCopy.Text = objRows("CopyToolStripMenuItem").ToString
                    End If

                    ' Two delete menu items, one of them on the main menu, share a caption.
                    If Not objRows("DeleteToolStripMenuItem") Is DBNull.Value Then
                        DeleteToolStripMenuItem.Text = objRows("DeleteToolStripMenuItem").ToString
                        DeleteMainToolStripMenuItem.Text = objRows("DeleteToolStripMenuItem").ToString
                    End If

                    ' These are layer-order and image menu items. The key ToolStripMenuItem8 is
                    ' applied to ReloadImageToolStripMenuItem, so key names in the file do not
                    ' always match control names.
                    If Not objRows("MoveToFrontToolStripMenuItem") Is DBNull.Value Then MoveToFrontToolStripMenuItem.Text = objRows("MoveToFrontToolStripMenuItem").ToString
                    If Not objRows("MoveForwardToolStripMenuItem") Is DBNull.Value Then MoveForwardToolStripMenuItem.Text = objRows("MoveForwardToolStripMenuItem").ToString
                    If Not objRows("ToolStripMenuItem8") Is DBNull.Value Then ReloadImageToolStripMenuItem.Text = objRows("ToolStripMenuItem8").ToString
                    If Not objRows("SetAsBackgroundToolStripMenuItem") Is DBNull.Value Then SetAsBackgroundToolStripMenuItem.Text = objRows("SetAsBackgroundToolStripMenuItem").ToString
                    If Not objRows("ImageEditorToolStripMenuItem") Is DBNull.Value Then ImageEditorToolStripMenuItem.Text = objRows("ImageEditorToolStripMenuItem").ToString

                    ' The apply-mask string becomes the mask button's tooltip and the menu item's
                    ' text. The button's visible text comes from PhotoMasking just after, so the
                    ' button can show a short label with a longer tooltip.
                    If Not objRows("ApplyMaskToolStripMenuItem") Is DBNull.Value Then
                        btnMask.ToolTipText = objRows("ApplyMaskToolStripMenuItem").ToString
                        ApplyMaskToolStripMenuItem.Text = objRows("ApplyMaskToolStripMenuItem").ToString
                    End If
                    If Not objRows("PhotoMasking") Is DBNull.Value Then btnMask.Text = objRows("PhotoMasking").ToString

                    ' The remove-mask menu item takes its own key.
                    If Not objRows("RemoveMaskToolStripMenuItem") Is DBNull.Value Then RemoveMaskToolStripMenuItem.Text = objRows("RemoveMaskToolStripMenuItem").ToString

                    ' The Help caption names the menu item and, through the ToolTipText helper,
                    ' becomes the tooltip of the help button.
                    If Not objRows("HelpToolStripMenuItem") Is DBNull.Value Then
                        HelpToolStripMenuItem.Text = objRows("HelpToolStripMenuItem").ToString
                        ToolTipText(btnHelp, objRows("HelpToolStripMenuItem").ToString)
                    End If

                    ' The update-check, online-templates and About menu items each take one key.
                    If Not objRows("CheckUpdatesToolStripMenuItem") Is DBNull.Value Then CheckUpdatesToolStripMenuItem.Text = objRows("CheckUpdatesToolStripMenuItem").ToString
                    If Not objRows("OnlineTemplatesToolStripMenuItem") Is DBNull.Value Then OnlineTemplatesToolStripMenuItem.Text = objRows("OnlineTemplatesToolStripMenuItem").ToString

                    If Not objRows("AboutToolStripMenuItem") Is DBNull.Value Then AboutToolStripMenuItem.Text = objRows("AboutToolStripMenuItem").ToString

                    ' The image-properties string sets the text and tooltip of one menu item and
                    ' the text of a second property item.
                    If Not objRows("ImageProperties") Is DBNull.Value Then
                        ImagePropertyToolStripMenuItem.Text = objRows("ImageProperties").ToString
                        ImagePropertyToolStripMenuItem.ToolTipText = objRows("ImageProperties").ToString
                        PropertyToolStripMenuItem.Text = objRows("ImageProperties").ToString
                    End If


                    ' These are the labels and close button of frmFTP. The key btnClose here is
                    ' separate from btnClosefrmMain, which is used on the main form.
                    If Not objRows("lblFTPServer") Is DBNull.Value Then frmFTP.lblFTPServer.Text = objRows("lblFTPServer").ToString
                    If Not objRows("lblUserName") Is DBNull.Value Then frmFTP.lblUserName.Text = objRows("lblUserName").ToString
                    If Not objRows("lblPassword") Is DBNull.Value Then frmFTP.lblPassword.Text = objRows("lblPassword").ToString
                    If Not objRows("lblFileName") Is DBNull.Value Then frmFTP.lblFileName.Text = objRows("lblFileName").ToString
                    If Not objRows("btnClose") Is DBNull.Value Then frmFTP.btnClose.Text = objRows("btnClose").ToString
                    ' The registration form's title, group box, prompt and the labels for name,
                    ' phone, company and address follow, one key each.
                    If Not objRows("frmRegistration") Is DBNull.Value Then frmRegistration.Text = objRows("frmRegistration").ToString
                    If Not objRows("ProductRegistration") Is DBNull.Value Then frmRegistration.grbEfcRegistration.Text = objRows("ProductRegistration").ToString
                    If Not objRows("EnterInformation") Is DBNull.Value Then frmRegistration.lblEnterInformation.Text = objRows("EnterInformation").ToString
                    If Not objRows("FirstName") Is DBNull.Value Then frmRegistration.lblFirstName.Text = objRows("FirstName").ToString
                    If Not objRows("LastName") Is DBNull.Value Then frmRegistration.lblLastName.Text = objRows("LastName").ToString
                    If Not objRows("Phone") Is DBNull.Value Then frmRegistration.lblPhone.Text = objRows("Phone").ToString
                    If Not objRows("Company") Is DBNull.Value Then frmRegistration.lblCompanyName.Text = objRows("Company").ToString
                    If Not objRows("Address") Is DBNull.Value Then frmRegistration.lblAddress.Text = objRows("Address").ToString
                    If Not objRows("City") Is DBNull.Value Then frmRegistration.lblCity.Text = objRows("City").ToString
                    If Not objRows("State") Is DBNull.Value Then frmRegistration.lblState.Text = objRows("State").ToString

                    ' These are the remaining registration labels and buttons: zip, country,
                    ' licence number, serial number, buy-now, the policy link label and the hint
                    ' for a failed registration.
                    If Not objRows("Zip") Is DBNull.Value Then frmRegistration.lblZip.Text = objRows("Zip").ToString
                    If Not objRows("Country") Is DBNull.Value Then frmRegistration.lblCountry.Text = objRows("Country").ToString
                    If Not objRows("LicenseNumber") Is DBNull.Value Then frmRegistration.lblLicenseNumber.Text = objRows("LicenseNumber").ToString
                    If Not objRows("SerialNumber") Is DBNull.Value Then frmRegistration.lblSerialNumber.Text = objRows("SerialNumber").ToString
                    If Not objRows("BuyNow") Is DBNull.Value Then frmRegistration.btnBuyNow.Text = objRows("BuyNow").ToString
                    If Not objRows("OurPolicy") Is DBNull.Value Then frmRegistration.LinklblPolicy.Text = objRows("OurPolicy").ToString
                    If Not objRows("InCaseOfRegFail") Is DBNull.Value Then frmRegistration.lblVisitRegLink.Text = objRows("InCaseOfRegFail").ToString
                    ' The link-label text is written to both frmRegistration and
                    ' dlgRegistrationFail, so the failure dialog shows the same wording as the
                    ' form. Only the displayed text is set here.
                    If Not objRows("RegistrationWebLink") Is DBNull.Value Then
                        frmRegistration.LinklblRegLink.Text = objRows("RegistrationWebLink").ToString
                        dlgRegistrationFail.LinklblRegLink.Text = objRows("RegistrationWebLink").ToString
                    End If

                    ' The send-mail hint is likewise written to both forms.
                    If Not objRows("SendEmail") Is DBNull.Value Then
                        frmRegistration.lblSendMailSrNo.Text = objRows("SendEmail").ToString
                        dlgRegistrationFail.lblSendMailSrNo.Text = objRows("SendEmail").ToString
                    End If

                    ' The sales contact text also goes to both forms, and again only the label
                    ' text is set.
                    If Not objRows("SalesEmailAddress") Is DBNull.Value Then
                        frmRegistration.LinklblSalesEmail.Text = objRows("SalesEmailAddress").ToString
                        dlgRegistrationFail.LinklblSalesEmail.Text = objRows("SalesEmailAddress").ToString
                    End If

                    ' The required-fields and buy-now hints are labels. The policy link is only
                    ' stored in LanguageKeyWords and is not shown on a control here.
                    If Not objRows("RequiredFields") Is DBNull.Value Then frmRegistration.lblRequiredFieldsHint.Text = objRows("RequiredFields").ToString
                    If Not objRows("BuyNowHint") Is DBNull.Value Then frmRegistration.lblBuyNowHint.Text = objRows("BuyNowHint").ToString
                    If Not objRows("PrivatePolicyLink") Is DBNull.Value Then LanguageKeyWords.PrivatePolicyLink = objRows("PrivatePolicyLink").ToString

                    ' One Cancel word goes to the registration form, the ticket-number dialog and
                    ' LanguageKeyWords.btnCancelCaption, so all three carry the same word.
                    If Not objRows("btnCancelRegister") Is DBNull.Value Then
                        frmRegistration.btnCancel.Text = objRows("btnCancelRegister").ToString
                        dlgTicketNumber.Cancel_Button.Text = objRows("btnCancelRegister").ToString
                        LanguageKeyWords.btnCancelCaption = objRows("btnCancelRegister").ToString
                    End If

                    ' From here on, most keys are message texts kept only in LanguageKeyWords. No
                    ' control shows them in this method, so a bad value appears only when the
                    ' matching message is used.
                    If Not objRows("msgIfTicketAndNeedDB") Is DBNull.Value Then LanguageKeyWords.msgIfTicketAndNeedDB = objRows("msgIfTicketAndNeedDB").ToString
                    If Not objRows("msgIfDBAndNeedTicket") Is DBNull.Value Then LanguageKeyWords.msgIfDBAndNeedTicket = objRows("msgIfDBAndNeedTicket").ToString
                    If Not objRows("msgUnableLocateHelpFile") Is DBNull.Value Then LanguageKeyWords.msgUnableLocateHelpFile = objRows("msgUnableLocateHelpFile").ToString
                    If Not objRows("msgNoMailClient") Is DBNull.Value Then LanguageKeyWords.msgNoMailClient = objRows("msgNoMailClient").ToString
                    If Not objRows("msgSelectTemplate") Is DBNull.Value Then LanguageKeyWords.msgSelectTemplate = objRows("msgSelectTemplate").ToString
                    If Not objRows("msgPrinterOffline") Is DBNull.Value Then LanguageKeyWords.msgPrinterOffline = objRows("msgPrinterOffline").ToString

                    If Not objRows("msgNoPhotoSelected") Is DBNull.Value Then LanguageKeyWords.msgNoPhotoSelected = objRows("msgNoPhotoSelected").ToString
                    If Not objRows("msgSelectItemToDelete") Is DBNull.Value Then LanguageKeyWords.msgSelectItemToDelete = objRows("msgSelectItemToDelete").ToString
                    If Not objRows("msgNoItemSelected") Is DBNull.Value Then LanguageKeyWords.msgNoItemSelected = objRows("msgNoItemSelected").ToString
                    If Not objRows("msgEnterSomeText") Is DBNull.Value Then LanguageKeyWords.msgEnterSomeText = objRows("msgEnterSomeText").ToString
                    If Not objRows("msgNumber") Is DBNull.Value Then LanguageKeyWords.msgNumber = objRows("msgNumber").ToString
                    If Not objRows("msgInvalidNumber") Is DBNull.Value Then LanguageKeyWords.msgInvalidNumber = objRows("msgInvalidNumber").ToString
                    If Not objRows("msgInvalidValue") Is DBNull.Value Then LanguageKeyWords.msgInvalidValue = objRows("msgInvalidValue").ToString

                    ' Further stored messages cover copy failures, value prompts, image size
                    ' limits, file type, upload success and congratulation text.
                    If Not objRows("msgCanNotCopyItem") Is DBNull.Value Then LanguageKeyWords.msgCanNotCopyItem = objRows("msgCanNotCopyItem").ToString
                    If Not objRows("msgValue") Is DBNull.Value Then LanguageKeyWords.msgValue = objRows("msgValue").ToString
                    If Not objRows("msgImgWidthLimit") Is DBNull.Value Then LanguageKeyWords.msgImgWidthLimit = objRows("msgImgWidthLimit").ToString
                    If Not objRows("msgImgHeightLImit") Is DBNull.Value Then LanguageKeyWords.msgImgHeightLImit = objRows("msgImgHeightLImit").ToString
                    If Not objRows("msgEnterValidJPGFile") Is DBNull.Value Then LanguageKeyWords.msgEnterValidJPGFile = objRows("msgEnterValidJPGFile").ToString
                    If Not objRows("msgUploadedSuccessfully") Is DBNull.Value Then LanguageKeyWords.msgUploadedSuccessfully = objRows("msgUploadedSuccessfully").ToString

                    ' The invalid-registration message and its caption are stored as a pair.
                    If Not objRows("msgInvalidRegistrationInfo") Is DBNull.Value Then LanguageKeyWords.msgInvalidRegistrationInfo = objRows("msgInvalidRegistrationInfo").ToString
                    If Not objRows("msgInvalidRegistrationInfoCaption") Is DBNull.Value Then LanguageKeyWords.msgInvalidRegistrationInfoCaption = objRows("msgInvalidRegistrationInfoCaption").ToString


                    If Not objRows("msgCongratulation") Is DBNull.Value Then LanguageKeyWords.msgCongratulation = objRows("msgCongratulation").ToString

                    ' Tooltips for the selected-item combo and for the print, save and email
                    ' buttons go through the ToolTipText helper. The earlier blocks for those
                    ' buttons set only Text, so nothing set above is replaced.
                    If Not objRows("TTCurrentSelectedItem") Is DBNull.Value Then ToolTipText(cboControls, objRows("TTCurrentSelectedItem").ToString)
                    If Not objRows("TTPrintFlyer") Is DBNull.Value Then ToolTipText(btnPrint, objRows("TTPrintFlyer").ToString)
                    If Not objRows("TTSaveTemplate") Is DBNull.Value Then ToolTipText(btnSave, objRows("TTSaveTemplate").ToString)

                    If Not objRows("TTEmailFlyer") Is DBNull.Value Then ToolTipText(btnEmail, objRows("TTEmailFlyer").ToString)
                    ' Both btnClose and btnCloseWindow take the close-program tooltip.
                    If Not objRows("TTCloseProgram") Is DBNull.Value Then
                        ToolTipText(btnClose, objRows("TTCloseProgram").ToString)
                        ToolTipText(btnCloseWindow, objRows("TTCloseProgram").ToString)
                    End If
                    If Not objRows("TTUploadFlyer") Is DBNull.Value Then ToolTipText(btnUpload, objRows("TTUploadFlyer").ToString)
                    ' The add-text, add-picture and remove buttons take their tooltip through
                    ' their own ToolTipText property rather than the helper.
                    If Not objRows("TTAddNewText") Is DBNull.Value Then btnAddtext.ToolTipText = objRows("TTAddNewText").ToString
                    If Not objRows("TTAddNewPicture") Is DBNull.Value Then btnImage.ToolTipText = objRows("TTAddNewPicture").ToString
                    If Not objRows("TTDeleteSelectedItem") Is DBNull.Value Then btnRemove.ToolTipText = objRows("TTDeleteSelectedItem").ToString
                    If Not objRows("TTMinimize") Is DBNull.Value Then ToolTipText(btnMinimize, objRows("TTMinimize").ToString)
                    ' btnIEditor takes its tooltip from TTEditSelectedPicture and its text from
                    ' ImageEditor, two separate keys.
                    If Not objRows("TTEditSelectedPicture") Is DBNull.Value Then btnIEditor.ToolTipText = objRows("TTEditSelectedPicture").ToString
                    If Not objRows("ImageEditor") Is DBNull.Value Then btnIEditor.Text = objRows("ImageEditor").ToString

                    ' Tooltips on the registration form use that form's own ToolTip1, not the main
                    ' form's.
                    If Not objRows("TTCopySerialNumber") Is DBNull.Value Then frmRegistration.ToolTip1.SetToolTip(frmRegistration.btnCopy, objRows("TTCopySerialNumber").ToString)
                    If Not objRows("TTCancelRegister") Is DBNull.Value Then frmRegistration.ToolTip1.SetToolTip(frmRegistration.btnCancel, objRows("TTCancelRegister").ToString)
                    ' The upload dialog's title is set here, and the registration mail-to value is
                    ' only stored.
                    If Not objRows("frmFTPUpload") Is DBNull.Value Then frmFTP.Text = objRows("frmFTPUpload").ToString
                    If Not objRows("mailToAddress") Is DBNull.Value Then LanguageKeyWords.RegmailToAddress = objRows("mailToAddress").ToString

                    If Not objRows("TTbtnRegister") Is DBNull.Value Then frmRegistration.ToolTip1.SetToolTip(frmRegistration.Register, objRows("TTbtnRegister").ToString)

                    ' The purchase, update and online-template addresses and the link-down text
                    ' are read per language row, so each language row can supply its own values
                    ' rather than fixed ones.
                    If Not objRows("PurchaseURL") Is DBNull.Value Then LanguageKeyWords.RegPurchaseURL = objRows("PurchaseURL").ToString
                    If Not objRows("UpdateURL") Is DBNull.Value Then LanguageKeyWords.strUpdateURL = objRows("UpdateURL").ToString
                    If Not objRows("OnlineTemplateURL") Is DBNull.Value Then LanguageKeyWords.strOnlineTemplateURL = objRows("OnlineTemplateURL").ToString
                    If Not objRows("LinkDown") Is DBNull.Value Then LanguageKeyWords.strLinkDown = objRows("LinkDown").ToString

                    ' The colour picker captions are only stored; nothing in this method shows
                    ' them.
                    If Not objRows("ColorPickerDialog") Is DBNull.Value Then LanguageKeyWords.ColorPickerDialog = objRows("ColorPickerDialog").ToString
                    If Not objRows("SelectColor") Is DBNull.Value Then LanguageKeyWords.SelectColor = objRows("SelectColor").ToString
                    If Not objRows("Selected") Is DBNull.Value Then LanguageKeyWords.Selected = objRows("Selected").ToString
                    If Not objRows("Original") Is DBNull.Value Then LanguageKeyWords.Original = objRows("Original").ToString
                    If Not objRows("ColorPicker") Is DBNull.Value Then LanguageKeyWords.ColorPicker = objRows("ColorPicker").ToString

                    ' The OK word sets the ticket dialog's OK button and is also kept in
                    ' LanguageKeyWords.btnOk.
                    If Not objRows("OKButton") Is DBNull.Value Then
                        dlgTicketNumber.OK_Button.Text = objRows("OKButton").ToString
                        LanguageKeyWords.btnOk = objRows("OKButton").ToString
                    End If
                    ' The language code is stored from the same row as the texts.
                    If Not objRows("LanguageCode") Is DBNull.Value Then LanguageKeyWords.LanguageCode = objRows("LanguageCode").ToString

                    ' Some of the wizard's data-source strings go straight onto
                    ' dlgDynamicTextWizard controls. Others are only stored, because the wizard's
                    ' browse button switches between them at the end of this row.
                    If Not objRows("objSelDataSource") Is DBNull.Value Then LanguageKeyWords.objSelDataSource = objRows("objSelDataSource").ToString

                    ' The existing-list text is both the radio button caption and the description
                    ' label, and it is also stored.
                    If Not objRows("objUseExistList") Is DBNull.Value Then
                        dlgDynamicTextWizard.rdbtnUseAnExistingList.Text = objRows("objUseExistList").ToString
                        dlgDynamicTextWizard.lblSelectedTypeDesc.Text = objRows("objUseExistList").ToString
                        LanguageKeyWords.objUseExistList = objRows("objUseExistList").ToString
                    End If
                    ' The browse and different-list captions are stored before the button logic at
                    ' the end of this row, which reads them back from LanguageKeyWords.
                    If Not objRows("objBrowse") Is DBNull.Value Then LanguageKeyWords.objBrowse = objRows("objBrowse").ToString
                    If Not objRows("objSelNameFromFile") Is DBNull.Value Then
                        dlgDynamicTextWizard.lblSelectedTypeDetail.Text = objRows("objSelNameFromFile").ToString
                        LanguageKeyWords.objSelNameFromFile = objRows("objSelNameFromFile").ToString
                    End If
                    If Not objRows("objSelDiffList") Is DBNull.Value Then LanguageKeyWords.objSelDiffList = objRows("objSelDiffList").ToString

                    If Not objRows("lblRecipients") Is DBNull.Value Then dlgDynamicTextWizard.lblRecipients.Text = objRows("lblRecipients").ToString


                    ' The contacts radio caption is shown and stored. The names and folder
                    ' captions are only stored, and the folder one is used by the button logic
                    ' below.
                    If Not objRows("objSelOutlookCont") Is DBNull.Value Then
                        dlgDynamicTextWizard.rdbtnSelectOutlookContacts.Text = objRows("objSelOutlookCont").ToString
                        LanguageKeyWords.objSelOutlookCont = objRows("objSelOutlookCont").ToString
                    End If
                    If Not objRows("objSelOutlookNames") Is DBNull.Value Then LanguageKeyWords.objSelOutlookNames = objRows("objSelOutlookNames").ToString
                    If Not objRows("objSelContactFolder") Is DBNull.Value Then LanguageKeyWords.objSelContactFolder = objRows("objSelContactFolder").ToString

                    If Not objRows("btnEditRecipientList") Is DBNull.Value Then dlgDynamicTextWizard.btnEditRecipientList.Text = objRows("btnEditRecipientList").ToString


                    ' The wizard's one button has three captions. With the existing-list option
                    ' checked and no description, it shows the browse caption. With a description,
                    ' it offers a different list, and with the other option it asks for a contacts
                    ' folder. Each branch sets Tag to a fixed English string, so the Tag stays the
                    ' same across languages while Text changes. A DBNull key in this row leaves
                    ' whatever LanguageKeyWords already held.
                    If dlgDynamicTextWizard.rdbtnUseAnExistingList.Checked = True Then
                        ' An empty lblDataDesc selects the browse caption. Any other text, even a
                        ' single space, selects the different-list caption.
                        If (dlgDynamicTextWizard.lblDataDesc.Text = "") Then
                            dlgDynamicTextWizard.btnBrowseOrChoose.Text = LanguageKeyWords.objBrowse
                            dlgDynamicTextWizard.btnBrowseOrChoose.Tag = "Browse"

                        Else
                            dlgDynamicTextWizard.btnBrowseOrChoose.Text = LanguageKeyWords.objSelDiffList
                            dlgDynamicTextWizard.btnBrowseOrChoose.Tag = "Select a different list..."
                        End If

                    Else


                        ' This branch runs whenever the existing-list radio button is unchecked,
                        ' whatever lblDataDesc holds.
                        dlgDynamicTextWizard.btnBrowseOrChoose.Text = LanguageKeyWords.objSelContactFolder
                        dlgDynamicTextWizard.btnBrowseOrChoose.Tag = "Choose Contacts Folder"

                    End If

                    ' The ticket-number dialog labels for sample text, prefix, number pattern,
                    ' postfix, start number, increment and copy count each take one key.
                    If Not objRows("lblSampleText") Is DBNull.Value Then dlgTicketNumber.lblSampleText.Text = objRows("lblSampleText").ToString
                    If Not objRows("lblPrefix") Is DBNull.Value Then dlgTicketNumber.lblPrefix.Text = objRows("lblPrefix").ToString
                    If Not objRows("lblNumberPattern") Is DBNull.Value Then dlgTicketNumber.lblNumberPattern.Text = objRows("lblNumberPattern").ToString
                    If Not objRows("lblPostfix") Is DBNull.Value Then dlgTicketNumber.lblPostfix.Text = objRows("lblPostfix").ToString
                    If Not objRows("lblStartNumber") Is DBNull.Value Then dlgTicketNumber.lblStartNumber.Text = objRows("lblStartNumber").ToString
                    If Not objRows("lblIncrement") Is DBNull.Value Then dlgTicketNumber.lblIncrement.Text = objRows("lblIncrement").ToString
                    If Not objRows("lblNoOfCopies") Is DBNull.Value Then dlgTicketNumber.lblNoOfCopies.Text = objRows("lblNoOfCopies").ToString

                    ' These store the message texts for image-property errors, update confirmation
                    ' and translation confirmation.
                    If Not objRows("ImagePropertyShowError") Is DBNull.Value Then LanguageKeyWords.ImagePropertyShowError = objRows("ImagePropertyShowError").ToString
                    If Not objRows("UpdateChangesConfirmation") Is DBNull.Value Then LanguageKeyWords.UpdateChangesConfirmation = objRows("UpdateChangesConfirmation").ToString

                    If Not objRows("msgTranslateConfirmation") Is DBNull.Value Then LanguageKeyWords.msgTranslateConfirmation = objRows("msgTranslateConfirmation").ToString

                    ' The wizard's data-field label is set here, followed by stored messages for
                    ' an already-open file and for blank layers.
                    If Not objRows("lblSelectDataFieldtoAdd") Is DBNull.Value Then dlgDynamicTextWizard.lblSelectDataFieldtoAdd.Text = objRows("lblSelectDataFieldtoAdd").ToString
                    If Not objRows("msgFileISAlreadyOpen") Is DBNull.Value Then LanguageKeyWords.msgFileISAlreadyOpen = objRows("msgFileISAlreadyOpen").ToString
                    If Not objRows("msgBlankLayer") Is DBNull.Value Then LanguageKeyWords.msgBlankLayer = objRows("msgBlankLayer").ToString
                    If Not objRows("msgBlankLayerName") Is DBNull.Value Then LanguageKeyWords.msgBlankLayerName = objRows("msgBlankLayerName").ToString


                    ' These two texts pass through String.Format with Environment.NewLine as
                    ' argument 0, so a {0} in the translation becomes a line break and the file
                    ' can hold multi-line text on one line. A brace that is not a valid format
                    ' item makes String.Format throw.
                    If Not objRows("msgLogOff") Is DBNull.Value Then dlgLogOff.lblShortMessage.Text = String.Format(objRows("msgLogOff"), System.Environment.NewLine)
                    If Not objRows("msgSaveUnSafeFiles") Is DBNull.Value Then dlgLogOff.lblDetailMessage.Text = String.Format(objRows("msgSaveUnSafeFiles"), System.Environment.NewLine)
                    ' The screen-resolution and DPI-change messages are stored, not shown here.
                    If Not objRows("msgScreenRes") Is DBNull.Value Then LanguageKeyWords.msgScreenRes = objRows("msgScreenRes").ToString
                    If Not objRows("msgChangeDPI") Is DBNull.Value Then LanguageKeyWords.msgChangeDPI = objRows("msgChangeDPI").ToString
                    If Not objRows("msgChangeDPIdetail") Is DBNull.Value Then LanguageKeyWords.msgChangeDPIdetail = objRows("msgChangeDPIdetail").ToString


                    ' The page-count prefix is stored and the print page label is rebuilt at once,
                    ' so the label switches language without waiting for a page change. With a
                    ' prefix of Page and counters 2 and 5, it reads Page 2 / 5. The counters are
                    ' only read.
                    If Not objRows("lblPageCount") Is DBNull.Value Then
                        LanguageKeyWords.strPageCountlbl = objRows("lblPageCount").ToString

                        lblPrintPageCount.Text = LanguageKeyWords.strPageCountlbl & CurrentPrintPage.ToString & " / " & TotalPrintPage.ToString

                    End If


                    ' The ticket-number dialog title and the stored string share one value.
                    If Not objRows("TicketNumber") Is DBNull.Value Then

                        dlgTicketNumber.Text = objRows("TicketNumber").ToString
                        LanguageKeyWords.strTicketNumber = objRows("TicketNumber").ToString

                    End If


                    ' The title of dlgDynamicTextWizard and the stored database-field string share
                    ' one value.
                    If Not objRows("DatabaseField") Is DBNull.Value Then

                        dlgDynamicTextWizard.Text = objRows("DatabaseField").ToString
                        LanguageKeyWords.strDBField = objRows("DatabaseField").ToString
                    End If

                    ' The maximize menu caption is set here, and next the logo's tooltip is set
                    ' through ToolTip1 from the MainMenu key.
                    If Not objRows("MaximizeWindow") Is DBNull.Value Then mnuMaximize.Text = objRows("MaximizeWindow").ToString

                    If Not objRows("MainMenu") Is DBNull.Value Then ToolTip1.SetToolTip(PicLogo, objRows("MainMenu").ToString)


                    ' The save-password check box on the upload dialog is the last key applied for
                    ' a matching row.
                    If Not objRows("SavePassword") Is DBNull.Value Then
                        frmFTP.chkSavePassword.Text = objRows("SavePassword").ToString
                    End If


                End If

            Next
        End If
        ' This runs on both paths, whether or not the file was found, because the DataSet was
        ' created before the existence check.
        oAppLanguage.Dispose()
        oAppLanguage = Nothing
    End Sub

#End Region

End Class
