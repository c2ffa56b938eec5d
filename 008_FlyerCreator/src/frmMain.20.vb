Option Explicit On
Imports System.Runtime.InteropServices
Imports System.IO
Imports System.Deployment
Imports System.Data.SqlClient
Imports System.Web
Imports System.Web.Mail
Imports System.Drawing.Drawing2D
Imports itextsharp
Imports PrinterProperties
Imports FlyerCreator.Native
Imports FlyerCreator.clsRegistry
Imports FlyerCreator.Win32API

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Picureboxes Handling Events"


    Private Sub PicPrintShotcut_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PicPrintShotcut.DragDrop
        ' Only the first dropped file is used. Its lowercased extension counts as supported if it
        ' appears anywhere in the SupportedImages string.
        Dim blnOK As Boolean = SupportedImages.Contains(Path.GetExtension(CType(e.Data.GetData(DataFormats.FileDrop), Array).GetValue(0).ToString.ToLower()))
        Dim strFilePath As String
        If blnOK Then
            AddPicture(CType(e.Data.GetData(DataFormats.FileDrop), Array).GetValue(0).ToString, True, "Picture", "")
        Else
            blnOK = SupportedVideos.Contains(Path.GetExtension(CType(e.Data.GetData(DataFormats.FileDrop), Array).GetValue(0).ToString.ToLower()))
            If blnOK Then
                Try
                    strFilePath = Application.StartupPath & "/Player/Player.exe"
                    ' Player gets the quoted video path, the DPI and the language, separated by
                    ' "|". The form stays minimized and blocked until Player exits. A frame is
                    ' added only if Player.png exists afterwards.
                    Dim oProcess As Diagnostics.Process = Diagnostics.Process.Start(strFilePath, """" & CType(e.Data.GetData(DataFormats.FileDrop), Array).GetValue(0).ToString & """|" & lDpi & "|" & My.Settings.CurrLanguage)
                    Me.WindowState = Windows.Forms.FormWindowState.Minimized
                    ' Mono keeps the pointer grab of the click that got here: let go of it, so that the companion takes the mouse.
                    Capture = True : Capture = False
                    oProcess.WaitForExit()
                    oProcess.Close()
                    Me.WindowState = Windows.Forms.FormWindowState.Normal
                    blnOK = File.Exists(Application.StartupPath & "\Player\Player.png")
                    If blnOK Then
                        AddPicture(Application.StartupPath & "\Player\Player.png", True, "Picture", "")
                    End If
                    Me.WindowState = Windows.Forms.FormWindowState.Normal
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "Easy Flyer Creator EFC348", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End If
        End If
    End Sub

    Private Sub PicPrintShotcut_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PicPrintShotcut.DragEnter
        ' Any file drop is accepted here. Filtering by extension happens on drop.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        End If
    End Sub

    ''' <summary>
    ''' The first menu item is enabled only after a control has been copied, and the third only when
    ''' the page has an image. The click point is kept for the menu action.
    ''' </summary>
    Private Sub PicPrintShotcut_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PicPrintShotcut.MouseClick
        If e.Button = MouseButtons.Right Then
            If CopyedControl Is Nothing Then
                MenuMainRightClick.Items(0).Enabled = False
            Else
                MenuMainRightClick.Items(0).Enabled = True
            End If
            If Me.PicPrintShotcut.Image Is Nothing Then
                MenuMainRightClick.Items(2).Enabled = False
            Else
                MenuMainRightClick.Items(2).Enabled = True
            End If
            iMouseDownX = e.X
            iMouseDownY = e.Y
            MenuMainRightClick.Show(CType(Me.PicPrintShotcut, Control), e.X, e.Y)
        End If
    End Sub

    ''' <summary>
    ''' The list is rebuilt from scratch, so calling this again leaves no duplicate names.
    ''' </summary>
    Private Sub LoadTextFonts()
        Dim fntList As FontFamily()

        Try
            fntList = FontFamily.Families
            cmbFontName.Items.Clear()
            Dim i As Integer
            For i = 0 To fntList.Length - 1
                cmbFontName.Items.Add(fntList(i).Name)
            Next i
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Easy Flyer Creator EFC311", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            fntList = Nothing
        End Try

    End Sub

    Private Sub btnImgBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImgBrowse.Click
        DynaDblClick(CurrentSelectedControl, e)
    End Sub

    ''' <summary>
    ''' Controls index 0 is the top of the z-order. Walking from the last index to the first draws
    ''' the back-most layer first, so front layers end up on top. Nothing is drawn while a page
    ''' loads or when no layer is current.
    ''' </summary>
    Private Sub PicPrintShotcut_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PicPrintShotcut.Paint
        Try
            Dim picSelector As PictureBox
            Dim tmpSelectName As String
            Dim tmpNextName As Integer
            Dim tmpPicturebox As New PictureBoxEx
            Dim sNumbers1 As Long = Me.PicPrintShotcut.Controls.Count
            picSelector = Me.PicPrintShotcut
            Dim i As Integer
            If Not bPageLoading Then
                If Not CurPicturebox Is Nothing Then
                    For i = 0 To CInt(sNumbers1 - 1)
                        tmpNextName = CInt(sNumbers1 - i)
                        If Me.PicPrintShotcut.Controls.Item(tmpNextName - 1).GetType.Name = "PictureBoxEx" Then
                            tmpPicturebox = CType(Me.PicPrintShotcut.Controls.Item(tmpNextName - 1), PictureBoxEx)
                            If Not tmpPicturebox.Image Is Nothing Then
                                e.Graphics.DrawImage(tmpPicturebox.Image, tmpPicturebox.Left, tmpPicturebox.Top, tmpPicturebox.ClientRectangle.Width, tmpPicturebox.ClientRectangle.Height)
                            End If
                        End If
                    Next i
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Easy Flyer Creator EFC349", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub txtUpdateText_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtUpdateText.Leave
        ' Leaving a text layer with empty text offers to delete it. Declining puts focus back so
        ' the text cannot stay blank. Nothing happens while blnGeneratingNewTicket is set.
        If Not blnGeneratingNewTicket And CurPicturebox.Name.StartsWith("l") Then
            If txtUpdateText.Text.Trim.Length > 0 Then
                ' bUpdateText is true only for the duration of this EnhanceText call.
                bUpdateText = True
                EnhanceText("Text", "")
                bUpdateText = False
            Else
                If BlankLayerMessage() Then
                    DeleteToolStripMenuItem_Click(sender, e)
                Else
                    txtUpdateText.Focus()
                End If
            End If
        End If
    End Sub

    Private Function BlankLayerMessage() As Boolean

        Dim result As DialogResult = MessageBox.Show(LanguageKeyWords.msgBlankLayer, "Easy Flyer Creator", MessageBoxButtons.YesNo, MessageBoxIcon.Warning)
        If result = DialogResult.Yes Then
            Return True
        Else
            Return False
        End If
    End Function

    Private Sub txtUpdateText_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtUpdateText.TextChanged
        ' While blnGeneratingNewTicket is set, text edits are not applied to the layer.
        If blnGeneratingNewTicket = True Then
            Exit Sub
        End If
        bUpdateText = True
        EnhanceText("Text", "")
        bUpdateText = False
    End Sub

    Private Sub SaveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripMenuItem.Click
        btnSave_Click(sender, e)
    End Sub

    Private Sub PrintToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintToolStripMenuItem.Click
        btnPrint_Click(sender, e)
    End Sub

    ''' <summary>
    ''' This returns Nothing when the file is missing or iTextSharp cannot load it. sFilename is not
    ''' changed.
    ''' </summary>
    Private Function DoGetImageFile(ByRef sFilename As String) As iTextSharp.text.Image
        Dim blnMagnify As Boolean = False
        Dim itxtImage As iTextSharp.text.Image = Nothing

        Try
            If File.Exists(sFilename) Then
                itxtImage = iTextSharp.text.Image.GetInstance(sFilename)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Easy Flyer Creator EFC350", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return itxtImage
    End Function

    ''' <summary>
    ''' An empty selection is ignored. strControlsList must stay in the same order as the combo
    ''' items, because the selected index picks the control name from it.
    ''' </summary>
    Private Sub cboControls_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboControls.SelectedIndexChanged
        If cboControls.Text = "" Then
        Else
            Dim tmpPicturebox As New PictureBoxEx
            SelectedControlIndex = cboControls.SelectedIndex
            ' A fresh PictureBoxEx carrying only the name is enough for DynaClick to select the
            ' layer.
            tmpPicturebox.Name = strControlsList(cboControls.SelectedIndex)
            DynaClick(tmpPicturebox, e)
        End If
    End Sub

    ''' <summary>
    ''' Enter (key code 13) renames the layer. Only the combo text and slot 12 of the layer's Tag
    ''' array change, not Control.Name, so strControlsList still holds the real control names that
    ''' cboControls_SelectedIndexChanged looks up.
    ''' </summary>
    Private Sub cboControls_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboControls.KeyDown
        If e.KeyValue = 13 Then
            Try
                If cboControls.Text.Trim.Length > 0 Then
                    cboControls.Items.Insert(SelectedControlIndex, cboControls.Text)
                    cboControls.Items.RemoveAt(SelectedControlIndex + 1)
                    Dim strPGraphy(15) As String
                    strPGraphy = CType(CurPicturebox.Tag, String())
                    ' The Tag is a string array. Slot 12 holds the display name and slot 15 the
                    ' "WxH" size string. SEE_MASK_INVOKELIST is only used here as the value 12.
                    strPGraphy(SEE_MASK_INVOKELIST) = cboControls.Text
                    CurPicturebox.Tag = strPGraphy
                    strPGraphy = Nothing
                    cboControls.SelectedItem = cboControls.Text
                Else
                    ' A blank name offers to delete the layer. Declining reselects the current
                    ' layer.
                    If BlankLayerNameMessage() Then
                        DeleteToolStripMenuItem_Click(sender, e)
                    Else
                        DynaClick(CurPicturebox, e)
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Easy Flyer Creator EFC351", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub

    Private Function BlankLayerNameMessage() As Boolean

        Dim result As DialogResult = MessageBox.Show(LanguageKeyWords.msgBlankLayerName, "Easy Flyer Creator", MessageBoxButtons.YesNo, MessageBoxIcon.Warning)
        If result = DialogResult.Yes Then
            Return True
        Else
            Return False
        End If
    End Function

    Private Sub ReloadImageToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReloadImageToolStripMenuItem.Click
        Try
            Dim strSourceFileName As String = txtImgLocation.Text
            If File.Exists(strSourceFileName) Then
                Dim strDestFileName As String = CurPicturebox.ImageLocation
                Dim img As System.Drawing.Image

                ' The shown image is released and collected before the copy, because overwriting
                ' ImageLocation fails while it is still held. CurPicturebox is cleared during the
                ' copy and restored before ImageEffects runs.
                CurPicturebox.Image = Nothing
                Dim tmpPicture As PictureBoxEx = CurPicturebox
                CurPicturebox = Nothing

                Application.DoEvents()
                GC.Collect()

                My.Computer.FileSystem.CopyFile(strSourceFileName, strDestFileName, True)
                Dim fsReader As New FileStream(strDestFileName, FileMode.Open, FileAccess.Read, FileShare.Read)
                Dim bmpReader As New Bitmap(CType(fsReader, Global.System.IO.Stream))
                img = bmpReader

                fsReader.Close()

                CurPicturebox = tmpPicture
                If Not img Is Nothing Then
                    img = ImageEffects(img)
                End If

                CurPicturebox.Image = img
                img = Nothing
                tmpPicture = Nothing
            Else
                MessageBox.Show("Unable to reload", "Easy Flyer Creator", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Catch oEx As Exception
            ' A file-in-use failure is recognised by its message text and ends the reload without
            ' a dialog. Any other error is shown.
            If Not oEx.Message.StartsWith("The process cannot access the file ") Then
                MessageBox.Show(oEx.Message, "Easy Flyer Creator EFC352", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else

            End If
        End Try
    End Sub

    Private Sub rdoLeftAlign_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoLeftAlign.CheckedChanged
        txtUpdateText.TextAlign = HorizontalAlignment.Left
        txtUpdateText_TextChanged(sender, e)
    End Sub

    Private Sub rdoCenterAlign_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoCenterAlign.CheckedChanged
        txtUpdateText.TextAlign = HorizontalAlignment.Center
        txtUpdateText_TextChanged(sender, e)
    End Sub

    Private Sub rdoRightAlign_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoRightAlign.CheckedChanged
        txtUpdateText.TextAlign = HorizontalAlignment.Right
        txtUpdateText_TextChanged(sender, e)
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        frmAboutUs.ShowDialog()
    End Sub

    Private Sub CheckUpdatesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckUpdatesToolStripMenuItem.Click
        Dim strUsrCode As String = My.Settings.HDSerial
        Dim strMachine As String = My.Computer.Name
        Dim strOS As String = My.Computer.Info.OSFullName
        ' The first match wins, so the order of these checks matters. For example, an OS name
        ' containing both "XP" and "Me" gets the XP code.
        If strOS.Contains("XP") Then
            strOS = CStr(54)
        ElseIf strOS.Contains("2003") Then
            strOS = CStr(49)
        ElseIf strOS.Contains("2000") Then
            strOS = CStr(39)
        ElseIf strOS.Contains("98") Then
            strOS = CStr(29)
        ElseIf strOS.Contains("Me") Then
            strOS = CStr(19)
        ElseIf strOS.Contains("Vista") Then
            strOS = CStr(18)
        ElseIf strOS.Contains("Windows 7") Then
            strOS = CStr(34)
        Else
            strOS = CStr(27)
        End If

        If strUsrCode = "" Then
            strUsrCode = "FLGBD5K3"
        End If
        ' The serial is built from the user code, "@", the machine name and the OS code, reversed
        ' before it is passed to GenerateSerialNumber. The same serial is sent to the update page.
        Dim strSerialNoToCheck As String = GenerateSerialNumber(StrReverse(strUsrCode & "@" & strMachine & strOS))

        Try
            ' A positive result from UnRegister releases the licence on this machine, and the
            ' stored licence settings are then reset and saved.
            If CInt(MFMyService.UnRegister(strSerialNoToCheck)) > 0 Then
                My.Settings.AppLicNumber = "YGGWiA+4dMBc2FW08hLUzFZLGS52unLrhQoj/bQwiu0="
                My.Settings.CD = 1
                My.Settings.Save()
            End If
        Catch ex As Exception
            ' Err.Number 5 shows the link-down message. Any other failure shows its own text, and
            ' the update page is still opened.
            If Err.Number = 5 Then
                MessageBox.Show(LanguageKeyWords.strLinkDown)
            Else
                MessageBox.Show(ex.Message, "Easy Flyer Creator EFC353", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

        End Try
        Dim strVersion As String = String.Format("{0}", My.Application.Info.Version.ToString)

        Dim strOperatingSys As String = My.Computer.Info.OSFullName
        Try
            ' The update page opens whether or not the unregister call succeeded.
            System.Diagnostics.Process.Start(LanguageKeyWords.strUpdateURL & "?Version=" & strVersion & "&SerialNo=" & strSerialNoToCheck)
        Catch oEx As Exception
            MessageBox.Show(oEx.Message, "Easy Flyer Creator EFC354", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub txtImgShadowWidth_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtImgShadowWidth.LostFocus
        If txtImgShadowWidth.Text <> "" And IsNumeric(txtImgShadowWidth.Text) Then
            ' Values outside 0 to 100 are reset to 0 before the track bar is set. Empty or
            ' non-numeric text becomes 0 without reapplying the shadow.
            If CInt(txtImgShadowWidth.Text) < 0 Or CInt(txtImgShadowWidth.Text) > 100 Then
                MessageBox.Show(LanguageKeyWords.msgValue, "Image Shadow Width", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtImgShadowWidth.Text = CStr(0)
            End If
            TrackImgShadow.Value = CInt(txtImgShadowWidth.Text)
            SetImgShadow()
        Else
            txtImgShadowWidth.Text = CStr(0)
        End If
    End Sub

    Private Sub txtImgOutlineWidth_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtImgOutlineWidth.LostFocus
        If txtImgOutlineWidth.Text <> "" And IsNumeric(txtImgOutlineWidth.Text) Then
            ' Values outside 0 to 100 are reset to 0 before the track bar is set. Empty or
            ' non-numeric text becomes 0 without reapplying the outline.
            If CInt(txtImgOutlineWidth.Text) < 0 Or CInt(txtImgOutlineWidth.Text) > 100 Then
                MessageBox.Show(LanguageKeyWords.msgValue, "Image Outline Width", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtImgOutlineWidth.Text = CStr(0)
            End If
            TrackImgOutline.Value = CInt(txtImgOutlineWidth.Text)
            SetImgOutline()
        Else
            txtImgOutlineWidth.Text = CStr(0)
        End If
    End Sub

    Private Sub txtImgRotationWidth_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtImgRotationWidth.LostFocus
        If txtImgRotationWidth.Text <> "" And IsNumeric(txtImgRotationWidth.Text) Then
            ' This accepts values from Minimum to Maximum inclusive. Fractions are rounded by
            ' CInt, for example 45.5 becomes 46. imgRotation runs in every case, including after a
            ' reset to 0.
            If CDbl(txtImgRotationWidth.Text) > CInt(TrackImgRotation.Minimum - 1) And CDbl(txtImgRotationWidth.Text) < CInt(TrackImgRotation.Maximum + 1) Then
                TrackImgRotation.Value = CInt(txtImgRotationWidth.Text)
            Else
                MessageBox.Show(LanguageKeyWords.msgInvalidValue, "Image Rotation Angle", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtImgRotationWidth.Text = CStr(0)
                TrackImgRotation.Value = CInt(txtImgRotationWidth.Text)
            End If
        Else
            txtImgRotationWidth.Text = CStr(0)
        End If
        imgRotation()

    End Sub

    Private Sub FitPictureToMargins(ByVal gr As Graphics, ByVal picture_bounds As RectangleF, ByVal margin_bounds As RectangleF)
        ' Start with the identity matrix.
        gr.ResetTransform()

        ' Translate so X is in the center of the picture.
        gr.TranslateTransform( _
            picture_bounds.Left + picture_bounds.Width / 2, _
            picture_bounds.Top + picture_bounds.Height / 2)

        ' See if we must scale in the X or Y direction.
        Dim x_ratio As Single = margin_bounds.Height / margin_bounds.Width
        Dim y_ratio As Single = picture_bounds.Height / picture_bounds.Width

        ' Scale to just fit the page.
        Dim result_scale As Single
        ' For margins of 800 by 600 (ratio 0.75) and a picture of 400 by 400 (ratio 1), height
        ' decides. The scale is 600 / 400 = 1.5.
        If y_ratio > x_ratio Then
            ' Y is larger. Scale image so Y fits.
            result_scale = margin_bounds.Height / picture_bounds.Height
        Else
            ' X is larger. Scale image so X fits.
            result_scale = margin_bounds.Width / picture_bounds.Width
        End If

        ' Scale.
        gr.ScaleTransform( _
            result_scale, _
            result_scale, _
            MatrixOrder.Append)

        ' Translate so X is at the margins' center.
        gr.TranslateTransform( _
            margin_bounds.Left + margin_bounds.Width / 2, _
            margin_bounds.Top + margin_bounds.Height / 2, _
            MatrixOrder.Append)
    End Sub

    Private Sub ChangePictureSize(ByVal sender As Object)
        Try
            ChangeOccurred = True
            Dim strPictureName As String
            If sender.GetType.ToString.Contains("PictureBoxEx") Then
                strPictureName = CType(sender, PictureBoxEx).Name
                If strPictureName.Contains("_Shade") Then
                    strPictureName = strPictureName.Replace("_Shade", "")
                End If
                If strPictureName.Contains("_Border") Then
                    strPictureName = strPictureName.Replace("_Border", "")
                End If
            End If

            ' Shadow and border layers are separate controls named after the main layer plus
            ' "_Shade" or "_Border". Stripping the suffix lets a resize started from any of the
            ' three find all of them.
            Dim dnmCont() As Control = Me.PicPrintShotcut.Controls.Find(strPictureName, True)
            Dim dnmContShadow() As Control = Me.PicPrintShotcut.Controls.Find(strPictureName + "_Shade", True)
            Dim dnmContBorder() As Control = Me.PicPrintShotcut.Controls.Find(strPictureName + "_Border", True)

            Dim ctrlContainer As Control
            If dnmCont.Length > 0 Then
                ctrlContainer = dnmCont(0)
            End If

            ' AccessibleName must have the form "<width>X<height>". Splitting "300X200" on "X"
            ' gives "300" and "200", and both parts are read.
            Dim strAxis() As String = CStr(CurPicturebox.AccessibleName).Split(CChar("X"))

            Dim iXRelook As Integer
            Dim iYRelook As Integer
            If strAxis.Length > 0 Then
                iXRelook = CInt(strAxis(0))
                iYRelook = CInt(strAxis(1))
            End If
            strAxis = Nothing

            ' Layers whose names start with "l" are handled as text layers elsewhere in this form.
            ' Here they keep their size, and only the size string is rewritten.
            If Not ctrlContainer.Name.StartsWith("l") Then
                Dim widthDifference As Integer
                Dim heightDifference As Integer

                ' heightDifference is still 0 at this point, so this block moves only the shadow
                ' and border widths by the same amount as the layer. For example, shrinking from
                ' 300 to 250 wide also takes 50 off the shadow width.
                If ctrlContainer.Width > CDbl(txtImgWidth.Text) Then
                    widthDifference = CInt(ctrlContainer.Width - CDbl(txtImgWidth.Text))
                    ctrlContainer.Height = CInt(txtImgHeight.Text)
                    ctrlContainer.Width = CInt(txtImgWidth.Text)
                    iYRelook = CInt(txtImgHeight.Text)
                    iXRelook = CInt(txtImgWidth.Text)
                    If dnmContShadow.Length > 0 Then
                        dnmContShadow(0).Height = dnmContShadow(0).Height - heightDifference
                        dnmContShadow(0).Width = dnmContShadow(0).Width - widthDifference
                    End If

                    If dnmContBorder.Length > 0 Then
                        dnmContBorder(0).Height = dnmContBorder(0).Height - heightDifference
                        dnmContBorder(0).Width = dnmContBorder(0).Width - widthDifference
                    End If

                ElseIf ctrlContainer.Width < CDbl(txtImgWidth.Text) Then
                    widthDifference = CInt(CDbl(txtImgWidth.Text) - ctrlContainer.Width)
                    ctrlContainer.Height = CInt(txtImgHeight.Text)
                    ctrlContainer.Width = CInt(txtImgWidth.Text)
                    iYRelook = CInt(txtImgHeight.Text)
                    iXRelook = CInt(txtImgWidth.Text)
                    If dnmContShadow.Length > 0 Then
                        dnmContShadow(0).Height = dnmContShadow(0).Height + heightDifference
                        dnmContShadow(0).Width = dnmContShadow(0).Width + widthDifference
                    End If

                    If dnmContBorder.Length > 0 Then
                        dnmContBorder(0).Height = dnmContBorder(0).Height + heightDifference
                        dnmContBorder(0).Width = dnmContBorder(0).Width + widthDifference
                    End If
                End If

                ' This repeats the step for height, using the height difference against the typed
                ' value.
                If ctrlContainer.Height > CDbl(txtImgHeight.Text) Then
                    heightDifference = CInt(ctrlContainer.Height - CDbl(txtImgHeight.Text))
                    ctrlContainer.Height = CInt(txtImgHeight.Text)
                    ctrlContainer.Width = CInt(txtImgWidth.Text)
                    iYRelook = CInt(txtImgHeight.Text)
                    iXRelook = CInt(txtImgWidth.Text)
                    If dnmContShadow.Length > 0 Then
                        dnmContShadow(0).Height = dnmContShadow(0).Height - heightDifference
                        dnmContShadow(0).Width = dnmContShadow(0).Width - widthDifference
                    End If

                    If dnmContBorder.Length > 0 Then
                        dnmContBorder(0).Height = dnmContBorder(0).Height - heightDifference
                        dnmContBorder(0).Width = dnmContBorder(0).Width - widthDifference
                    End If
                ElseIf ctrlContainer.Height < CDbl(txtImgHeight.Text) Then
                    heightDifference = CInt(CDbl(txtImgHeight.Text) - ctrlContainer.Height)
                    ctrlContainer.Height = CInt(txtImgHeight.Text)
                    ctrlContainer.Width = CInt(txtImgWidth.Text)
                    iYRelook = CInt(txtImgHeight.Text)
                    iXRelook = CInt(txtImgWidth.Text)
                    If dnmContShadow.Length > 0 Then
                        dnmContShadow(0).Height = dnmContShadow(0).Height + heightDifference
                        dnmContShadow(0).Width = dnmContShadow(0).Width + widthDifference
                    End If

                    If dnmContBorder.Length > 0 Then
                        dnmContBorder(0).Height = dnmContBorder(0).Height + heightDifference
                        dnmContBorder(0).Width = dnmContBorder(0).Width + widthDifference
                    End If
                End If

                ' The boxes are written back from the control, so they show the size that was
                ' actually applied.
                txtImgWidth.Text = CStr(ctrlContainer.Width)
                txtImgHeight.Text = CStr(ctrlContainer.Height)
            End If


            ' AccessibleName and Tag slot 15 carry the same "WxH" string and must stay in step.
            ' For example, a 300 by 200 layer stores "300X200".
            ctrlContainer.AccessibleName = iXRelook & "X" & iYRelook
            ctrlContainer.Tag(15) = iXRelook & "X" & iYRelook

            ctrlContainer.Select()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Easy Flyer Creator EFC355", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub txtImgWidth_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtImgWidth.KeyDown
        If e.KeyValue = 13 Then
            If IsNumeric(txtImgWidth.Text) Then
                ' The width must lie strictly between 39 and 10000, so 40 to 9999 is accepted.
                ' Non-numeric text is ignored without a message.
                If CDbl(txtImgWidth.Text) > 39 And CDbl(txtImgWidth.Text) < 10000 Then
                    ChangePictureSize(CurPicturebox)
                Else
                    MessageBox.Show(LanguageKeyWords.msgImgWidthLimit, "Size Limit", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End If
        End If
    End Sub

#End Region
End Class
