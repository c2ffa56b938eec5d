' Manages picture layers on the PicPrintShotcut flyer canvas: it applies shadow settings, adds
' pictures, opens external helper programs, turns a picture into the background, changes stacking
' order, and handles copy and paste. The current layer is CurPicturebox. Each picture may have
' companion controls named with the suffixes "_Shade" and "_Border", and these are found, moved
' and removed along with it. New controls are named from the picCount and lblCount counters, and
' each added, pasted or removed control also changes cboControls, with strControlsList kept
' parallel to it. Pasting or dropping places a layer at iMouseDownX/iMouseDownY, which the canvas
' MouseMove handler keeps up to date. Paste needs a prior Copy.
Option Explicit On
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices
Imports EvleTix.PCSolutionsControls
Imports System.Web
Imports System.Drawing.Text
Imports System.Security.AccessControl
Imports System.Drawing.Printing


Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Globle Variables Declaration "


#End Region


#Region " System Generated Constructors and Code "


    ''' <summary>
    ''' Writes the shadow settings into the shared arr array: slot 2 holds the width text, slot 3
    ''' the colour and slot 4 the direction code. The image is then rebuilt from its file on disk,
    ''' so effects start from the stored file and do not pile onto the image already on screen.
    ''' </summary>
    Private Sub SetImgShadowDirection()
        Dim strColor As String
        Try
            ChangeOccurred = True

            arr(2) = txtImgShadowWidth.Text

            ' Direction codes are LeftTop 1, LeftBottom 2, RightTop 3 and RightBottom 0. If none
            ' of these four buttons is checked, for example while the centre option is set, slot 4
            ' keeps its previous value.
            If rdoImgLeftTop.Checked = True Then
                arr(4) = 1
            ElseIf rdoImgLeftBottom.Checked = True Then
                arr(4) = 2
            ElseIf rdoImgRightTop.Checked = True Then
                arr(4) = 3
            ElseIf rdoImgRightBottom.Checked = True Then
                arr(4) = 0
            End If

            ' Color.Name returns the hex ARGB string for a colour that has no name, so an opaque
            ' custom colour such as "ff1a2b3c" is stored as "26,43,60". A named colour such as
            ' "Red", or a partly transparent custom colour, is stored by its name.
            If btnImgShadowColor.BackColor.Name.StartsWith("ff") Then
                strColor = btnImgShadowColor.BackColor.R & "," & btnImgShadowColor.BackColor.G & "," & btnImgShadowColor.BackColor.B
            Else
                strColor = btnImgShadowColor.BackColor.Name
            End If

            arr(3) = strColor
            FindParentCtrl()
            If CurPicturebox IsNot Nothing Then
                ImageShadowEffect(CurPicturebox.Image)
            End If
            ' The picture is only reloaded when it has a file location that still exists.
            ' Otherwise the shadow effect alone is applied to the image in memory.
            If CurPicturebox IsNot Nothing AndAlso CurPicturebox.ImageLocation IsNot Nothing AndAlso System.IO.File.Exists(CurPicturebox.ImageLocation) Then
                Dim ms As IO.FileStream = New IO.FileStream(CurPicturebox.ImageLocation, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.Read)
                Dim iCurimage As Bitmap
                Dim currentImag As Image
                iCurimage = BitmapCopy(ms)
                currentImag = iCurimage
                ms.Close()
                If currentImag IsNot Nothing Then
                    CurPicturebox.Image = ImageEffects(currentImag)
                End If
                currentImag = Nothing
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Easy Flyer Creator EFC340", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Choosing the centre option removes the picture's "_Shade" control, sets the width back to 0,
    ''' and then switches the selection to RightBottom. The flag is set before that switch, which
    ''' lets the RightBottom handler write the settings again. The flag is cleared when there is no
    ''' shade, so no extra call happens.
    ''' </summary>
    Private Sub rdoImgCenter_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoImgCenter.CheckedChanged
        If Not bPageLoading Then
            If CurPicturebox IsNot Nothing Then
                Dim cntrl() = PicPrintShotcut.Controls.Find(CurPicturebox.Name & "_Shade", True)
                If cntrl.Length > 0 Then
                    Dim extRct As PictureBoxEx = cntrl(0)
                    PicPrintShotcut.Controls.Remove(extRct)
                    TrackImgShadow.Value = 0
                    txtImgShadowWidth.Text = 0
                    SetImgShadowDirection()
                    bImgCenterChecked = True
                    ' Setting this raises rdoImgRightBottom_CheckedChanged, which reads
                    ' bImgCenterChecked. That is why the flag is assigned on the line before.
                    rdoImgRightBottom.Checked = True
                    PicPrintShotcut.Refresh()
                Else
                    bImgCenterChecked = False
                    rdoImgRightBottom.Checked = True
                End If
            End If
        Else
            bImgCenterChecked = False
            rdoImgRightBottom.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' CheckedChanged fires both when the button is checked and when it is unchecked. This handler
    ''' only reapplies the shadow after the centre option has set bImgCenterChecked.
    ''' </summary>
    Private Sub rdoImgRightBottom_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoImgRightBottom.CheckedChanged
        If bImgCenterChecked Then
            SetImgShadowDirection()
        End If
    End Sub

    Private Sub rdoImgLeftBottom_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoImgLeftBottom.CheckedChanged
        SetImgShadowDirection()
    End Sub

    Private Sub rdoImgRightTop_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoImgRightTop.CheckedChanged
        SetImgShadowDirection()
    End Sub

    Private Sub btnImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImage.Click
        OpenFileDialog1.Title = "Select Image File"
        OpenFileDialog1.Filter = strFileFilters
        ' FileName is cleared before the dialog is shown, so a cancelled dialog leaves it empty
        ' and nothing is added. The dialog result itself is not checked.
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.RestoreDirectory = True
        _extender.DialogViewType = FileDialogExtender.DialogViewTypes.Thumbnails
        _extender.Enabled = True
        OpenFileDialog1.ShowDialog()
        If OpenFileDialog1.FileName <> "" Then
            ' Filter entries 1 to 5 add the chosen file directly. Entry 6 passes the file to
            ' Player.exe instead.
            If OpenFileDialog1.FilterIndex <= 5 Then
                AddPicture(OpenFileDialog1.FileName, False)

            ElseIf OpenFileDialog1.FilterIndex = 6 Then
                Try
                    ' The arguments are the quoted file path, lDpi and the language setting,
                    ' joined with "|". For example, a file at C:\a\b.x with lDpi 150 and language
                    ' "en" gives "C:\a\b.x"|150|en.
                    Dim MyApp As Process = System.Diagnostics.Process.Start(Application.StartupPath & "/Player/Player.exe", """" & OpenFileDialog1.FileName & """" & "|" & lDpi & "|" & My.Settings.CurrLanguage)
                    Me.WindowState = FormWindowState.Minimized
                    ' Mono keeps the pointer grab of the click that got here: let go of it, so that the companion takes the mouse.
                    Capture = True : Capture = False
                    ' The form's thread blocks here until Player.exe exits, and the form stays
                    ' minimized the whole time.
                    MyApp.WaitForExit()
                    MyApp.Close()

                    Me.WindowState = FormWindowState.Normal

                    ' After Player.exe exits, a Player.png left in the Player folder is added like
                    ' any other picture, which means AddPicture copies it into the working folder.
                    If System.IO.File.Exists(Application.StartupPath & "\Player\Player.png") = True Then
                        AddPicture(Application.StartupPath & "\Player\Player.png", False)
                    End If
                    Me.WindowState = FormWindowState.Normal
                Catch ax As Exception

                    MessageBox.Show(ax.Message, "Easy Flyer Creator EFC341", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try

            End If
        End If

    End Sub


    ''' <summary>
    ''' Builds the picture's property array, copies the file into the CurrentFlyer working folder
    ''' when PictureType is "Picture", scales the picture's pixel size to the canvas, and creates
    ''' the control. ret has 16 slots but only slots 6, 12, 13 and 14 are filled here. Slot 6 holds
    ''' the path as passed in, before it is copied.
    ''' </summary>
    Public Sub AddPicture(ByVal strPicturePath As String, ByVal FromDrop As Boolean, Optional ByVal PictureType As String = "Picture", Optional ByVal ExtendedProperties As String = "")
        Try
            ChangeOccurred = True
            strSelectedImage = strPicturePath

            Dim ret(15) As String
            ret(6) = strSelectedImage
            ret(12) = System.IO.Path.GetFileNameWithoutExtension(strPicturePath)
            ret(13) = PictureType
            ret(14) = ExtendedProperties

            If Not System.IO.Directory.Exists(FlyerWorkingPath & "\CurrentFlyer") Then
                System.IO.Directory.CreateDirectory(FlyerWorkingPath & "\CurrentFlyer")
            End If
            Dim strExt As String
            Dim strFName As String
            If PictureType = "Picture" Then
                strExt = System.IO.Path.GetExtension(strPicturePath)
                strFName = CheckFileName(My.Computer.FileSystem.GetFileInfo(strSelectedImage).Name)
                ' GIF pixels in the fixed key colour are made transparent and the result is saved
                ' under the new name. Other formats are copied byte for byte.
                If strExt = ".gif" Then
                    Dim bmp As Bitmap = New Bitmap(strPicturePath)
                    Dim x As Color = bmp.GetPixel(1, 1)
                    Dim m_sColorKey As Color = Color.FromArgb(248, 25, 251)
                    bmp.MakeTransparent(m_sColorKey)
                    ' The destination name is the one returned by CheckFileName, placed under
                    ' CurrentFlyer.
                    bmp.Save((FlyerWorkingPath & "\CurrentFlyer\" & My.Computer.FileSystem.GetFileInfo(strFName).Name).Replace("\", "/"))
                Else
                    System.IO.File.Copy(strSelectedImage, FlyerWorkingPath & "\CurrentFlyer\" & My.Computer.FileSystem.GetFileInfo(strFName).Name)
                End If

                strSelectedImage = FlyerWorkingPath & "\CurrentFlyer\" & My.Computer.FileSystem.GetFileInfo(strFName).Name

            Else
                strSelectedImage = strPicturePath
            End If
            Dim ms As IO.FileStream = New IO.FileStream(strSelectedImage, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.Read)
            Dim iCurimage As Bitmap
            Dim currentImag As Image
            Dim imgiWidth, imgiHeight As Double
            iCurimage = New Bitmap(ms)
            currentImag = iCurimage

            ms.Close()

            imgiWidth = currentImag.Width
            imgiHeight = currentImag.Height

            ' The pixel size is scaled by the zoom percentage and by lDpi against 300. For
            ' example, a 600 px wide image at zoom 100 with lDpi 150 gives 600 * 100/100 * 150/300
            ' = 300 units.
            imgiWidth = imgiWidth * lPageZoomFactor / 100 * lDpi / 300
            imgiHeight = imgiHeight * lPageZoomFactor / 100 * lDpi / 300

            Dim imgX, imgY As Integer

            ' A dropped picture is placed at the last pointer position on the canvas. Any other
            ' picture is centred; for example, a canvas 800 wide with a picture 300 wide gives
            ' imgX = 400 - 150 = 250.
            If FromDrop = True Then
                imgX = iMouseDownX
                imgY = iMouseDownY
            Else
                imgX = (PicPrintShotcut.Width / 2 - imgiWidth / 2)
                imgY = (PicPrintShotcut.Height / 2 - imgiHeight / 2)
            End If

            CreateTextControl_New("pictureBox" & picCount, imgX, imgY, imgiWidth, imgiHeight, Color.Transparent.Name, strSelectedImage, 0, 1, True, True, ret)
            ret = Nothing
            ' picCount goes up only after the control has been created, so the next picture gets a
            ' fresh "pictureBoxN" name.
            picCount += 1
            strSelectedImage = Nothing
            If GrpImgEnhance.Enabled = False Then GrpImgEnhance.Enabled = True
            If GrpText.Enabled = False Then GrpText.Enabled = True
            cboControls.SelectedIndex = cboControls.Items.Count - 1
        Catch ax As Exception
            MessageBox.Show(ax.Message, "Easy Flyer Creator EFC342", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub ImageEditorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImageEditorToolStripMenuItem.Click

        Try

            ' The image editor receives the quoted image path and the language code, separated by
            ' a space. The form stays minimized and blocked until the editor exits.
            Dim MyApp As Process = System.Diagnostics.Process.Start(Application.StartupPath & "\IEditor\ImageEditor.exe", """" & CurPicturebox.ImageLocation & """" & " " & LanguageKeyWords.LanguageCode)
            Me.WindowState = FormWindowState.Minimized
            MyApp.WaitForExit()

            MyApp.Close()

            Me.WindowState = FormWindowState.Normal

            ' If the editor left a PNG with the same base name beside a non-PNG original, for
            ' example logo.png next to logo.jpg, the control switches to the PNG and the original
            ' file is deleted. If that delete fails, a message is shown.
            If CurPicturebox.ImageLocation.ToLower.EndsWith(".png") Then
                CurPicturebox.Load(CurPicturebox.ImageLocation)
            Else
                If System.IO.File.Exists(IO.Path.GetDirectoryName(CurPicturebox.ImageLocation) & "\" & IO.Path.GetFileNameWithoutExtension(CurPicturebox.ImageLocation) & ".png") Then
                    Dim strOldPath As String = CurPicturebox.ImageLocation
                    CurPicturebox.ImageLocation = IO.Path.GetDirectoryName(CurPicturebox.ImageLocation) & "\" & IO.Path.GetFileNameWithoutExtension(CurPicturebox.ImageLocation) & ".png"
                    CurPicturebox.Load(CurPicturebox.ImageLocation)
                    Try
                        System.IO.File.Delete(strOldPath)
                    Catch ex As Exception
                        MessageBox.Show(ex.Message, "Easy Flyer Creator EFC343", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try
                End If
            End If
            ChangeOccurred = True
            imgRotation()
        Catch ax As Exception
            MessageBox.Show(ax.Message, "Easy Flyer Creator EFC344", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub SetAsBackgroundToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetAsBackgroundToolStripMenuItem.Click
        ' The old background is dropped first, so the new background contains only the current
        ' picture.
        PicPrintShotcut.Image = Nothing
        SetBackground(CurPicturebox.Image)
        ' If other controls remain, the last entry in the combo is selected. If none remain, the
        ' image and text tools are disabled.
        If PicPrintShotcut.Controls.Count > 0 Then
            cboControls.SelectedIndex = cboControls.Items.Count - 1
        Else
            btnImageOption.Enabled = False
            GrpImgEnhance.Enabled = False
            GrpText.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Turns the current picture into the canvas background. The picture and its "_Shade" and
    ''' "_Border" controls are removed, and the image is drawn into a bitmap the size of the canvas
    ''' at the picture's own position and size. The bitmap is saved as "bg" plus the file name in
    ''' CurrentFlyer, and the picture's original file is deleted.
    ''' </summary>
    Private Sub SetBackground(ByVal Curimg As Image)
        Try
            If CurPicturebox IsNot Nothing Then
                Dim ctrl() = PicPrintShotcut.Controls.Find(CurPicturebox.Name & "_Shade", True)
                Dim ctrlBorder() = PicPrintShotcut.Controls.Find(CurPicturebox.Name & "_Border", True)
                If ctrl.Length > 0 Then
                    Dim extRct As PictureBoxEx = ctrl(0)
                    PicPrintShotcut.Controls.Remove(extRct)
                End If
                If ctrlBorder.Length > 0 Then
                    Dim extRct As PictureBoxEx = ctrlBorder(0)
                    PicPrintShotcut.Controls.Remove(extRct)
                End If
                ctrl = Nothing
                ctrlBorder = Nothing
                PicPrintShotcut.Refresh()

                Dim Simage As Image = Curimg

                ' The canvas takes over the picture's Tag array, and strBgName keeps the file name
                ' without the "bg" prefix. RemoveBackgroundToolStripMenuItem_Click adds that
                ' prefix back.
                PicPrintShotcut.Tag = CurPicturebox.Tag
                CurPicturebox.Image = Nothing
                Dim strImagePath As String = CurPicturebox.ImageLocation
                strBgName = My.Computer.FileSystem.GetFileInfo(strImagePath).Name
                PicPrintShotcut.Controls.Remove(CurPicturebox)
                ' strControlsList is removed at SelectedIndex before the combo item is. Removing
                ' the combo item changes SelectedIndex, so doing it the other way round would
                ' remove the wrong list entry.
                strControlsList.RemoveAt(cboControls.SelectedIndex)
                cboControls.Items.RemoveAt(cboControls.SelectedIndex)
                Dim srcRect As New Rectangle()
                PicPrintShotcut.Image = Nothing
                Dim imgPicW As Double = PicPrintShotcut.Width
                Dim imgPicH As Double = PicPrintShotcut.Height


                Curimg = Nothing
                ' The removed control still holds its bounds. For example, a picture at (100,50)
                ' sized 200x150 is stretched into that same rectangle of an 800x600 bitmap, and
                ' the rest of the bitmap stays empty over the white canvas colour.
                srcRect = New Rectangle(CurPicturebox.Left, CurPicturebox.Top, CurPicturebox.Width, CurPicturebox.Height)
                CurPicturebox = Nothing

                Dim NewImage = New Bitmap(CInt(imgPicW), CInt(imgPicH))
                Dim g As Graphics = Graphics.FromImage(NewImage)

                g.DrawImage(Simage, srcRect)

                Simage = Nothing
                g.Save()
                g.Dispose()
                PicPrintShotcut.AccessibleDefaultActionDescription = "0X0"

                PicPrintShotcut.BackColor = Color.White
                btnUpdateFlyerBGColor.BackColor = Color.White
                PicPrintShotcut.Image = NewImage

                Application.DoEvents()
                GC.Collect()
                ' If an existing bg file cannot be deleted, the error is ignored here. The Save
                ' that follows may then throw, which reaches the outer catch.
                Try
                    If System.IO.File.Exists(FlyerWorkingPath & "\CurrentFlyer\bg" & strBgName) Then
                        My.Computer.FileSystem.DeleteFile(FlyerWorkingPath & "\CurrentFlyer\bg" & strBgName)
                    End If
                Catch ax As Exception
                End Try

                Application.DoEvents()
                GC.Collect()
                NewImage.Save((FlyerWorkingPath & "\CurrentFlyer\bg" & strBgName).Replace("\", "/"))
                NewImage = Nothing
                ' Failure to delete the picture's original file is also ignored, and the new
                ' background stays in place.
                Try
                    If System.IO.File.Exists(strImagePath) Then
                        My.Computer.FileSystem.DeleteFile(strImagePath)
                    End If
                Catch ax As Exception
                End Try
                strImagePath = Nothing
            End If
        Catch ax As Exception
            MessageBox.Show(ax.Message, "Easy Flyer Creator EFC345", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' The shade goes to the front first, then the border, then the picture. This leaves the
    ''' picture on top, its border under it and the shade under both.
    ''' </summary>
    Private Sub MoveToFrontToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MoveToFrontToolStripMenuItem.Click
        If CurPicturebox IsNot Nothing Then
            Dim ctrl() = PicPrintShotcut.Controls.Find(CurPicturebox.Name & "_Shade", True)
            Dim ctrlBorder() = PicPrintShotcut.Controls.Find(CurPicturebox.Name & "_Border", True)
            If ctrl.Length > 0 Then
                ctrl(0).BringToFront()
            End If
            If ctrlBorder.Length > 0 Then
                ctrlBorder(0).BringToFront()
            End If
            CurPicturebox.BringToFront()
            ctrl = Nothing
            ctrlBorder = Nothing
        End If
    End Sub

    ''' <summary>
    ''' The picture is sent to the back first, then the border, then the shade. The three end up at
    ''' the bottom of the stack with their stacking among themselves unchanged: shade lowest, then
    ''' border, then picture.
    ''' </summary>
    Private Sub MoveForwardToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MoveForwardToolStripMenuItem.Click
        If CurPicturebox IsNot Nothing Then
            CurPicturebox.SendToBack()
            Dim ctrl() = PicPrintShotcut.Controls.Find(CurPicturebox.Name & "_Shade", True)
            Dim ctrlBorder() = PicPrintShotcut.Controls.Find(CurPicturebox.Name & "_Border", True)
            If ctrlBorder.Length > 0 Then
                ctrlBorder(0).SendToBack()
            End If
            If ctrl.Length > 0 Then
                ctrl(0).SendToBack()
            End If
            ctrl = Nothing
            ctrlBorder = Nothing
        End If
    End Sub

    Private Sub DeleteMainToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteMainToolStripMenuItem.Click
        DeleteToolStripMenuItem_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Keeps a reference to the live control and copies Tag slots 0 to 14 into CopyCtrlArr. Later
    ''' changes to the source's Tag do not affect pastes, but width, height and ImageLocation are
    ''' read from the live control when pasting. CopyCount restarts at 1, and Paste is enabled only
    ''' when something was selected.
    ''' </summary>
    Private Sub CopyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyToolStripMenuItem.Click
        CopyedControl = CurrentSelectedControl
        If CurrentSelectedControl IsNot Nothing Then
            For i As Integer = 0 To 14
                CopyCtrlArr(i) = CurrentSelectedControl.Tag(i)
            Next
        End If

        CopyCount = 1
        If CopyedControl Is Nothing Then
            PasteMenu.Enabled = False
        Else
            PasteMenu.Enabled = True
        End If
    End Sub

    Private Sub PasteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasteToolStripMenuItem.Click
        If CopyedControl IsNot Nothing Then
            Try
                Dim ExtPictureBox As New PictureBoxEx
                ExtPictureBox = CopyedControl
                ' Each paste takes its own array from the snapshot, and slot 12 gets a numbered
                ' name, e.g. "logo_Copy1" and then "logo_Copy2" on later pastes. The source keeps its Tag.
                Dim PasteArr(15) As String
                For i As Integer = 0 To 14
                    PasteArr(i) = CopyCtrlArr(i)
                Next
                PasteArr(12) = CopyCtrlArr(12) & "_Copy" & CopyCount
                ' A name starting with "l" takes the text-layer path, which uses lblCount and sets
                ' bPasted while the control is created. Any other name is treated as a picture,
                ' and its file is duplicated.
                If ExtPictureBox.Name.StartsWith("l") Then
                    bPasted = True
                    CreateTextControl_New("label" & lblCount, iMouseDownX, iMouseDownY, ExtPictureBox.Width, ExtPictureBox.Height, Color.Transparent.Name, "", 0, "1", True, True, PasteArr)
                    lblCount += 1
                    bPasted = False
                    cboControls.SelectedIndex = cboControls.Items.Count - 1
                    txtUpdateText_TextChanged(sender, e)
                Else
                    ' The copy goes into the folder of the source file, with the canvas control
                    ' count put in front of the name. For example, logo.png with 7 controls on the
                    ' canvas becomes 7logo.png in the same folder. Any existing file at that path
                    ' is deleted first, so File.Copy, which does not overwrite, does not fail.
                    Dim str As String = My.Computer.FileSystem.GetDirectoryInfo(ExtPictureBox.ImageLocation).Parent.FullName & "\" & PicPrintShotcut.Controls.Count & My.Computer.FileSystem.GetFileInfo(ExtPictureBox.ImageLocation).Name
                    If System.IO.File.Exists(str) Then System.IO.File.Delete(str)
                    If System.IO.File.Exists(ExtPictureBox.ImageLocation) Then
                        System.IO.File.Copy(ExtPictureBox.ImageLocation, str)
                    Else
                        MessageBox.Show(LanguageKeyWords.msgCanNotCopyItem, "Easy Flyer Creator", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        ' Leaving here skips the CopyCount increment, so the next paste reuses the
                        ' same copy number.
                        Exit Sub
                    End If
                    CreateTextControl_New("pictureBox" & picCount, iMouseDownX, iMouseDownY, ExtPictureBox.Width, ExtPictureBox.Height, Color.Transparent.Name, str, 0, 1, True, True, PasteArr)
                    picCount += 1
                    ' The search looks for the name that was just used, because picCount has
                    ' already been increased. It checks only the canvas's direct children.
                    Dim cntrl() = PicPrintShotcut.Controls.Find("pictureBox" & picCount - 1, False)
                    If cntrl.Length > 0 Then
                        Dim extRct As PictureBoxEx = cntrl(0)
                        CurPicturebox = extRct

                        Dim ms As IO.FileStream = New IO.FileStream(str, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.Read)
                        Dim iCurimage As Bitmap
                        Dim currentImag As Image
                        ' The pasted picture is rebuilt from its new file through ImageEffects, in
                        ' the same way SetImgShadowDirection rebuilds a picture.
                        iCurimage = BitmapCopy(ms)
                        currentImag = iCurimage
                        ms.Close()
                        If System.IO.File.Exists(str) Then
                            If currentImag IsNot Nothing Then
                                extRct.Image = ImageEffects(currentImag)
                            End If
                            currentImag = Nothing
                        End If

                    End If
                    cntrl = Nothing
                    cboControls.SelectedIndex = cboControls.Items.Count - 1
                    ' Outline and shadow are rebuilt for the pasted picture after its Tag is
                    ' filled from the snapshot.
                    SetImgOutline()
                    SetImgShadow()
                End If
                CopyCount += 1
            Catch ax As Exception
                MessageBox.Show(ax.Message, "Easy Flyer Creator EFC346", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub

    Private Sub ToolStripMenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem6.Click
        PasteToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub RemoveBackgroundToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoveBackgroundToolStripMenuItem.Click
        Try
            ' SetBackground saves the file as "bg" plus strBgName but stores the name without the
            ' prefix, so the prefix is added here before the delete.
            If Not strBgName.StartsWith("bg") Then strBgName = "bg" & strBgName
            If My.Computer.FileSystem.FileExists(FlyerWorkingPath & "\CurrentFlyer\" & strBgName) = True Then
                My.Computer.FileSystem.DeleteFile(FlyerWorkingPath & "\CurrentFlyer\" & strBgName)
            End If

            PicPrintShotcut.ImageLocation = Nothing
            PicPrintShotcut.Image = Nothing
        Catch ax As Exception
            MessageBox.Show(ax.Message, "Easy Flyer Creator EFC347", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub PicPrintShotcut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicPrintShotcut.Click
        If CurPicturebox IsNot Nothing Then
            ' A text layer ("l" name) with empty text cannot be left as it is. BlankLayerMessage
            ' decides whether the layer is deleted or the text box gets focus, and Return skips
            ' clearing the border.
            If txtUpdateText.Text.Trim.Length = 0 And CurPicturebox.Name.StartsWith("l") Then
                Dim strMsg As Boolean = BlankLayerMessage()
                If strMsg Then
                    DeleteToolStripMenuItem_Click(sender, e)
                Else
                    txtUpdateText.Focus()
                End If
                Return
            End If
        End If
        If CurPicturebox IsNot Nothing Then
            CurPicturebox.BorderStyle = BorderStyle.None
        End If
    End Sub

    ''' <summary>
    ''' Every pointer move over the canvas updates the position that dropped pictures and pasted
    ''' layers use, so they appear where the pointer last was.
    ''' </summary>
    Private Sub PicPrintShotcut_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PicPrintShotcut.MouseMove
        iMouseDownX = e.X
        iMouseDownY = e.Y
    End Sub

#End Region

End Class
