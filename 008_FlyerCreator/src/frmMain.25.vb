' Renders one text element into a transparent bitmap and puts a copy of it into the given picture
' box, taking every setting from the box's indexed Tag. It turns the stored style name, colours,
' alignment, offset, rotation and outline flag into GDI+ objects. It also rescales the stored font
' size by the zoom and DPI ratios and writes the new size back. The text is measured to size the
' bitmap, then an optional offset copy is drawn, then the main text on top, either as a plain
' string or as a filled and outlined path, rotated about the bitmap centre when an angle is set.
' Any exception is reported in a message box instead of being rethrown.
Imports System.Drawing.Drawing2D
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.IO
Imports eFlyers.Transparencies
Imports System.Drawing.Drawing2D.GraphicsPath
Imports System.Drawing.Drawing2D.MetafileFrameUnit
Imports System.Drawing.Imaging.EmfPlusRecordType
Imports System.Drawing.Text.TextRenderingHint
Imports System.Drawing.Drawing2D.CoordinateSpace
Imports System.Drawing.Drawing2D.CombineMode

Partial Public Class frmMain
    Inherits Form

    ''' <summary>
    ''' Tag slots as read here: 0 outline flag, 1 outline pen colour, 2 offset distance, 3
    ''' offset-copy colour, 4 offset direction code, 5 rotation angle in degrees, 6 text, 7 font
    ''' family, 8 style name, 9 font size, 10 alignment word, 11 main text or fill colour.
    ''' </summary>
    Private Function ReDrawText(ByVal imgName As String, ByVal ReDrawPic As PictureBoxEx)
        Try

            ' Alpha applied to every brush and pen through Color.FromArgb(iTR, c), which replaces
            ' the colour's own alpha, so all drawing is fully opaque whatever the parsed colour
            ' carried.
            Dim iTR As Integer = 255
            ' The new bitmap below starts with every pixel transparent, so only the drawn glyphs
            ' cover what is behind the box.
            ReDrawPic.BackColor = Color.Transparent

            Dim sStyle As System.Drawing.FontStyle
            ' Matching is exact and case-sensitive; a name matching none of these leaves sStyle at
            ' its default 0, which is Regular. The combinations are built by adding the flags:
            ' Bold 1 plus Italic 2 gives 3, the same as Or, because each flag is a separate bit.
            If ReDrawPic.Tag(8).ToString = "Regular" Then
                sStyle = FontStyle.Regular
            ElseIf ReDrawPic.Tag(8).ToString = "Bold" Then
                sStyle = FontStyle.Bold
            ElseIf ReDrawPic.Tag(8).ToString = "Italic" Then
                sStyle = FontStyle.Italic
            ElseIf ReDrawPic.Tag(8).ToString = "Underline" Then
                sStyle = FontStyle.Underline
            ElseIf ReDrawPic.Tag(8).ToString = "Bold Italic" Then
                sStyle = FontStyle.Bold + FontStyle.Italic
            ElseIf ReDrawPic.Tag(8).ToString() = "Bold Underline" Then
                sStyle = FontStyle.Bold + FontStyle.Underline
            ElseIf ReDrawPic.Tag(8).ToString = "Italic Underline" Then
                sStyle = FontStyle.Italic + FontStyle.Underline
            ElseIf ReDrawPic.Tag(8).ToString() = "Bold Italic Underline" Then
                sStyle = FontStyle.Bold + FontStyle.Italic + FontStyle.Underline
            End If

            ' Size is rescaled by the zoom ratio, then by the DPI ratio. For example, 12 at zoom
            ' 150 over previous 100 gives 18; with lDpi 120 over lOldDpi 96 that becomes 22.5.
            Dim NewFont As New Font(ReDrawPic.Tag(7).ToString, CSng(ReDrawPic.Tag(9) * lPageZoomFactor / lPagePreviousZoomFactor) * lDpi / lOldDpi, sStyle)

            ' The rescaled size replaces the stored one, so the next call starts from it; calling
            ' again before the zoom and DPI fields move on would apply the same ratios a second
            ' time.
            ReDrawPic.Tag(9) = CSng(ReDrawPic.Tag(9) * lPageZoomFactor / lPagePreviousZoomFactor) * lDpi / lOldDpi

            Dim NewFontDetails As String = ReDrawPic.Tag(6).ToString

            ' A 1x1 bitmap exists only to obtain a Graphics for MeasureString; the measured size
            ' does not depend on the bitmap's size.
            Dim ImageText As New Bitmap(1, 1)
            Dim gra As Graphics = Graphics.FromImage(ImageText)
            ImageText.MakeTransparent(Color.White)
            Dim stringSize As SizeF
            stringSize = gra.MeasureString(NewFontDetails, NewFont)
            Dim wid As Double
            Dim hgt As Double
            wid = stringSize.Width
            hgt = stringSize.Height
            gra.Dispose()
            ImageText.Dispose()
            ' Unrotated text gets a bitmap exactly as large as its measured box. Rotated text gets
            ' a square of side wid, which holds the circle swept by a centred line of length wid,
            ' so both ends of the line stay inside at any angle. CInt rounds, so 100.5 becomes
            ' 100, and a zero measured width makes the Bitmap constructor throw into the Catch.
            If ReDrawPic.Tag(5) = 0 Then

                ImageText = New Bitmap(CInt(wid), CInt(hgt))

            Else
                ImageText = New Bitmap(CInt(wid), CInt(wid))
            End If
            gra = Graphics.FromImage(ImageText)

            ' The offset uses only the zoom ratio, not the DPI ratio, and is not written back.
            ' Assignment to Integer rounds: 3 at zoom 150/100 is 4.5, which becomes 4.
            Dim offset As Integer = ReDrawPic.Tag(2) * lPageZoomFactor / lPagePreviousZoomFactor

            ' Centring margins between the bitmap and the measured text. Unrotated, they are only
            ' rounding residue: a width of 100.4 gives a 100 pixel bitmap and a wofsett of -0.2.
            ' In the square case, wid 100 and hgt 20 give a hofsett of 40, but the rotated
            ' branches position from the centre instead.
            Dim wofsett As Single = (ImageText.Width - stringSize.Width) / 2
            Dim hofsett As Single = (ImageText.Height - stringSize.Height) / 2

            gra.TextRenderingHint = System.Drawing.Text.TextRenderingHint.AntiAlias
            gra.SmoothingMode = SmoothingMode.HighQuality

            Dim forec As Color

            Dim forecolor() As String

            ' A value containing a comma is read as "r,g,b" with each part converted implicitly; a
            ' non-numeric part or one outside 0–255 throws into the Catch. Otherwise the value is
            ' a colour name, and an unknown name yields ARGB 0, which the forced alpha later turns
            ' into opaque black.
            If ReDrawPic.Tag(1).Contains(",") = True Then

                forecolor = ReDrawPic.Tag(1).Split(",")
                forec = Color.FromArgb(forecolor(0), forecolor(1), forecolor(2))

            Else

                forec = Color.FromName(ReDrawPic.Tag(1))

            End If

            Erase forecolor

            Dim sColor As Color
            Dim sFontColor() As String
            ' Tag(3) colours only the offset copies drawn with brushObj.
            If ReDrawPic.Tag(3).Contains(",") = True Then

                sFontColor = ReDrawPic.Tag(3).Split(",")
                sColor = Color.FromArgb(sFontColor(0), sFontColor(1), sFontColor(2))

            Else

                sColor = Color.FromName(ReDrawPic.Tag(3))

            End If

            Erase sFontColor

            Dim bColor As Color

            Dim bFontColor() As String


            ' Tag(11) colours the main text in plain mode and the path fill in outline mode.
            If ReDrawPic.Tag(11).Contains(",") = True Then

                bFontColor = ReDrawPic.Tag(11).Split(",")
                bColor = Color.FromArgb(bFontColor(0), bFontColor(1), bFontColor(2))

            Else

                bColor = Color.FromName(ReDrawPic.Tag(11))

            End If

            Erase bFontColor

            Dim brushObj As SolidBrush = New SolidBrush(Color.FromArgb(iTR, sColor))
            ' NoClip lets glyph parts that fall past the layout point still be drawn.
            Dim TextSF As New StringFormat(StringFormatFlags.NoClip)

            ' Tag(0) = 1 selects outline mode: the text becomes a GraphicsPath that is filled and
            ' then stroked. Any other value draws it as a plain string.
            If ReDrawPic.Tag(0) = 1 Then
                Dim path As GraphicsPath = New GraphicsPath

                ' AddString takes an em height in world units, while NewFont is in points, so the
                ' size is converted with the bitmap's vertical DPI: 18 pt at 96 dpi gives 24
                ' pixels.
                Dim emSize As Single = gra.DpiY() * ReDrawPic.Tag(9) / 72

                ' The offset copy is drawn before the main text so that the main text covers it.
                ' Here it needs a positive offset and no rotation.
                If (ReDrawPic.Tag(2) > 0) And (ReDrawPic.Tag(5) = 0) Then
                    If ReDrawPic.Tag(10) = "Left" Then
                        TextSF.Alignment = StringAlignment.Near

                        ' Direction codes: 1 shifts up-left, 2 down-left, 3 up-right, 4
                        ' down-right; any other code draws no copy. With an offset of 4 and zero
                        ' margins, code 4 draws at (4,4).
                        If ReDrawPic.Tag(4) = 1 Then
                            gra.DrawString(NewFontDetails, NewFont, CType(brushObj, Brush), CType(wofsett - offset, Single), CType(hofsett - offset, Single), TextSF)
                        ElseIf ReDrawPic.Tag(4) = 3 Then
                            gra.DrawString(NewFontDetails, NewFont, CType(brushObj, Brush), CType(wofsett + offset, Single), CType(hofsett - offset, Single), TextSF)
                        ElseIf ReDrawPic.Tag(4) = 2 Then
                            gra.DrawString(NewFontDetails, NewFont, CType(brushObj, Brush), CType(wofsett - offset, Single), CType(hofsett + offset, Single), TextSF)
                        ElseIf ReDrawPic.Tag(4) = 4 Then
                            gra.DrawString(NewFontDetails, NewFont, CType(brushObj, Brush), CType(wofsett + offset, Single), CType(hofsett + offset, Single), TextSF)
                        End If
                    ElseIf ReDrawPic.Tag(10) = "Center" Then
                        ' Centre alignment anchors the text at x = wid/2, so the string is centred
                        ' on that point before the shift.
                        TextSF.Alignment = StringAlignment.Center


                        If ReDrawPic.Tag(4) = 1 Then
                            gra.DrawString(NewFontDetails, NewFont, CType(brushObj, Brush), CType(wid / 2 - offset, Single), CType(hofsett - offset, Single), TextSF)
                        ElseIf ReDrawPic.Tag(4) = 3 Then
                            gra.DrawString(NewFontDetails, NewFont, CType(brushObj, Brush), CType(wid / 2 + offset, Single), CType(hofsett - offset, Single), TextSF)
                        ElseIf ReDrawPic.Tag(4) = 2 Then
                            gra.DrawString(NewFontDetails, NewFont, CType(brushObj, Brush), CType(wid / 2 - offset, Single), CType(hofsett + offset, Single), TextSF)
                        ElseIf ReDrawPic.Tag(4) = 4 Then
                            gra.DrawString(NewFontDetails, NewFont, CType(brushObj, Brush), CType(wid / 2 + offset, Single), CType(hofsett + offset, Single), TextSF)
                        End If

                    ElseIf ReDrawPic.Tag(10) = "Right" Then
                        ' Far alignment makes the string end at the anchor, so an anchor of wid
                        ' puts its right edge at the bitmap's right side.
                        TextSF.Alignment = StringAlignment.Far

                        If ReDrawPic.Tag(4) = 1 Then
                            gra.DrawString(NewFontDetails, NewFont, CType(brushObj, Brush), CType(wid - offset, Single), CType(hofsett - offset, Single), TextSF)
                        ElseIf ReDrawPic.Tag(4) = 3 Then
                            gra.DrawString(NewFontDetails, NewFont, CType(brushObj, Brush), CType(wid + offset, Single), CType(hofsett - offset, Single), TextSF)
                        ElseIf ReDrawPic.Tag(4) = 2 Then
                            gra.DrawString(NewFontDetails, NewFont, CType(brushObj, Brush), CType(wid - offset, Single), CType(hofsett + offset, Single), TextSF)
                        ElseIf ReDrawPic.Tag(4) = 4 Then
                            gra.DrawString(NewFontDetails, NewFont, CType(brushObj, Brush), CType(wid + offset, Single), CType(hofsett + offset, Single), TextSF)
                        End If
                    End If
                End If
                ' Moving the origin to the bitmap centre and then rotating makes every later
                ' coordinate relative to the centre and turned by Tag(5) degrees, so both the
                ' copies and the main text rotate about the middle.
                If ReDrawPic.Tag(5) <> 0 Then
                    Dim rCenter As New Point(CInt(ImageText.Width / 2), CInt(ImageText.Height / 2))
                    TextSF.Alignment = StringAlignment.Center
                    ' Centre line alignment puts y = 0 at the vertical middle of the line, keeping
                    ' the text centred on the pivot.
                    TextSF.LineAlignment = StringAlignment.Center

                    gra.TranslateTransform(rCenter.X, rCenter.Y)
                    gra.RotateTransform(ReDrawPic.Tag(5))
                    ' Unlike the unrotated branch, any nonzero Tag(2) draws the copy here, so a
                    ' negative value moves it in the opposite direction. The shift is applied in
                    ' the rotated frame, so it turns with the text.
                    If ReDrawPic.Tag(2) <> 0 Then
                        If ReDrawPic.Tag(10) = "Left" Then
                            TextSF.Alignment = StringAlignment.Near

                            If ReDrawPic.Tag(4) = 1 Then
                                ' Left anchors at -rCenter.X, the left edge of the square, with
                                ' Near alignment. With wid 100, offset 4 and code 1, the origin is
                                ' (-54,-4) before rotation.
                                gra.DrawString(NewFontDetails, NewFont, CType(brushObj, Brush), CType(0 - offset - rCenter.X, Single), CType(0 - offset, Single), TextSF)
                            ElseIf ReDrawPic.Tag(4) = 3 Then
                                gra.DrawString(NewFontDetails, NewFont, CType(brushObj, Brush), CType(0 + offset - rCenter.X, Single), CType(0 - offset, Single), TextSF)
                            ElseIf ReDrawPic.Tag(4) = 2 Then
                                gra.DrawString(NewFontDetails, NewFont, CType(brushObj, Brush), CType(0 - offset - rCenter.X, Single), CType(0 + offset, Single), TextSF)
                            ElseIf ReDrawPic.Tag(4) = 4 Then
                                gra.DrawString(NewFontDetails, NewFont, CType(brushObj, Brush), CType(0 + offset - rCenter.X, Single), CType(0 + offset, Single), TextSF)
                            End If
                        ElseIf ReDrawPic.Tag(10) = "Center" Then
                            TextSF.Alignment = StringAlignment.Center


                            If ReDrawPic.Tag(4) = 1 Then
                                gra.DrawString(NewFontDetails, NewFont, CType(brushObj, Brush), CType(0 - offset, Single), CType(0 - offset, Single), TextSF)
                            ElseIf ReDrawPic.Tag(4) = 3 Then
                                gra.DrawString(NewFontDetails, NewFont, CType(brushObj, Brush), CType(0 + offset, Single), CType(0 - offset, Single), TextSF)
                            ElseIf ReDrawPic.Tag(4) = 2 Then
                                gra.DrawString(NewFontDetails, NewFont, CType(brushObj, Brush), CType(0 - offset, Single), CType(0 + offset, Single), TextSF)
                            ElseIf ReDrawPic.Tag(4) = 4 Then
                                gra.DrawString(NewFontDetails, NewFont, CType(brushObj, Brush), CType(0 + offset, Single), CType(0 + offset, Single), TextSF)
                            End If

                        ElseIf ReDrawPic.Tag(10) = "Right" Then
                            TextSF.Alignment = StringAlignment.Far

                            If ReDrawPic.Tag(4) = 1 Then
                                gra.DrawString(NewFontDetails, NewFont, CType(brushObj, Brush), CType(0 - offset + rCenter.X, Single), CType(0 - offset, Single), TextSF)
                            ElseIf ReDrawPic.Tag(4) = 3 Then
                                gra.DrawString(NewFontDetails, NewFont, CType(brushObj, Brush), CType(0 + offset + rCenter.X, Single), CType(0 - offset, Single), TextSF)
                            ElseIf ReDrawPic.Tag(4) = 2 Then
                                gra.DrawString(NewFontDetails, NewFont, CType(brushObj, Brush), CType(0 - offset + rCenter.X, Single), CType(0 + offset, Single), TextSF)
                            ElseIf ReDrawPic.Tag(4) = 4 Then
                                gra.DrawString(NewFontDetails, NewFont, CType(brushObj, Brush), CType(0 + offset + rCenter.X, Single), CType(0 + offset, Single), TextSF)
                            End If
                        End If
                    End If

                    ' The path is built in the same rotated frame and with the same anchors as the
                    ' copies, so fill and outline line up with them when drawn through the
                    ' transform.
                    If ReDrawPic.Tag(10) = "Left" Then
                        TextSF.Alignment = StringAlignment.Near
                        path.AddString(NewFontDetails, NewFont.FontFamily, CType(sStyle, Int32), emSize, New Point(0 - rCenter.X, 0), TextSF)
                    ElseIf ReDrawPic.Tag(10) = "Center" Then
                        TextSF.Alignment = StringAlignment.Center
                        path.AddString(NewFontDetails, NewFont.FontFamily, CType(sStyle, Int32), emSize, New Point(0, 0), TextSF)
                    ElseIf ReDrawPic.Tag(10) = "Right" Then
                        TextSF.Alignment = StringAlignment.Far
                        path.AddString(NewFontDetails, NewFont.FontFamily, CType(sStyle, Int32), emSize, New Point(0 + rCenter.X, 0), TextSF)
                    End If
                Else

                    ' With no rotation the path uses the default top line alignment at y = 0.
                    ' Because hofsett is only rounding residue here, this lines up with the copies
                    ' drawn at hofsett.
                    If ReDrawPic.Tag(10) = "Left" Then
                        TextSF.Alignment = StringAlignment.Near
                        path.AddString(NewFontDetails, NewFont.FontFamily, CType(sStyle, Int32), emSize, New Point(0, 0), TextSF)
                    ElseIf ReDrawPic.Tag(10) = "Center" Then
                        TextSF.Alignment = StringAlignment.Center
                        path.AddString(NewFontDetails, NewFont.FontFamily, CType(sStyle, Int32), emSize, New Point(CInt(wid / 2), 0), TextSF)
                    ElseIf ReDrawPic.Tag(10) = "Right" Then
                        TextSF.Alignment = StringAlignment.Far
                        path.AddString(NewFontDetails, NewFont.FontFamily, CType(sStyle, Int32), emSize, New Point(CInt(wid), 0), TextSF)
                    End If

                End If

                ' Filling comes before stroking so the outline sits on top; filling afterwards
                ' would cover the inner half of the pen line.
                Dim brushObj2 As SolidBrush = New SolidBrush(Color.FromArgb(iTR, bColor))
                gra.FillPath(brushObj2, path)

                Dim blackOutline As New Pen(Color.FromArgb(iTR, forec))
                gra.DrawPath(blackOutline, path)

                blackOutline.Dispose()
                brushObj2.Dispose()
                path.Dispose()

            Else

                ' Plain mode repeats the offset-copy rules of outline mode, again limited to a
                ' positive offset with no rotation.
                If (ReDrawPic.Tag(2) > 0) And (ReDrawPic.Tag(5) = 0) Then
                    If ReDrawPic.Tag(10) = "Left" Then
                        TextSF.Alignment = StringAlignment.Near

                        If ReDrawPic.Tag(4) = 1 Then
                            gra.DrawString(NewFontDetails, NewFont, CType(brushObj, Brush), CType(wofsett - offset, Single), CType(hofsett - offset, Single), TextSF)
                        ElseIf ReDrawPic.Tag(4) = 3 Then
                            gra.DrawString(NewFontDetails, NewFont, CType(brushObj, Brush), CType(wofsett + offset, Single), CType(hofsett - offset, Single), TextSF)
                        ElseIf ReDrawPic.Tag(4) = 2 Then
                            gra.DrawString(NewFontDetails, NewFont, CType(brushObj, Brush), CType(wofsett - offset, Single), CType(hofsett + offset, Single), TextSF)
                        ElseIf ReDrawPic.Tag(4) = 4 Then
                            gra.DrawString(NewFontDetails, NewFont, CType(brushObj, Brush), CType(wofsett + offset, Single), CType(hofsett + offset, Single), TextSF)
                        End If
                    ElseIf ReDrawPic.Tag(10) = "Center" Then
                        TextSF.Alignment = StringAlignment.Center


                        If ReDrawPic.Tag(4) = 1 Then
                            gra.DrawString(NewFontDetails, NewFont, CType(brushObj, Brush), CType(wid / 2 - offset, Single), CType(hofsett - offset, Single), TextSF)
                        ElseIf ReDrawPic.Tag(4) = 3 Then
                            gra.DrawString(NewFontDetails, NewFont, CType(brushObj, Brush), CType(wid / 2 + offset, Single), CType(hofsett - offset, Single), TextSF)
                        ElseIf ReDrawPic.Tag(4) = 2 Then
                            gra.DrawString(NewFontDetails, NewFont, CType(brushObj, Brush), CType(wid / 2 - offset, Single), CType(hofsett + offset, Single), TextSF)
                        ElseIf ReDrawPic.Tag(4) = 4 Then
                            gra.DrawString(NewFontDetails, NewFont, CType(brushObj, Brush), CType(wid / 2 + offset, Single), CType(hofsett + offset, Single), TextSF)
                        End If

                    ElseIf ReDrawPic.Tag(10) = "Right" Then
                        TextSF.Alignment = StringAlignment.Far

                        If ReDrawPic.Tag(4) = 1 Then
                            gra.DrawString(NewFontDetails, NewFont, CType(brushObj, Brush), CType(wid - offset, Single), CType(hofsett - offset, Single), TextSF)
                        ElseIf ReDrawPic.Tag(4) = 3 Then
                            gra.DrawString(NewFontDetails, NewFont, CType(brushObj, Brush), CType(wid + offset, Single), CType(hofsett - offset, Single), TextSF)
                        ElseIf ReDrawPic.Tag(4) = 2 Then
                            gra.DrawString(NewFontDetails, NewFont, CType(brushObj, Brush), CType(wid - offset, Single), CType(hofsett + offset, Single), TextSF)
                        ElseIf ReDrawPic.Tag(4) = 4 Then
                            gra.DrawString(NewFontDetails, NewFont, CType(brushObj, Brush), CType(wid + offset, Single), CType(hofsett + offset, Single), TextSF)
                        End If
                    End If
                End If

                ' The main string is painted in Tag(11)'s colour; brushObj keeps Tag(3)'s colour
                ' for the copies.
                Dim textBrush As SolidBrush = New SolidBrush(Color.FromArgb(iTR, bColor))

                If ReDrawPic.Tag(5) <> 0 Then
                    Dim center As New Point(CInt(ImageText.Width / 2), CInt(ImageText.Height / 2))
                    TextSF.Alignment = StringAlignment.Center
                    TextSF.LineAlignment = StringAlignment.Center

                    gra.TranslateTransform(center.X, center.Y)
                    gra.RotateTransform(ReDrawPic.Tag(5))

                    ' As in outline mode, any nonzero offset draws a copy when rotated, with the
                    ' shift taken in the rotated frame.
                    If ReDrawPic.Tag(2) <> 0 Then
                        If ReDrawPic.Tag(10) = "Left" Then
                            TextSF.Alignment = StringAlignment.Near

                            If ReDrawPic.Tag(4) = 1 Then
                                gra.DrawString(NewFontDetails, NewFont, CType(brushObj, Brush), CType(0 - offset - center.X, Single), CType(0 - offset, Single), TextSF)
                            ElseIf ReDrawPic.Tag(4) = 3 Then
                                gra.DrawString(NewFontDetails, NewFont, CType(brushObj, Brush), CType(0 + offset - center.X, Single), CType(0 - offset, Single), TextSF)
                            ElseIf ReDrawPic.Tag(4) = 2 Then
                                gra.DrawString(NewFontDetails, NewFont, CType(brushObj, Brush), CType(0 - offset - center.X, Single), CType(0 + offset, Single), TextSF)
                            ElseIf ReDrawPic.Tag(4) = 4 Then
                                gra.DrawString(NewFontDetails, NewFont, CType(brushObj, Brush), CType(0 + offset - center.X, Single), CType(0 + offset, Single), TextSF)
                            End If
                        ElseIf ReDrawPic.Tag(10) = "Center" Then
                            TextSF.Alignment = StringAlignment.Center


                            If ReDrawPic.Tag(4) = 1 Then
                                gra.DrawString(NewFontDetails, NewFont, CType(brushObj, Brush), CType(0 - offset, Single), CType(0 - offset, Single), TextSF)
                            ElseIf ReDrawPic.Tag(4) = 3 Then
                                gra.DrawString(NewFontDetails, NewFont, CType(brushObj, Brush), CType(0 + offset, Single), CType(0 - offset, Single), TextSF)
                            ElseIf ReDrawPic.Tag(4) = 2 Then
                                gra.DrawString(NewFontDetails, NewFont, CType(brushObj, Brush), CType(0 - offset, Single), CType(0 + offset, Single), TextSF)
                            ElseIf ReDrawPic.Tag(4) = 4 Then
                                gra.DrawString(NewFontDetails, NewFont, CType(brushObj, Brush), CType(0 + offset, Single), CType(0 + offset, Single), TextSF)
                            End If

                        ElseIf ReDrawPic.Tag(10) = "Right" Then
                            TextSF.Alignment = StringAlignment.Far

                            If ReDrawPic.Tag(4) = 1 Then
                                gra.DrawString(NewFontDetails, NewFont, CType(brushObj, Brush), CType(0 - offset + center.X, Single), CType(0 - offset, Single), TextSF)
                            ElseIf ReDrawPic.Tag(4) = 3 Then
                                gra.DrawString(NewFontDetails, NewFont, CType(brushObj, Brush), CType(0 + offset + center.X, Single), CType(0 - offset, Single), TextSF)
                            ElseIf ReDrawPic.Tag(4) = 2 Then
                                gra.DrawString(NewFontDetails, NewFont, CType(brushObj, Brush), CType(0 - offset + center.X, Single), CType(0 + offset, Single), TextSF)
                            ElseIf ReDrawPic.Tag(4) = 4 Then
                                gra.DrawString(NewFontDetails, NewFont, CType(brushObj, Brush), CType(0 + offset + center.X, Single), CType(0 + offset, Single), TextSF)
                            End If
                        End If
                    End If

                    ' The main text is drawn after the copies and uses the same centre-relative
                    ' anchors, so it lands exactly on the spot the copies were offset from.
                    If ReDrawPic.Tag(10) = "Left" Then
                        TextSF.Alignment = StringAlignment.Near
                        gra.DrawString(NewFontDetails, NewFont, CType(textBrush, Brush), CType(0 - center.X, Single), CType(0, Single), TextSF)
                    ElseIf ReDrawPic.Tag(10) = "Center" Then
                        TextSF.Alignment = StringAlignment.Center
                        gra.DrawString(NewFontDetails, NewFont, CType(textBrush, Brush), CType(0, Single), CType(0, Single), TextSF)
                    ElseIf ReDrawPic.Tag(10) = "Right" Then
                        TextSF.Alignment = StringAlignment.Far
                        gra.DrawString(NewFontDetails, NewFont, CType(textBrush, Brush), CType(0 + center.X, Single), CType(0, Single), TextSF)
                    End If

                Else

                    ' Unrotated anchors are the left margin, wid/2 or wid, with hofsett as the
                    ' top, matching the unshifted positions of the copies.
                    If ReDrawPic.Tag(10) = "Left" Then
                        TextSF.Alignment = StringAlignment.Near
                        gra.DrawString(NewFontDetails, NewFont, CType(textBrush, Brush), wofsett, hofsett, TextSF)
                    ElseIf ReDrawPic.Tag(10) = "Center" Then
                        TextSF.Alignment = StringAlignment.Center
                        gra.DrawString(NewFontDetails, NewFont, CType(textBrush, Brush), CType(wid / 2, Single), hofsett, TextSF)
                    ElseIf ReDrawPic.Tag(10) = "Right" Then
                        TextSF.Alignment = StringAlignment.Far
                        gra.DrawString(NewFontDetails, NewFont, CType(textBrush, Brush), CType(wid, Single), hofsett, TextSF)
                    End If

                End If

                textBrush.Dispose()
            End If

            gra.Save()
            ' A clone is assigned because ImageText is disposed a few lines below; the picture box
            ' needs a bitmap that outlives it.
            ReDrawPic.Image = CType(ImageText.Clone(), Image)

            ' Reached only when no exception occurred, since a throw jumps straight to the Catch.
            bReDrawCalled = True

            TextSF.Dispose()
            brushObj.Dispose()
            gra.Dispose()
            ImageText.Dispose()

            NewFont.Dispose()

        Catch ex As Exception
            ' The error is shown and swallowed, and execution continues to the Return.
            MessageBox.Show(ex.Message, "Easy Flyer Creator EFC359", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        ' Reached on both paths, so the result is True whether the drawing succeeded or the Catch
        ' ran.
        Return True
    End Function

End Class
