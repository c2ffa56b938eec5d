' Builds and restores the picture and text effects: image outlines and drop shadows, rotation once
' a picture has loaded, filling the effect panel from a stored settings array, and laying a frame
' image behind a picture. Outlines and shadows are separate picture controls named after the
' selected control with a "_Border" or "_Shade" suffix. Each run deletes the old one and, when the
' width box is above zero, builds a new one through CreateTextControl_New. Both depend on
' ShadSelectedControl and on its Tag being a string array whose item 15 holds the base size as
' "width X height". FrameImage reads the frame path from item 5 of the class-level arr, loads it
' through BitmapCopy and layers the picture over it with MergeImages.
Imports System.IO
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Imports System.Configuration.ConfigurationSettings
Imports System.Threading.Thread
Imports System.Security
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports System.Drawing.Imaging
Imports System.Security.Cryptography
Partial Class frmMain
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Rebuilds the outline around ShadSelectedControl from the outline width box and color button.
    ''' An outline of width w is 2w wider and 2w taller than the control and moved w up and left, so
    ''' it overhangs every side equally. A width of 0 only removes the old outline, and any parse or
    ''' lookup failure ends in the message box.
    ''' </summary>
    Private Sub ImageBorderEffect()
        ChangeOccurred = True
        Dim ctr1() As Control
        Dim picx As PictureBoxEx
        Try
            Dim pic As New PictureBoxEx
            ' The method ends early here, so the cursor and loading indicators are reset before
            ' leaving.
            If ShadSelectedControl Is Nothing Then
                Cursor = Cursors.Default
                lblLoading.Visible = False
                picProgressLoading.Visible = False
                Exit Sub
            End If
            ' If the outline itself is selected, the work moves to its owner: stripping the suffix
            ' from "Photo1_Border" finds "Photo1" and makes it the selection.
            If ShadSelectedControl.Name.EndsWith("_Border") Then
                ctr1 = PicPrintShotcut.Controls.Find(ShadSelectedControl.Name.Replace("_Border", ""), True)
                ShadSelectedControl = ctr1(0)
            End If
            ' Only one outline per control is kept: any existing one under PicPrintShotcut is
            ' taken out before a new one is made.
            Dim ctr() As Control = PicPrintShotcut.Controls.Find(ShadSelectedControl.Name & "_Border", True)
            If ctr.Length > 0 Then
                picx = CType(ctr(0), PictureBoxEx)
                picx.Dispose()
                picx.Image = Nothing
                pic = CType(ctr(0), PictureBoxEx)
                PicPrintShotcut.Controls.Remove(ctr(0))
            End If
            ' Converting the width text to Double throws on non-numeric input, which lands in the
            ' catch.
            If CType(txtImgOutlineWidth.Text, Double) > 0 Then
                'CreateBorder
                Dim arr() As String = ShadSelectedControl.Tag(15).Split("X")
                If arr.Length > 0 Then
                    ShadSelectedControl.Width = arr(0)
                    ShadSelectedControl.Height = arr(1)
                End If
                arr = Nothing
                ' Worked example: a 120 by 80 control with outline 5 gives 130 by 90 for the
                ' outline size passed on below.
                Dim txtouter As Integer = ShadSelectedControl.Width
                Dim typeheight As Integer = ShadSelectedControl.Height
                If CType(txtImgOutlineWidth.Text, Double) > 0 Then
                    txtouter += (2 * CType(txtImgOutlineWidth.Text, Double))
                    typeheight += (2 * CType(txtImgOutlineWidth.Text, Double))
                End If
                ' The fill uses the outline color at full opacity, since FromArgb(255, ...)
                ' replaces any alpha on the button color.
                Dim curbitmap As Bitmap = New Bitmap(txtouter, typeheight)
                Dim gra As Graphics = Graphics.FromImage(curbitmap)
                Dim sb As New SolidBrush(Color.FromArgb(255, btnImgOutLineColor.BackColor))
                gra.FillRectangle(sb, 0, 0, curbitmap.Width, curbitmap.Height)
                gra.Save()
                gra = Nothing
                ' The outline starts at the control's location and is shifted left and up by the
                ' width, e.g. a control at 40,30 with outline 5 puts the outline at 35,25.
                pic.Location = ShadSelectedControl.Location
                pic.Name = ShadSelectedControl.Name & "_Border"
                pic.BorderStyle = BorderStyle.FixedSingle
                If CType(txtImgOutlineWidth.Text, Double) > 0 Then
                    pic.Width += (2 * CType(txtImgOutlineWidth.Text, Double))
                    pic.Height += (2 * CType(txtImgOutlineWidth.Text, Double))
                    pic.Left = pic.Location.X - CType(txtImgOutlineWidth.Text, Double)
                    pic.Top = pic.Location.Y - CType(txtImgOutlineWidth.Text, Double)
                End If
                ' A blank 16-item array, the length of the controls' Tag arrays, goes to
                ' CreateTextControl_New with the outline name, shifted position, enlarged size and
                ' a transparent background color name.
                Dim arrr(15) As String
                Dim strloc As String = "0 X 0"
                CreateTextControl_New(pic.Name, pic.Location.X, pic.Location.Y, txtouter, typeheight, Color.Transparent.Name, pic.ImageLocation, ShadSelectedControl.AccessibleDescription, "1", False, True, arrr)
                arrr = Nothing
            End If
            pic = Nothing
            picx = Nothing
            ctr = Nothing
            ctr1 = Nothing
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Easy Flyer Creator EFC330", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the drop shadow of ShadSelectedControl: a block of the shadow color with the
    ''' control's base size, offset by the shadow width toward the corner chosen by the radio
    ''' buttons. A width of 0 only removes the old shadow.
    ''' </summary>
    Private Sub ImageShadowEffect(ByVal img As Image)
        ChangeOccurred = True
        Try
            If ShadSelectedControl Is Nothing Then
                Cursor = Cursors.Default
                lblLoading.Visible = False
                picProgressLoading.Visible = False
                Exit Sub
            End If
            ' GC.Collect runs here and again at the end, around the bitmaps and controls dropped
            ' during the rebuild.
            GC.Collect()
            Dim pic As New PictureBoxEx
            Dim ctr1() As Control
            ' Selecting the shadow itself redirects the work to its owner, found by removing the
            ' "_Shade" suffix.
            If ShadSelectedControl.Name.EndsWith("_Shade") Then
                ctr1 = PicPrintShotcut.Controls.Find(ShadSelectedControl.Name.Replace("_Shade", ""), True)
                ShadSelectedControl = ctr1(0)
            End If
            ctr1 = Nothing
            ' The old shadow is searched for recursively through the form's own Controls, then
            ' disposed and removed before the new one is built.
            Dim ctr() As Control = Controls.Find(ShadSelectedControl.Name & "_Shade", True)
            If ctr.Length > 0 Then
                Dim picx As PictureBoxEx = CType(ctr(0), PictureBoxEx)
                picx.Dispose()
                picx.Image = Nothing
                picx.ImageLocation = Nothing
                pic = CType(ctr(0), PictureBoxEx)
                picx = Nothing
                ctr(0).Dispose()
                Controls.Remove(ctr(0))
            End If
            ctr = Nothing
            ' As with the outline, the base size from Tag(15) is restored first, so the shadow
            ' matches the control's base width and height.
            If CType(txtImgShadowWidth.Text, Double) > 0 Then
                Dim arr() As String = ShadSelectedControl.Tag(15).Split("X")
                If arr.Length > 0 Then
                    ShadSelectedControl.Width = arr(0)
                    ShadSelectedControl.Height = arr(1)
                End If
                arr = Nothing
                Dim curbitmap As Bitmap = New Bitmap(ShadSelectedControl.Width, ShadSelectedControl.Height)
                Dim gra As Graphics = Graphics.FromImage(curbitmap)
                Dim sb As New SolidBrush(Color.FromArgb(255, btnImgShadowColor.BackColor))
                gra.FillRectangle(sb, 0, 0, curbitmap.Width, curbitmap.Height)
                gra.Save()
                gra = Nothing
                pic.Location = ShadSelectedControl.Location
                pic.Name = ShadSelectedControl.Name & "_Shade"
                pic.BorderStyle = BorderStyle.FixedSingle

                ' Each corner adds or subtracts the width on both axes: with the control at 40,30
                ' and width 6, left-top gives 34,24, left-bottom 34,36, right-top 46,24 and
                ' right-bottom 46,36. With none of these checked the shadow sits exactly under the
                ' control.
                If rdoImgLeftTop.Checked Then
                    pic.Left = pic.Left - CType(txtImgShadowWidth.Text, Double)
                    pic.Top = pic.Top - CType(txtImgShadowWidth.Text, Double)

                ElseIf rdoImgLeftBottom.Checked Then
                    pic.Left = pic.Left - CType(txtImgShadowWidth.Text, Double)
                    pic.Top = pic.Top + CType(txtImgShadowWidth.Text, Double)

                ElseIf rdoImgRightTop.Checked Then
                    pic.Left = pic.Left + CType(txtImgShadowWidth.Text, Double)
                    pic.Top = pic.Top - CType(txtImgShadowWidth.Text, Double)

                ElseIf rdoImgRightBottom.Checked Then
                    pic.Left = pic.Left + CType(txtImgShadowWidth.Text, Double)
                    pic.Top = pic.Top + CType(txtImgShadowWidth.Text, Double)
                End If
                Dim arrr(15) As String
                curbitmap = Nothing
                ' The shadow is created at the offset position with the control's own size and a
                ' blank 16-item array.
                CreateTextControl_New(pic.Name, pic.Location.X, pic.Location.Y, ShadSelectedControl.Width, ShadSelectedControl.Height, Color.Transparent.Name, pic.ImageLocation, ShadSelectedControl.AccessibleDescription, "1", False, True, arrr)
                arrr = Nothing
                pic.Invalidate()
            End If
            img = Nothing
            pic = Nothing
            GC.Collect()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Easy Flyer Creator EFC331", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Has the signature of an AsyncCompletedEventHandler, such as a picture box's LoadCompleted.
    ''' It finds the sender by name under PicPrintShotcut. If item 5 of its Tag array holds a
    ''' non-zero angle, it resizes the picture to the base size in item 15 and rotates it; otherwise
    ''' it sets the rotation box and track bar to 0. PicPrintShotcut is refreshed afterwards, even
    ''' after an error message.
    ''' </summary>
    Private Sub PaintPictureBox(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
        Dim pic As New PictureBoxEx
        Dim ctr() As Control
        Dim str As String, iWidth As Integer, iHeight As Integer
        Dim valsplit() As String
        Try
            ' Only a PictureBoxEx sender supplies a name; for any other sender str stays Nothing,
            ' Controls.Find throws on it, and the message box shows.
            If sender.GetType().Name = "PictureBoxEx" Then str = CType(sender, PictureBoxEx).Name
            ctr = PicPrintShotcut.Controls.Find(str, True)
            If ctr.Length > 0 Then
                pic = CType(ctr(0), PictureBoxEx)
                Dim txtimgarr() As String = New String(15) {}
                txtimgarr = CType(ctr(0).Tag, String())
                pic.Tag = txtimgarr
                ' Item 5 holds the rotation as text; Nothing and "0" both mean unrotated.
                If Not txtimgarr(5) Is Nothing Then
                    If Not CType(txtimgarr(5), Double) = 0 Then
                        ' Setting the track bar throws if the angle is outside its range, and the
                        ' catch reports it.
                        TrackImgRotation.Value = CType(txtimgarr(5), Integer)
                        pic.BorderStyle = BorderStyle.None
                        ' The base "width X height" is applied before rotating, so SimpleRotation
                        ' starts from the unrotated size; bPicPaintLoaded is true only for that
                        ' call.
                        valsplit = pic.Tag(15).Split("X")
                        iWidth = CType(valsplit(0), Integer)
                        iHeight = CType(valsplit(1), Integer)
                        valsplit = Nothing
                        pic.Width = iWidth
                        pic.Height = iHeight
                        bPicPaintLoaded = True
                        SimpleRotation(pic)
                        bPicPaintLoaded = False
                    Else
                        txtImgRotationWidth.Text = 0
                        TrackImgRotation.Value = 0
                    End If
                Else
                    txtImgRotationWidth.Text = 0
                    TrackImgRotation.Value = 0
                End If
                txtimgarr = Nothing
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Easy Flyer Creator EFC333", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        ctr = Nothing
        pic = Nothing
        PicPrintShotcut.Refresh()
    End Sub

    ''' <summary>
    ''' Fills the effect panel from a stored settings array. For any strType other than "label",
    ''' items 0 to 4 are outline width, outline color, shadow width, shadow color and shadow corner,
    ''' and item 6 is the picture location. For labels, items 0 to 11 are outline state, outline
    ''' color, shadow width, shadow color, corner, rotation, text, font, style, size, alignment and
    ''' text color. A Nothing array leaves the panel unchanged.
    ''' </summary>
    Private Sub SetControlValues(ByVal arr() As String, ByVal strType As String)
        Try
            If Not arr Is Nothing Then
                If Not strType = "label" Then
                    txtImgOutlineWidth.Text = CType(arr(0), Integer)
                    TrackImgOutline.Value = arr(0)
                    If Not arr(1) = "" Then
                        ' A color is stored either as "R,G,B", e.g. "255,128,0", split and rebuilt
                        ' with Color.FromArgb, or as a name such as "Red" for Color.FromName; an
                        ' empty value means black. The other color items below use the same
                        ' format.
                        If arr(1).Contains(",") Then
                            Dim strarrr() As String = arr(1).Split(",")
                            btnImgOutLineColor.BackColor = Color.FromArgb(CType(strarrr(0), Integer), CType(strarrr(1), Integer), CType(strarrr(2), Integer))
                        Else
                            btnImgOutLineColor.BackColor = Color.FromName(CType(arr(1), String))
                        End If

                    Else
                        btnImgOutLineColor.BackColor = Color.Black
                    End If
                    txtImgShadowWidth.Text = CType(arr(2), Integer)
                    TrackImgShadow.Value = arr(2)
                    If Not arr(3) = "" Then
                        If arr(3).Contains(",") Then
                            Dim strarrr() As String = arr(3).Split(",")
                            btnImgShadowColor.BackColor = Color.FromArgb(CType(strarrr(0), Integer), CType(strarrr(1), Integer), CType(strarrr(2), Integer))
                        Else
                            btnImgShadowColor.BackColor = Color.FromName(CType(arr(3), String))
                        End If
                    Else
                        btnImgShadowColor.BackColor = Color.Black
                    End If
                    ' Corner codes 1 to 4 select left-top, left-bottom, right-top and
                    ' right-bottom. The text item is compared with a number, so "1" matches 1. A
                    ' shadow width of 0 selects the center option whatever item 4 holds.
                    If Not CType(arr(2), Integer) = 0 Then
                        If arr(4) = 1 Then
                            rdoImgLeftTop.Checked = True
                        ElseIf arr(4) = 2 Then
                            rdoImgLeftBottom.Checked = True
                        ElseIf arr(4) = 3 Then
                            rdoImgRightTop.Checked = True
                        ElseIf arr(4) = 4 Then
                            rdoImgRightBottom.Checked = True
                        End If
                    Else
                        rdoImgCenter.Checked = True
                    End If

                    txtImgLocation.Text = arr(6)
                    ' Image rotation comes from the current control's AccessibleDescription, not
                    ' the array, and must convert to an integer within the track bar's range.
                    txtImgRotationWidth.Text = CurrentSelectedControl.AccessibleDescription
                    TrackImgRotation.Value = CType(CurrentSelectedControl.AccessibleDescription, Integer)
                Else
                    ' bTextValuesLoading stays true while the text controls are filled and is
                    ' cleared both at the end and in the catch.
                    bTextValuesLoading = True
                    ' VB string comparison treats Nothing as equal to "", so this
                    ' non-short-circuit Or cannot fail on a missing item.
                    If arr(0) Is Nothing Or arr(0) = "" Then
                        ChkTextOutline.Checked = False
                    Else
                        ChkTextOutline.CheckState = arr(0)
                    End If
                    If arr(1) Is Nothing Or arr(1) = "" Then
                        btnTextOutlineColor.BackColor = Color.Black
                    Else
                        If arr(1).Contains(",") Then
                            Dim strarrr() As String = arr(1).Split(",")
                            btnTextOutlineColor.BackColor = Color.FromArgb(CType(strarrr(0), Integer), CType(strarrr(1), Integer), CType(strarrr(2), Integer))
                        Else
                            btnTextOutlineColor.BackColor = Color.FromName(CType(arr(1), String))
                        End If

                    End If
                    If arr(2) Is Nothing Or arr(2) = "" Then
                        ' A missing shadow width becomes 0 in both the box and the track bar.
                        txtTextShadow.Text = 0
                        TrackTextShadow.Value = 0
                    Else
                        txtTextShadow.Text = CType(arr(2), Integer)
                        TrackTextShadow.Value = arr(2)
                    End If

                    If arr(3) Is Nothing Or arr(3) = "" Then
                        btnTextShadowColor.BackColor = Color.Black
                    Else
                        If arr(3).Contains(",") Then
                            Dim strarrr() As String = arr(3).Split(",")
                            btnTextShadowColor.BackColor = Color.FromArgb(CType(strarrr(0), Integer), CType(strarrr(1), Integer), CType(strarrr(2), Integer))
                        Else
                            btnTextShadowColor.BackColor = Color.FromName(CType(arr(3), String))
                        End If

                    End If
                    ' Val turns the width text into a number, so a blank width counts as 0 and
                    ' selects the middle option.
                    If Not Val(arr(2)) = 0 Then
                        If arr(4) = 1 Then
                            rdoTextTopLeft.Checked = True
                        ElseIf arr(4) = 2 Then
                            rdoTextbottomLeft.Checked = True
                        ElseIf arr(4) = 3 Then
                            rdoTextTopRight.Checked = True
                        ElseIf arr(4) = 4 Then
                            rdoTextbottomRight.Checked = True
                        End If
                    Else
                        rdoButtonMiddle.Checked = True
                    End If
                    If Not arr(5) Is Nothing And Not arr(5) = "" Then
                        txtTextRotate.Text = CType(arr(5), Integer)
                        TrackTextRotate.Value = CType(arr(5), Integer)
                    Else
                        txtTextRotate.Text = 0
                        TrackTextRotate.Value = 0
                    End If
                    ' A missing text item puts the default prompt into txtText, while an empty one
                    ' becomes a single space in txtUpdateText; txtText is later copied from
                    ' txtUpdateText.
                    If arr(6) Is Nothing Then
                        txtText.Text = "Add Your Text"
                    Else
                        If arr(6) = "" Then
                            txtUpdateText.Text = " "
                        Else
                            txtUpdateText.Text = arr(6).ToString()
                        End If

                    End If


                    If arr(7) Is Nothing Or arr(7) = "" Then
                        cmbFontName.Text = "Arial"
                    Else
                        cmbFontName.Text = arr(7).ToString()
                    End If
                    If arr(8) Is Nothing Or arr(8) = "" Then
                        cmbStyle.Text = "Regular"
                    Else
                        cmbStyle.Text = arr(8).ToString()
                    End If
                    ' Size defaults to 8; a stored size is also kept in intTextSizeVal and must
                    ' convert to Integer, e.g. "12" gives 12.
                    If arr(9) Is Nothing Or arr(9) = "" Then
                        cboSize.Text = 8
                        intTextSizeVal = 8
                    Else
                        cboSize.Text = arr(9).ToString()
                        intTextSizeVal = CType(arr(9).ToString(), Integer)
                    End If

                    txtText.Text = txtUpdateText.Text
                    ' Alignment must be exactly "Left", "Center" or "Right"; any other value
                    ' leaves the alignment radios as they were.
                    If arr(10) = "Left" Then
                        rdoLeftAlign.Checked = True
                    ElseIf arr(10) = "Center" Then
                        rdoCenterAlign.Checked = True
                    ElseIf arr(10) = "Right" Then
                        rdoRightAlign.Checked = True
                    End If
                    ' The text color is set on both TextColor and the fore color button.
                    If arr(11) Is Nothing Or arr(11) = "" Then
                        TextColor = Color.Black
                        btnTextForeColor.BackColor = Color.Black
                    Else
                        If arr(11).Contains(",") Then
                            Dim strarrr() As String = arr(11).Split(",")
                            TextColor = Color.FromArgb(CType(strarrr(0), Integer), CType(strarrr(1), Integer), CType(strarrr(2), Integer))
                            btnTextForeColor.BackColor = Color.FromArgb(CType(strarrr(0), Integer), CType(strarrr(1), Integer), CType(strarrr(2), Integer))
                        Else
                            TextColor = Color.FromName(CType(arr(11), String))
                            btnTextForeColor.BackColor = Color.FromName(CType(arr(11), String))
                        End If
                    End If
                    bTextValuesLoading = False
                End If
            End If
        Catch ex As Exception
            bTextValuesLoading = False
            MessageBox.Show(ex.Message, "Easy Flyer Creator EFC302", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Draws ImageBack and then ImageFore, both unscaled at 0,0, onto a copy of ImageBack, which
    ''' is returned; neither image is changed. Returns Nothing if drawing fails.
    ''' </summary>
    Private Function MergeImages(ByVal ImageBack As Image, ByVal ImageFore As Image) As Image
        Try
            Dim gA As Graphics = Nothing
            Dim bmpA As Image = ImageBack
            Dim bmpB As Image = ImageFore
            ' The destination is a copy of the background, so ImageFore is drawn after it and keeps
            ' its own pixels on top.
            Dim bmpDestination As Image = CType(bmpA.Clone(), Image)
            gA = Graphics.FromImage(bmpDestination)
            gA.DrawImageUnscaled(bmpA, 0, 0)
            ' Both images are placed at the top-left corner, and the result keeps ImageBack's
            ' size, so any part of ImageFore beyond it is cut off.
            gA.DrawImageUnscaled(bmpB, 0, 0)
            gA.Save()
            MergeImages = bmpDestination
            gA = Nothing
            bmpA = Nothing
            bmpB = Nothing
            bmpDestination = Nothing
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Easy Flyer Creator EFC332", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

    ''' <summary>
    ''' A copy of the picture in the stream, so the stream can be closed while the copy is in use.
    ''' </summary>
    Private Shared Function BitmapCopy(ByVal stream As Stream) As Bitmap
        ' The caller owns the returned copy; src is disposed when the Using block ends.
        Using src As New Bitmap(stream)
            Return New Bitmap(src)
        End Using
    End Function

    ''' <summary>
    ''' Puts the frame image named by arr(5) behind pic. The frame is stretched to pic's size on a
    ''' blank bitmap, then pic is drawn over it with MergeImages, so the frame shows through only
    ''' where pic has transparent pixels. If no file exists at arr(5), the file at
    ''' CurPicturebox.ImageLocation is loaded and returned instead. Errors return Nothing after a
    ''' message.
    ''' </summary>
    Private Function FrameImage(ByVal pic As Image) As Image
        Dim bmpFiller As Bitmap = New Bitmap(pic.Width, pic.Height)
        Dim g As Graphics = Graphics.FromImage(bmpFiller)
        Dim r As New Rectangle(0, 0, bmpFiller.Width, bmpFiller.Height)
        ' The filler takes pic's resolution, so both images carry the same DPI when MergeImages
        ' draws them.
        bmpFiller.SetResolution(pic.HorizontalResolution, pic.VerticalResolution)

        Dim NewImageDirector As Image = Nothing
        Dim stream As FileStream
        Try
            ''Open the frame image from the file system
            If Not File.Exists(arr(5)) Then
                ' BitmapCopy lets the stream be closed right after loading, so the file is not
                ' held open by the returned bitmap.
                stream = New FileStream(CurPicturebox.ImageLocation, FileMode.Open)
                Dim bmp As Bitmap = BitmapCopy(stream)
                FrameImage = bmp
                stream.Close()
            Else
                stream = New FileStream(CType(arr(5), String), FileMode.Open, FileAccess.Read, FileShare.Read)
                Dim bmp As Bitmap = BitmapCopy(stream)
                NewImageDirector = bmp
                stream.Close()
                ' Drawing into r, which covers the whole filler, stretches the frame to pic's
                ' width and height, e.g. a 400 by 300 frame on a 200 by 150 picture is drawn at
                ' half size.
                g.DrawImage(NewImageDirector, r)
                g.Save()
                ' bmpFiller is the background and pic the foreground, so the result has pic's size
                ' with the frame beneath it.
                pic = MergeImages(bmpFiller, pic)
                FrameImage = pic
            End If
        Catch ex As Exception
            FrameImage = Nothing
            MessageBox.Show(ex.Message, "Easy Flyer Creator EFC334", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            pic = Nothing
            NewImageDirector = Nothing
            g = Nothing
            r = Nothing
            bmpFiller = Nothing
        End Try
    End Function

End Class
