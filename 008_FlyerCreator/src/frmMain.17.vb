' Applies effects to the picture box held in CurPicturebox. ImageEffects restores the box size,
' applies a mask from arr(7), and passes rotation through SimpleRotation to RotateImage.
' RotateImage turns the bitmap about its center by the slider angle and grows the box to fit. It
' then rebuilds any companion "_Border" and "_Shade" boxes as solid color fills turned by the same
' angle. The methods share the slider, arr, bPicPaintLoaded and the wait cursor and loading
' indicators, which each shows while working and hides on its normal exits.
Imports System.Windows.Forms
Imports Microsoft.Win32
Imports System.Globalization.CultureInfo
Imports TorraToControls
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Holding Tools for Effects"

    'Holders for Shadow move and delete tools

#End Region

#Region "Image Manipulation"
    ''' <summary>
    ''' Marks the document changed, runs the mask and rotation steps on CurPicturebox and returns
    ''' the image the box ends up showing. If any step throws, the error is shown and the caller's
    ''' original pic is returned.
    ''' </summary>
    Function ImageEffects(ByVal pic As Image) As Image
        'This function will be used to quarry data on the image an be expanded
        ChangeOccurred = True
        Try
            Dim img As Image
            Cursor = Cursors.WaitCursor
            lblLoading.Visible = True
            picProgressLoading.Visible = True
            ' Shapes keep the image already in the box. Other boxes take pic and get their size
            ' back from Tag(15), stored as width and height joined by an upper-case X, so
            ' "200X150" gives a 200 by 150 box.
            If Not CurPicturebox.Name.Contains("_Shape") Then
                img = pic
                CurPicturebox.Image = img

                Dim arr1() As String = CurPicturebox.Tag(15).Split("X")
                If arr1.Length > 0 Then
                    CurPicturebox.Width = arr1(0)
                    CurPicturebox.Height = arr1(1)
                End If
            End If
            img = CurPicturebox.Image
            CurPicturebox.Image = img

            ' A non-empty arr(7) is handed to MaskImage, and the masked result replaces the box
            ' image before any rotation is applied.
            If arr(7) IsNot Nothing And arr(7) <> "" Then
                CurPicturebox.Image = MaskImage(arr(7), CurPicturebox.Image)
            End If

            ' A zero angle skips rotation entirely. Both branches still record the angle in
            ' arr(5), and AccessibleDescription also holds the current angle after either path.
            If TrackImgRotation.Value <> 0 Then
                SimpleRotation(CurPicturebox)
                arr(5) = TrackImgRotation.Value
            Else
                arr(5) = TrackImgRotation.Value
                CurPicturebox.AccessibleDescription = TrackImgRotation.Value
            End If

            CurPicturebox.Refresh()
            img = CurPicturebox.Image
            Return img
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Easy Flyer Creator EFC335", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return pic
        Finally
            Cursor = Cursors.Default
            lblLoading.Visible = False
            picProgressLoading.Visible = False
        End Try

    End Function

    ''' <summary>
    ''' Companion "_Shade" and "_Border" boxes are skipped because RotateImage redraws them whenever
    ''' their owning picture is rotated.
    ''' </summary>
    Private Sub SimpleRotation(ByVal Pic As PictureBoxEx)
        If Pic Is Nothing Then Exit Sub
        If Pic.Name.Contains("_Shade") Or Pic.Name.Contains("_Border") Then Exit Sub
        txtImgRotationWidth.Text() = TrackImgRotation.Value
        Try
            ' Errors are caught here, so the angle at the next line is stored even when the
            ' rotation fails.
            RotateImage(Pic, TrackImgRotation.Value)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Easy Flyer Creator EFC336", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Pic.AccessibleDescription = TrackImgRotation.Value
    End Sub
    ''' <summary>
    ''' Resamples the picture to its box size, rotates its four corners about the center, and draws
    ''' it into a bitmap just large enough for the turned shape. It then resizes the box and repeats
    ''' the same corner math for any border and shade companions.
    ''' </summary>
    Public Sub RotateImage(pic As PictureBoxEx, SlideAngle As Long)
        If pic IsNot Nothing Then pic.BorderStyle = BorderStyle.None
        Cursor.Current = Cursors.WaitCursor
        Me.lblLoading.Visible = True
        Me.picProgressLoading.Visible = True
        ' The indicators were switched on above, so every early exit switches them off again
        ' before leaving.
        If pic Is Nothing Then Cursor = Cursors.Default : lblLoading.Visible = False : picProgressLoading.Visible = False : Exit Sub
        Dim picScaledBorder As Bitmap
        Dim theta, t, lft, top, wid, hgt, cx, cy, new_cx, new_cy As Single
        Dim src_corners(0 To 3) As Point
        Dim tgt_corners() As System.Drawing.Point
        Dim cnt As Long
        Dim newImage1 As Bitmap
        Dim gr As Graphics

        Dim width As Double = pic.Width
        Dim height As Double = pic.Height

        txtImgRotationWidth.Text() = SlideAngle
        ' Keeps the slider and text box in step when this is called directly. A TrackBar throws if
        ' the angle is outside its Minimum to Maximum range.
        TrackImgRotation.Value = SlideAngle
        If pic.Image Is Nothing Then
            Cursor = Cursors.Default : lblLoading.Visible = False : picProgressLoading.Visible = False : Exit Sub
        End If
        If pic.Width = 0 Or pic.Height = 0 Then Cursor = Cursors.Default : lblLoading.Visible = False : picProgressLoading.Visible = False : Exit Sub

        ' Rotation works on the picture at its displayed box size, not at the source image's own
        ' resolution.
        newImage1 = New Bitmap(pic.Image, width, height)

        'size of original image
        wid = newImage1.Width
        hgt = newImage1.Height

        'Create 4 points at the picture box's corners.
        src_corners(0) = New Point(0, 0)
        src_corners(1) = New Point(wid, 0)
        src_corners(2) = New Point(0, hgt)
        src_corners(3) = New Point(wid, hgt)

        ' Move the picture's center to the origin.
        tgt_corners = src_corners
        cx = wid / 2
        cy = hgt / 2
        For cnt = 0 To 3
            tgt_corners(cnt).X -= cx
            tgt_corners(cnt).Y -= cy
        Next cnt

        ' Rotate.
        theta = CSng(Single.Parse(((0 - SlideAngle))) * Math.PI / 180.0)
        t = Math.Sin(theta)
        lft = Math.Cos(theta)
        For cnt = 0 To 3
            new_cx = tgt_corners(cnt).X
            new_cy = tgt_corners(cnt).Y
            tgt_corners(cnt).X = CInt(new_cx * lft + new_cy * t)
            tgt_corners(cnt).Y = CInt(-new_cx * t + new_cy * lft)
        Next cnt

        ' Translate so X >= 0 and Y >= 0 for all corners.
        lft = tgt_corners(0).X
        top = tgt_corners(0).Y
        For cnt = 1 To 3
            If lft > tgt_corners(cnt).X Then lft = tgt_corners(cnt).X
            If top > tgt_corners(cnt).Y Then top = tgt_corners(cnt).Y
        Next cnt
        For cnt = 0 To 3
            tgt_corners(cnt).X -= lft
            tgt_corners(cnt).Y -= top
        Next cnt

        ' Crop to the final image size.
        picScaledBorder = New Bitmap(CInt(-2 * lft), CInt(-2 * top))
        gr = Graphics.FromImage(picScaledBorder)
        ' DrawImage with three points maps the upper-left, upper-right and lower-left corners and
        ' derives the fourth. ReDim Preserve makes a new array, so src_corners keeps its four
        ' slots for the companions below.
        ReDim Preserve tgt_corners(0 To 2)
        gr.DrawImage(newImage1, tgt_corners)
        gr.Dispose()

        'this code is to Center the new picture as well as move the picture box to the correct location
        pic.Image = picScaledBorder

        ' Because newImage1 was made at the box size, scaleX and scaleY come out as 1. In the 90
        ' degree example the box changes by -50 and +50 and becomes 50x100.
        Dim WidthDiff As Double = picScaledBorder.Width - newImage1.Width
        Dim HeightDiff As Double = picScaledBorder.Height - newImage1.Height
        Dim scaleX As Double = newImage1.Width / width
        Dim scaleY As Double = newImage1.Height / height
        pic.Width += WidthDiff / scaleX
        pic.Height += HeightDiff / scaleY

        ' Companions are found anywhere under PicPrintShotcut by the picture's name plus a suffix,
        ' and only the first match of each is used.
        Dim sh() As Control = PicPrintShotcut.Controls.Find(pic.Name & "_Shade", True)
        Dim pi() As Control = PicPrintShotcut.Controls.Find(pic.Name & "_Border", True)
        ' The border receives the picture's Tag. It is painted as a solid block:
        ' ShadSelectedControl's size by default, or the unrotated box size when an outline width
        ' above zero is set.
        If pi.Length > 0 Then
            Dim PicScaledBorderOutline As PictureBoxEx
            PicScaledBorderOutline = pi(0)
            PicScaledBorderOutline.Tag = pic.Tag
            Dim bmWidth = ShadSelectedControl.Width
            Dim bmHeight = ShadSelectedControl.Height
            If txtImgOutlineWidth.Text > 0 Then
                bmWidth = newImage1.Width
                bmHeight = newImage1.Height
            End If
            Dim newImage As New Bitmap(bmWidth, bmHeight) 'create a new empty bitmap
            Dim g As Graphics = Graphics.FromImage(newImage) 'give graphics control of your empty bitmap

            Dim B As SolidBrush

            ' Normally the color comes from the outline button. After a load, Tag(3) supplies
            ' either "R,G,B" such as "255,0,0" or a color name, and the flag is cleared so later
            ' rotations use the button again. Alpha is forced to 255 either way.
            If bPicPaintLoaded = False Then
                'this recreates the brush
                B = New SolidBrush(Color.FromArgb(255, btnImgOutLineColor.BackColor))
            ElseIf bPicPaintLoaded = True Then
                Dim RGBCol() As String

                Dim myColor As Color

                If PicScaledBorderOutline.Tag(3).Contains(",") = True Then
                    RGBCol = PicScaledBorderOutline.Tag(3).Split(",")
                    'this recreates the brush
                    myColor = Color.FromArgb(RGBCol(0), RGBCol(1), RGBCol(2))
                Else
                    myColor = Color.FromName(PicScaledBorderOutline.Tag(3))
                End If
                B = New SolidBrush(Color.FromArgb(255, myColor))
                bPicPaintLoaded = False
            End If
            g.FillRectangle(B, 0, 0, newImage.Width, newImage.Height)
            g.Save()
            g.Dispose()
            g = Nothing
            PicScaledBorderOutline.Image = newImage

            ' Adds the outline width on every side of the unrotated size, so 100x50 with an
            ' outline of 5 becomes 110x60.
            PicScaledBorderOutline.Width = width + (2 * txtImgOutlineWidth.Text)
            PicScaledBorderOutline.Height = height + (2 * txtImgOutlineWidth.Text)

            'size of original image
            Dim Tight As Bitmap = New Bitmap(PicScaledBorderOutline.Image)
            wid = Tight.Width
            hgt = Tight.Height

            'Create 4 points at the picture box's corners.
            src_corners(0) = New Point(0, 0)
            src_corners(1) = New Point(wid, 0)
            src_corners(2) = New Point(0, hgt)
            src_corners(3) = New Point(wid, hgt)

            ' Move the picture's center to the origin.
            tgt_corners = src_corners
            cx = wid / 2
            cy = hgt / 2
            For cnt = 0 To 3
                tgt_corners(cnt).X -= cx
                tgt_corners(cnt).Y -= cy
            Next cnt

            ' Rotate.
            theta = CSng(Single.Parse(((0 - SlideAngle))) * Math.PI / 180.0)
            t = Math.Sin(theta)
            lft = Math.Cos(theta)
            For cnt = 0 To 3
                new_cx = tgt_corners(cnt).X
                new_cy = tgt_corners(cnt).Y
                tgt_corners(cnt).X = CInt(new_cx * lft + new_cy * t)
                tgt_corners(cnt).Y = CInt(-new_cx * t + new_cy * lft)
            Next cnt

            ' Translate so X >= 0 and Y >= 0 for all corners.
            lft = tgt_corners(0).X
            top = tgt_corners(0).Y
            For cnt = 1 To 3
                If lft > tgt_corners(cnt).X Then lft = tgt_corners(cnt).X
                If top > tgt_corners(cnt).Y Then top = tgt_corners(cnt).Y
            Next cnt
            For cnt = 0 To 3
                tgt_corners(cnt).X -= lft
                tgt_corners(cnt).Y -= top
            Next cnt

            ' Crop to the final image size.
            Dim newImage2 As New Bitmap(CInt(-2 * lft), CInt(-2 * top))
            gr = Graphics.FromImage(newImage2)
            ReDim Preserve tgt_corners(0 To 2)
            gr.DrawImage(Tight, tgt_corners)
            gr.Dispose()
            Tight.Dispose()

            'this code is to Center the new picture as well as move the picture box to the correct location
            PicScaledBorderOutline.Image = newImage2
            newImage.Dispose()

            ' Sized from the already rotated picture box plus the outline margin, so the 90 degree
            ' example ends at 60x110.
            PicScaledBorderOutline.Width = pic.Width + (2 * txtImgOutlineWidth.Text)
            PicScaledBorderOutline.Height = pic.Height + (2 * txtImgOutlineWidth.Text)
        End If
        ' The shade follows the same fill-and-rotate steps as the border but without any outline
        ' margin.
        If sh.Length > 0 Then
            Dim PicScaledBorderShade As PictureBoxEx
            PicScaledBorderShade = sh(0)
            PicScaledBorderShade.Tag = pic.Tag
            Dim bmWidth = ShadSelectedControl.Width
            Dim bmHeight = ShadSelectedControl.Height
            If txtImgShadowWidth.Text > 0 Then
                bmWidth = newImage1.Width
                bmHeight = newImage1.Height
            End If

            Dim newImage As New Bitmap(bmWidth, bmHeight) 'create a new empty bitmap
            Dim g As Graphics = Graphics.FromImage(newImage) 'give graphics control of your empty bitmap
            Dim B As SolidBrush
            If bPicPaintLoaded = False Then
                'this recreates the brush
                B = New SolidBrush(Color.FromArgb(255, btnImgShadowColor.BackColor))
            ElseIf bPicPaintLoaded = True Then
                Dim RGBCol() As String

                Dim myColor As Color

                If PicScaledBorderShade.Tag(3).Contains(",") = True Then
                    RGBCol = PicScaledBorderShade.Tag(3).Split(",")
                    'this recreates the brush
                    myColor = Color.FromArgb(RGBCol(0), RGBCol(1), RGBCol(2))
                Else
                    myColor = Color.FromName(PicScaledBorderShade.Tag(3))
                End If
                B = New SolidBrush(Color.FromArgb(255, myColor))
                bPicPaintLoaded = False
            End If

            g.FillRectangle(B, 0, 0, newImage.Width, newImage.Height)
            g.Save()
            g.Dispose()
            g = Nothing
            PicScaledBorderShade.Image = newImage

            PicScaledBorderShade.Width = width
            PicScaledBorderShade.Height = height


            Dim Tight As Bitmap = New Bitmap(PicScaledBorderShade.Image)
            wid = Tight.Width
            hgt = Tight.Height

            'Create 4 points at the picture box's corners.
            src_corners(0) = New Point(0, 0)
            src_corners(1) = New Point(wid, 0)
            src_corners(2) = New Point(0, hgt)
            src_corners(3) = New Point(wid, hgt)

            ' Move the picture's center to the origin.
            tgt_corners = src_corners
            cx = wid / 2
            cy = hgt / 2
            For cnt = 0 To 3
                tgt_corners(cnt).X -= cx
                tgt_corners(cnt).Y -= cy
            Next cnt

            ' Rotate.
            theta = CSng(Single.Parse(((0 - SlideAngle))) * Math.PI / 180.0)
            t = Math.Sin(theta)
            lft = Math.Cos(theta)
            For cnt = 0 To 3
                new_cx = tgt_corners(cnt).X
                new_cy = tgt_corners(cnt).Y
                tgt_corners(cnt).X = CInt(new_cx * lft + new_cy * t)
                tgt_corners(cnt).Y = CInt(-new_cx * t + new_cy * lft)
            Next cnt

            ' Translate so X >= 0 and Y >= 0 for all corners.
            lft = tgt_corners(0).X
            top = tgt_corners(0).Y
            For cnt = 1 To 3
                If lft > tgt_corners(cnt).X Then lft = tgt_corners(cnt).X
                If top > tgt_corners(cnt).Y Then top = tgt_corners(cnt).Y
            Next cnt
            For cnt = 0 To 3
                tgt_corners(cnt).X -= lft
                tgt_corners(cnt).Y -= top
            Next cnt

            ' Crop to the final image size.
            Dim newImage2 As New Bitmap(CInt(-2 * lft), CInt(-2 * top))
            gr = Graphics.FromImage(newImage2)
            ReDim Preserve tgt_corners(0 To 2)
            gr.DrawImage(Tight, tgt_corners)
            gr.Dispose()
            Tight.Dispose()

            'this code is to Center the new picture as Well as move the picture box to the correct location
            PicScaledBorderShade.Image = newImage2
            newImage.Dispose()

            ' The shade ends at exactly the rotated picture's box size.
            PicScaledBorderShade.Width = pic.Width
            PicScaledBorderShade.Height = pic.Height
        End If
        Cursor.Current = Cursors.Default
        Me.lblLoading.Visible = False
        Me.picProgressLoading.Visible = False
        ' newImage1 is disposed only at the end, because both companion branches read its Width
        ' and Height.
        newImage1.Dispose()
        picScaledBorder = Nothing
    End Sub

    ''' <summary>
    ''' Removing reuses the delete menu handler, so both routes delete in the same way.
    ''' </summary>
    Private Sub btnRemove_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnRemove.Click
        DeleteToolStripMenuItem_Click(sender, e)
    End Sub

#End Region


End Class
