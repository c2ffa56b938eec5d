' Edits the text and image effects on the flyer being designed on the main form. Each text-effect
' handler sets bUpdateText to True, calls EnhanceText and sets it back to False, so EnhanceText
' rebuilds the selected text control instead of adding a new one. EnhanceText packs the current
' effect controls into a 16-slot string array and hands it to CreateTextControl_New. The image
' handlers write width, color and direction into the shared arr array, then call FindParentCtrl
' and the effect procedures. They reload the selected picture from its ImageLocation file and run
' it through ImageEffects.
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Drawing.Text
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Web.Services

Imports System.Diagnostics.Process
Imports System.Runtime.ExceptionServices
Imports System.Security


Imports TorraToControlLib.ImageMemoryStream

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form


    '***************************************************************************************
    'Description: Function to enhance text on a flyer by applying values from effects group
    '               on the main form. Call by updatetext_keydown, showing value for current
    '               control and also after creating new control. 
    'Parameters: TextType: is used for type of text enhancement (used in tag)
    '            ExtendedProperties: is depricated - was initially used for pixel counting proportional
    '               differnce between different sized flyers
    'Returns:    N/A - sub
    'Notes:      N/A
    '***************************************************************************************
    Public Sub EnhanceText(Optional ByVal TextType As String = "Text", Optional ByVal ExtendedProperties As String = "")

        ' Ensure there is a picture box selected
        If bUpdateText And CurPicturebox Is Nothing Then Exit Sub

        ' Check if Load text values currently running
        If bTextValuesLoading = True Then Exit Sub

        ' Apply text style & enhancements to PictureBoxEx Tag Property
        ' this property is then used in all enhancement procedures
        Dim tagData(15) As String
        ' The early exits above mean that in update mode a selected control is required, and that
        ' handlers raised while bTextValuesLoading is set do nothing, so loading values into the
        ' controls does not rebuild the text.
        Try
            tagData(0) = ChkTextOutline.CheckState ' Text Outline Enabled?
            ' An unnamed opaque color has a Name that is its ARGB hex string, such as "ff123456",
            ' and is stored as "18,52,86". A known color such as Black is stored by its name,
            ' "Black". The same rule is used for every color slot.
            tagData(1) = If(btnTextOutlineColor.BackColor.Name.StartsWith("ff"), btnTextOutlineColor.BackColor.R & "," & btnTextOutlineColor.BackColor.G & "," & btnTextOutlineColor.BackColor.B, btnTextOutlineColor.BackColor.Name) ' Text Outline Color
            tagData(2) = txtTextShadow.Text ' Text Shadow Width
            tagData(3) = If(btnTextShadowColor.BackColor.Name.StartsWith("ff"), btnTextShadowColor.BackColor.R & "," & btnTextShadowColor.BackColor.G & "," & btnTextShadowColor.BackColor.B, btnTextShadowColor.BackColor.Name) ' Text Shadow Color
            If rdoTextTopLeft.Checked = True Then
                ' Slot 4 codes the shadow direction as 1 to 4. If none of these four radios is
                ' checked, for example when rdoButtonMiddle is, the slot stays Nothing.
                tagData(4) = 1 ' Text shadow Direction
            ElseIf rdoTextbottomLeft.Checked = True Then
                tagData(4) = 2
            ElseIf rdoTextTopRight.Checked = True Then
                tagData(4) = 3
            ElseIf rdoTextbottomRight.Checked = True Then
                tagData(4) = 4
            End If
            ' Width, rotation and font size are copied as raw text. They are checked only by the
            ' KeyDown and LostFocus handlers of their own boxes.
            tagData(5) = txtTextRotate.Text ' Text Rotation

            ' A new control takes its text from txtText, while an update takes it from
            ' txtUpdateText. Only new controls are refused when the text is blank.
            If bUpdateText = False Then
                tagData(6) = txtText.Text 'Text: will be in control.text
                If Trim(txtText.Text) = "" Then
                    MessageBox.Show(LanguageKeyWords.msgEnterSomeText, "Text", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    ' Exit Sub here is inside the Try, so the Finally block still clears tagData.
                    Exit Sub ' User forgot to enter any text!!
                End If
            Else
                tagData(6) = txtUpdateText.Text ' update textbox used by slider to see effects update in real time.
            End If

            tagData(7) = cmbFontName.Text ' Font Name
            tagData(8) = cmbStyle.Text ' Font Style
            tagData(9) = cboSize.Text ' Font Size

            If rdoLeftAlign.Checked = True Then
                tagData(10) = "Left" 'Text Alignment - Textbox1
            ElseIf rdoCenterAlign.Checked = True Then
                tagData(10) = "Center"
            ElseIf rdoRightAlign.Checked = True Then
                tagData(10) = "Right"
            End If

            tagData(11) = If(TextColor.Name.StartsWith("ff"), TextColor.R & "," & TextColor.G & "," & TextColor.B, TextColor.Name) ' Text Color

            ' NewTextCtrl is set only around the call in btnAddtext_Click. There the name is built
            ' from the counter, for example "Text3" when lblCount is 3. Otherwise the name is the
            ' item chosen in cboControls.
            If NewTextCtrl = True Then
                tagData(12) = "Text" & lblCount
            Else
                tagData(12) = cboControls.SelectedItem ' Textbox Name to be used
            End If

            ' tagData 13 = Text Type, 14 = Extended Properties

            'lets save!
            ChangeOccurred = True ' used when closing form to see if user action required

            ' The create path stores the caller's TextType and ExtendedProperties. It places a 200
            ' by 200 transparent control named "label" plus the counter at the centre of
            ' PicPrintShotcut.
            If bUpdateText = False Then ' update = true, we are simply updating control effects
                ' not creating new text control
                tagData(13) = TextType
                tagData(14) = ExtendedProperties
                ' lets create a text control
                CreateTextControl_New("label" & lblCount, PicPrintShotcut.Width / 2, PicPrintShotcut.Height / 2, 200, 200, Color.Transparent.Name, _
                                      "", 0, "1", True, True, tagData)
                ' The counter is raised only after creation, so the next new label and its text
                ' name both get the next number.
                lblCount = lblCount + 1 ' next flyer date label number
            ElseIf (CurPicturebox IsNot Nothing) Then
                ' Only "Database Field" and "Ticket Number" replace the stored type on update. Any
                ' other call, including the default "Text", keeps slots 13 and 14 from the current
                ' control's Tag, so a restyle does not lose what kind of text it is.
                If TextType = "Database Field" Or TextType = "Ticket Number" Then
                    tagData(13) = TextType
                    tagData(14) = ExtendedProperties
                Else
                    tagData(13) = CurPicturebox.Tag(13)
                    tagData(14) = CurPicturebox.Tag(14)
                End If
                ' The update path reuses the current control's name, so CreateTextControl_New
                ' receives that existing name with False as its last flag, where the create path
                ' passes True.
                CreateTextControl_New(CurPicturebox.Name, PicPrintShotcut.Left + 10, PicPrintShotcut.Top + 10, txtText.Text.Length, txtText.Height, _
                                      Color.Transparent.Name, "", 0, "1", True, False, tagData)
            End If

        Catch ex As Exception
            ' The Catch returns to the caller, but bUpdateText is still reset by the handler that
            ' set it, because that reset follows the call.
            MessageBox.Show(ex.Message, "Easy Flyer Creator EFC310", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        Finally
            tagData = Nothing
        End Try


    End Sub
    ' Reset Text component
    Private Sub ResetTextProperties()

        ' Rotation and shadow are cleared both on the trackbars and in their text boxes, since
        ' EnhanceText reads the text boxes, not the trackbars.
        TrackTextRotate.Value = 0
        txtTextRotate.Text = 0
        TrackTextShadow.Value = 0
        txtTextShadow.Text = 0
        txtUpdateText.Text = ""
        ChkTextOutline.Checked = False

        TextColor = Color.Black 'Text Color - Textbox1.forecolor
        btnTextOutlineColor.BackColor = Color.Black
        btnTextShadowColor.BackColor = Color.Black
        btnTextForeColor.BackColor = Color.Black

        ' Checking rdoButtonMiddle raises its CheckedChanged handler, which zeroes the shadow
        ' again and checks rdoTextbottomRight. That change raises the bottom-right handler, which
        ' calls EnhanceText in update mode.
        rdoButtonMiddle.Checked = True
        ' Setting SelectedIndex on the font, style and size lists raises their
        ' SelectedIndexChanged handlers whenever the index actually changes, and each of those
        ' calls EnhanceText.
        cmbFontName.SelectedIndex = 0
        cmbStyle.SelectedIndex = 0
        cboSize.SelectedIndex = 0

    End Sub
    ' Update text box & add text to flyer and apply effects
    Private Sub txtUpdateText_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtUpdateText.KeyDown

        ' Key value 13 is Enter. The text is applied only when a font size is present, because the
        ' size is one of the values packed by EnhanceText.
        If e.KeyValue = 13 Then
            If cboSize.Text <> "" Then ' Ensure Font size selected
                bUpdateText = True
                EnhanceText()
                bUpdateText = False
            End If
        End If

    End Sub
    ' Add text
    Private Sub btnAddtext_Click(sender As System.Object, e As System.EventArgs) Handles btnAddtext.Click

        ' Add Text Here
        txtText.Text = "Add Your Text"
        ' NewTextCtrl tells EnhanceText to name the control from lblCount rather than from the
        ' cboControls selection. It is cleared straight after, so later updates go back to the
        ' selection.
        NewTextCtrl = True
        EnhanceText()
        NewTextCtrl = False
        ' The effect groups are enabled once a text item exists, and the last item in cboControls
        ' is then selected.
        If GrpImgEnhance.Enabled = False Then GrpImgEnhance.Enabled = True
        If GrpText.Enabled = False Then GrpText.Enabled = True
        cboControls.SelectedIndex = cboControls.Items.Count - 1

    End Sub
    ''' <summary>
    ''' Each font, style and size change rebuilds the selected text control in update mode. Empty
    ''' selections are skipped.
    ''' </summary>
    Private Sub cmbFontName_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbFontName.SelectedIndexChanged

        If cmbFontName.Text <> "" Then ' Ensure value selected
            bUpdateText = True
            EnhanceText()
            bUpdateText = False
        End If

    End Sub
    Private Sub cmbStyle_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbStyle.SelectedIndexChanged

        If cmbStyle.Text <> "" Then ' Ensure value selected
            bUpdateText = True
            EnhanceText()
            bUpdateText = False
        End If

    End Sub
    ''' <summary>
    ''' CheckedChanged is raised both for the radio being checked and for the one being cleared. A
    ''' direction switch within a group can therefore rebuild the text twice, and the last call
    ''' reads the final radio state.
    ''' </summary>
    Private Sub rdoTextTopRight_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rdoTextTopRight.CheckedChanged

        bUpdateText = True
        EnhanceText()
        bUpdateText = False

    End Sub
    Private Sub rdoTextbottomRight_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rdoTextbottomRight.CheckedChanged

        bUpdateText = True
        EnhanceText()
        bUpdateText = False

    End Sub
    Private Sub rdoTextTopLeft_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rdoTextTopLeft.CheckedChanged

        bUpdateText = True
        EnhanceText()
        bUpdateText = False

    End Sub
    Private Sub rdoTextbottomLeft_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rdoTextbottomLeft.CheckedChanged

        bUpdateText = True
        EnhanceText()
        bUpdateText = False

    End Sub
    ''' <summary>
    ''' Choosing the middle position sets the shadow width to 0 and makes bottom-right the direction
    ''' that takes effect when a shadow is next applied.
    ''' </summary>
    Private Sub rdoButtonMiddle_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rdoButtonMiddle.CheckedChanged

        ' reset text shadow
        TrackTextShadow.Value = 0
        txtTextShadow.Text = 0
        rdoTextbottomRight.Checked = True ' Set shadow default direction

    End Sub
    Private Sub cboSize_KeyDown(sender As Object, e As KeyEventArgs) Handles cboSize.KeyDown

        ' Moving focus to the color button raises cboSize.LostFocus, so Enter runs the same size
        ' validation as leaving the box.
        If e.KeyValue = Keys.Enter Then
            btnTextForeColor.Focus()
        End If

    End Sub
    Private Sub cboSize_LostFocus(sender As Object, e As EventArgs) Handles cboSize.LostFocus

        ' Text Size
        If cboSize.Text <> "" And IsNumeric(cboSize.Text) Then
            ' Accepted sizes are 1 to 1000, compared after converting the text to a number. For
            ' example "1500" shows the error and restores intTextSizeVal, while "12" is applied
            ' and becomes the new intTextSizeVal.
            If cboSize.Text < 1 Or cboSize.Text > 1000 Then
                MessageBox.Show(LanguageKeyWords.msgNumber, "Text Font Size", MessageBoxButtons.OK, MessageBoxIcon.Error)
                cboSize.Text = intTextSizeVal
            Else
                bUpdateText = True
                EnhanceText()
                bUpdateText = False
                intTextSizeVal = cboSize.Text
            End If
        Else
            ' Blank or non-numeric text, such as "abc", is put back to the last accepted size
            ' before the message is shown.
            cboSize.Text = intTextSizeVal
            MessageBox.Show(LanguageKeyWords.msgInvalidNumber, "Text Font Size", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

    End Sub
    Private Sub cboSize_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboSize.SelectedIndexChanged
        If cboSize.Text <> "" Then ' Ensure value selected
            bUpdateText = True
            EnhanceText()
            bUpdateText = False
        End If
    End Sub
    Private Sub btnTextForeColor_Click(sender As System.Object, e As System.EventArgs) Handles btnTextForeColor.Click

        ' SelectColor changes the button's BackColor in place. TextColor is then copied from the
        ' button because EnhanceText reads TextColor for the text fill, not the button.
        SelectColor(sender)
        TextColor = btnTextForeColor.BackColor
        bUpdateText = True
        EnhanceText()
        bUpdateText = False

    End Sub
    Private Sub btnTextOutlineColor_Click(sender As System.Object, e As System.EventArgs) Handles btnTextOutlineColor.Click

        ' The outline and shadow buttons need no copy, as EnhanceText reads their BackColor
        ' directly.
        SelectColor(sender)
        bUpdateText = True
        EnhanceText()
        bUpdateText = False

    End Sub
    Private Sub btnTextShadowColor_Click(sender As System.Object, e As System.EventArgs) Handles btnTextShadowColor.Click

        SelectColor(sender)
        bUpdateText = True
        EnhanceText()
        bUpdateText = False

    End Sub
    ''' <summary>
    ''' The picker is modal and starts from the control's current BackColor. Cancel restores the
    ''' color held before the dialog, so only OK changes it.
    ''' </summary>
    Private Sub SelectColor(ByRef ctrl As Control)
        Try

            ' Show color dialog for user to select a color. 
            ' Then set the control background to the new color

            Dim oldColor = ctrl.BackColor
            Dim ColorPicker As New ColorPicker.cp

            ColorPicker.StartPosition = FormStartPosition.CenterScreen
            ColorPicker.HeaderText = LanguageKeyWords.ColorPickerDialog
            ColorPicker.DialogLabel = LanguageKeyWords.SelectColor
            ColorPicker.SelectedColorLabelCaption = LanguageKeyWords.Selected
            ColorPicker.OriginalColorLabelCaption = LanguageKeyWords.Original
            ColorPicker.btnOkCaption = LanguageKeyWords.btnOk
            ColorPicker.btnCancelCaption = LanguageKeyWords.btnCancelCaption
            ColorPicker.btnColorPickerCaption = LanguageKeyWords.ColorPicker
            ColorPicker.RGB = ctrl.BackColor
            ColorPicker.ShowDialog()

            If ColorPicker.DialogResult = DialogResult.OK Then
                ctrl.BackColor = ColorPicker.RGB
            Else
                ctrl.BackColor = oldColor
            End If
            ColorPicker.Dispose()

            ' ChangeOccurred is set even when the dialog is cancelled.
            ChangeOccurred = True ' used when closing form to see if user action required
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Easy Flyer Creator EFC337", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try


    End Sub
    Private Sub ChkTextOutline_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles ChkTextOutline.CheckedChanged

        'Text Outline
        bUpdateText = True
        EnhanceText()
        bUpdateText = False

    End Sub
    ''' <summary>
    ''' The trackbars apply the effect on MouseUp only. Scroll just mirrors the value into the text
    ''' box, so the text is not rebuilt for every step of a drag.
    ''' </summary>
    Private Sub TrackTextShadow_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles TrackTextShadow.MouseUp

        bUpdateText = True
        EnhanceText()
        bUpdateText = False

    End Sub
    Private Sub TrackTextShadow_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackTextShadow.Scroll

        txtTextShadow.Text = TrackTextShadow.Value()

    End Sub
    Private Sub TrackTextRotate_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles TrackTextRotate.MouseUp

        bUpdateText = True
        EnhanceText()
        bUpdateText = False

    End Sub
    Private Sub TrackTextRotate_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackTextRotate.Scroll

        'gets the value from the trackbar and display it in txtrotate

        txtTextRotate.Text = TrackTextRotate.Value()

    End Sub
    Private Sub txtTextShadow_KeyDown(sender As Object, e As KeyEventArgs) Handles txtTextShadow.KeyDown

        If e.KeyValue = Keys.Enter Then

            If IsNumeric(txtTextShadow.Text) Then

                ' The bounds are widened by one on each side so that, for whole numbers, the test
                ' accepts Minimum through Maximum inclusive. For example, with Maximum 20 the
                ' value "20" is accepted and "21" is refused. Non-numeric text does nothing on
                ' Enter.
                If txtTextShadow.Text > (TrackTextShadow.Minimum - 1) And txtTextShadow.Text < (TrackTextShadow.Maximum + 1) Then
                    TrackTextShadow.Value() = txtTextShadow.Text

                    bUpdateText = True
                    EnhanceText()
                    bUpdateText = False
                Else
                    MessageBox.Show(LanguageKeyWords.msgInvalidValue, "Text Shadow", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    txtTextShadow.Text = TrackTextShadow.Value()
                End If

            End If

        End If

    End Sub
    Private Sub txtTextRotate_KeyDown(sender As Object, e As KeyEventArgs) Handles txtTextRotate.KeyDown

        If e.KeyValue = Keys.Enter Then
            ' Enter reuses the LostFocus validation, passing Nothing for the event arguments,
            ' which that handler does not read.
            txtTextRotate_LostFocus(sender, Nothing)
        End If

    End Sub
    Private Sub txtTextRotate_LostFocus(sender As Object, e As EventArgs) Handles txtTextRotate.LostFocus

        'checks the value for the rotation if its not within range it will set it back to the last known value 
        'otherwise it will update the trackbar. 

        If IsNumeric(txtTextRotate.Text) Then
            If txtTextRotate.Text > (TrackTextRotate.Minimum - 1) And txtTextRotate.Text < (TrackTextRotate.Maximum + 1) Then
                TrackTextRotate.Value() = txtTextRotate.Text
                bUpdateText = True
                EnhanceText()
                bUpdateText = False
            Else
                MessageBox.Show(LanguageKeyWords.msgInvalidValue, "Text Rotation", MessageBoxButtons.OK, MessageBoxIcon.Information)
                txtTextRotate.Text = TrackTextRotate.Value()
            End If
        Else
            ' Non-numeric rotation text is reset to 0 without moving the trackbar or rebuilding
            ' the text.
            txtTextRotate.Text = 0
        End If

    End Sub
    Private Sub TrackImgOutline_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles TrackImgOutline.MouseUp

        SetImgOutline()

    End Sub
    Private Sub TrackImgOutline_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackImgOutline.Scroll

        ' Only a zero width acts during the drag. It removes and disposes the "<name>_Border"
        ' control from PicPrintShotcut so the border disappears at once. Other widths wait for
        ' MouseUp and SetImgOutline.
        txtImgOutlineWidth.Text = TrackImgOutline.Value()
        ' if value = 0 The remove border effects
        If TrackImgOutline.Value = 0 Then
            If CurPicturebox IsNot Nothing Then ' Picturebox is selected
                Dim ExCtrl = PicPrintShotcut.Controls.Find(CurPicturebox.Name & "_Border", True)
                If ExCtrl.Length > 0 Then  ' check for an existing border control
                    Dim CurCtrl As PictureBoxEx = ExCtrl(0)
                    PicPrintShotcut.Controls.Remove(CurCtrl)
                    CurCtrl.Dispose()
                    PicPrintShotcut.Refresh()
                End If
            End If
        End If

    End Sub
    Private Sub SetImgShadow()

        Try
            ChangeOccurred = True ' used when closing form to see if user action required
            ' arr holds the image effect settings that the effect procedures share. Slots 2 to 4
            ' are filled here; slots 0 and 1 are filled by SetImgOutline.
            arr(2) = txtImgShadowWidth.Text

            If rdoImgLeftTop.Checked = True Then
                ' Image shadow directions use 1 to 3 for the other corners and "0" for
                ' right-bottom. This differs from the 1 to 4 codes used for text.
                arr(4) = "1" 'Image shadow Direction
            ElseIf rdoImgLeftBottom.Checked = True Then
                arr(4) = "2"
            ElseIf rdoImgRightTop.Checked = True Then
                arr(4) = "3"
            ElseIf rdoImgRightBottom.Checked = True Then
                arr(4) = "0" 'default
            End If

            arr(3) = If(btnImgShadowColor.BackColor.Name.StartsWith("ff"), btnImgShadowColor.BackColor.R & "," & btnImgShadowColor.BackColor.G & "," & _
                         btnImgShadowColor.BackColor.B, btnImgShadowColor.BackColor.Name)

            FindParentCtrl()

            If CurPicturebox IsNot Nothing Then ' Picturebox is selected
                ' The shadow effect gets the image currently shown. The picture is then reloaded
                ' from its file so ImageEffects starts from the file's pixels rather than the
                ' already-processed image.
                ImageShadowEffect(CurPicturebox.Image)

                If CurPicturebox.ImageLocation IsNot Nothing Then
                    If IO.File.Exists(CurPicturebox.ImageLocation) Then

                        Dim fs As New IO.FileStream(CurPicturebox.ImageLocation, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.Read)
                        ' The pixels are copied, so the picture does not depend on the stream closed below.
                        Dim ImageFile As Bitmap = BitmapCopy(fs)
                        Dim img As Image = ImageFile
                        fs.Close()

                        If Not (img Is Nothing) Then
                            CurPicturebox.Image = ImageEffects(img)
                        End If
                        img = Nothing
                    End If
                End If
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Easy Flyer Creator EFC338", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End Try

    End Sub
    Private Sub TrackImgShadow_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles TrackImgShadow.MouseUp

        SetImgShadow()

    End Sub
    Private Sub TrackImgShadow_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackImgShadow.Scroll

        txtImgShadowWidth.Text = TrackImgShadow.Value()
        If TrackImgShadow.Value = 0 Then
            ' A zero shadow width reuses the centre-radio handler during the drag instead of
            ' waiting for MouseUp.
            rdoImgCenter_CheckedChanged(sender, e)
        End If

    End Sub
    Private Sub TrackImgRotation_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles TrackImgRotation.MouseUp

        ChangeOccurred = True ' used when closing form to see if user action required
        If CurPicturebox IsNot Nothing Then
            FindParentCtrl()
            If CurPicturebox.ImageLocation IsNot Nothing Then
                If IO.File.Exists(CurPicturebox.ImageLocation) Then

                    Dim fs As New IO.FileStream(CurPicturebox.ImageLocation, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.Read)
                    Dim ImageFile As Bitmap = New Bitmap(fs)
                    Dim img As Image = ImageFile
                    fs.Close()

                    If Not (img Is Nothing) Then
                        ' The rotation is applied through ImageEffects on a fresh copy of the file
                        ' image, so repeated rotations do not stack on the displayed result.
                        CurPicturebox.Image = ImageEffects(img)
                    End If
                    img = Nothing
                End If
            End If

            ' When the rotation is back to 0, any existing border or shade control found by name
            ' anywhere on the form is rebuilt.
            If TrackImgRotation.Value = 0 Then
                If Me.Controls.Find(CurPicturebox.Name & "_Border", True).Length > 0 Then
                    ImageBorderEffect()
                End If
                If Me.Controls.Find(CurPicturebox.Name & "_Shade", True).Length > 0 Then
                    ImageShadowEffect(CurPicturebox.Image)
                End If
            End If
        Else
            ' Without a selected picture, rotation only shows a message. ChangeOccurred has
            ' already been set above by then.
            MessageBox.Show(LanguageKeyWords.msgNoItemSelected, "Easy Flyer Creator", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

    End Sub
    Private Sub TrackImgRotation_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackImgRotation.Scroll

        ' The positions -3 and 3 are snapped to 0. For example, a drag that ends at 3 shows 0 and
        ' applies no rotation.
        If TrackImgRotation.Value = -3 Or TrackImgRotation.Value = 3 Then TrackImgRotation.Value = 0
        txtImgRotationWidth.Text = TrackImgRotation.Value

    End Sub
    Private Sub txtImgOutlineWidth_KeyDown(sender As Object, e As KeyEventArgs) Handles txtImgOutlineWidth.KeyDown

        If e.KeyValue = Keys.Enter Then
            ' Enter only moves focus to the trackbar. SetImgOutline reads the typed width from
            ' this box the next time it runs, on a trackbar MouseUp or a color click.
            TrackImgOutline.Focus()
        End If

    End Sub
    Private Sub SetImgOutline()

        Try
            ChangeOccurred = True ' used when closing form to see if user action required
            arr(0) = txtImgOutlineWidth.Text
            arr(1) = If(btnImgOutLineColor.BackColor.Name.StartsWith("ff"), btnImgOutLineColor.BackColor.R & "," & btnImgOutLineColor.BackColor.G & "," & _
                         btnImgOutLineColor.BackColor.B, btnImgOutLineColor.BackColor.Name)

            FindParentCtrl()

            If CurPicturebox IsNot Nothing Then ' Picturebox is selected
                ' The border effect runs first. The picture is then rebuilt from its file through
                ' ImageEffects, in the same way as SetImgShadow.
                ImageBorderEffect()
                If CurPicturebox.ImageLocation IsNot Nothing Then
                    If IO.File.Exists(CurPicturebox.ImageLocation) Then

                        Dim fs As New IO.FileStream(CurPicturebox.ImageLocation, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.Read)
                        ' The pixels are copied, so the picture does not depend on the stream closed below.
                        Dim ImageFile As Bitmap = BitmapCopy(fs)
                        Dim img As Image = ImageFile
                        fs.Close()

                        If Not (img Is Nothing) Then
                            CurPicturebox.Image = ImageEffects(img)
                        End If
                        img = Nothing
                    End If
                End If
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Easy Flyer Creator EFC339", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End Try

    End Sub
    Private Sub txtImgShadowWidth_KeyDown(sender As Object, e As KeyEventArgs) Handles txtImgShadowWidth.KeyDown

        If e.KeyValue = Keys.Enter Then
            TrackImgShadow.Focus()
        End If

    End Sub
    Private Sub txtImgRotationWidth_KeyDown(sender As Object, e As KeyEventArgs) Handles txtImgRotationWidth.KeyDown

        If e.KeyValue = Keys.Enter Then
            TrackImgRotation.Focus()
        End If

    End Sub
    Private Sub btnImgOutLineColor_Click(sender As System.Object, e As System.EventArgs) Handles btnImgOutLineColor.Click

        ' Border Color selection
        SelectColor(sender)
        ' The MouseUp handlers do not read their event arguments, so it does not matter whether
        ' the cast yields Nothing. The call simply reapplies the outline with the new color.
        TrackImgOutline_MouseUp(sender, TryCast(e, MouseEventArgs))

    End Sub
    Private Sub btnImgShadowColor_Click(sender As System.Object, e As System.EventArgs) Handles btnImgShadowColor.Click

        ' Shadow Color selection
        SelectColor(sender)
        ' Reapplies the shadow with the newly chosen color through the same path as releasing the
        ' shadow trackbar.
        TrackImgShadow_MouseUp(sender, TryCast(e, MouseEventArgs))

    End Sub
    Private Sub rdoImgLeftTop_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rdoImgLeftTop.CheckedChanged

        ' Direction changes are passed to SetImgShadowDirection rather than to SetImgShadow
        ' directly.
        SetImgShadowDirection()

    End Sub
End Class
