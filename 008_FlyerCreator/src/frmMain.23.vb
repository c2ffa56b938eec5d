' Renders a text item's styled image from settings held in indexed slots of the control's Tag, and
' assigns the result to the control's Image. Font, style, size, colours, alignment, rotation and
' offset settings are read from the Tag. The text is measured on a scratch bitmap, then drawn onto
' a bitmap sized from that measurement. Pixel sizes are divided by the form's lPageZoomFactor and
' multiplied by 100. An optional offset copy of the text is drawn first, then the main text,
' either as a filled and outlined GraphicsPath or as plain string drawing, optionally rotated
' about the bitmap's centre.
Imports System.Security.Cryptography
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Windows.Forms
Imports Microsoft.Win32
Imports EvleTix
Imports PixTwixLib
Imports System.Security.Permissions
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Tag slots used here: 0 selects path rendering when 1; 1 is the path outline colour; 2 is the
    ''' offset distance; 3 is the offset copy colour; 4 is the offset direction code 1 to 4; 5 is
    ''' the rotation in degrees; 6 is the text; 7 is the font family name; 8 is the style name; 9 is
    ''' the size; 10 is "Left", "Center" or "Right"; 11 is the main fill colour. The result is True
    ''' whether or not drawing succeeded, and errors surface only through a message box.
    ''' </summary>
    Private Function ReDrawTextEffectsImage(ByVal imgName As String, ByVal ReDrawPic As PictureBoxEx)
        ' These GDI+ objects are declared outside the Try so the Catch block can dispose whichever
        ' of them had been created before a failure.
        Dim bmp As Bitmap = Nothing
        Dim g As Graphics = Nothing
        Dim sFont As Font = Nothing
        Dim solidBrushText As SolidBrush = Nothing
        Dim stringFormat As StringFormat = Nothing
        Dim solidBrush As SolidBrush = Nothing
        Try

            ' Full opacity is applied to every brush and pen colour built below.
            Dim iAlpha As Integer = 255
            ' A transparent background means areas of the control not covered by painted glyphs do
            ' not show a solid colour.
            ReDrawPic.BackColor = Color.Transparent
            Dim sTxt As String
            Dim dWidth, dHeight As Double
            Dim Style As Drawing.FontStyle
            ' Maps the style name to FontStyle flags, with combined names ORing the flags
            ' together. An unrecognised name leaves Style at its default value 0, which is
            ' FontStyle.Regular.
            If ReDrawPic.Tag(8).ToString = "Regular" Then
                Style = FontStyle.Regular
            ElseIf ReDrawPic.Tag(8).ToString = "Bold" Then
                Style = FontStyle.Bold
            ElseIf ReDrawPic.Tag(8).ToString = "Italic" Then
                Style = FontStyle.Italic
            ElseIf ReDrawPic.Tag(8).ToString = "Underline" Then
                Style = FontStyle.Underline
            ElseIf ReDrawPic.Tag(8).ToString = "Bold Italic" Then
                Style = FontStyle.Bold Or FontStyle.Italic
            ElseIf ReDrawPic.Tag(8).ToString = "Bold Underline" Then
                Style = FontStyle.Bold Or FontStyle.Underline
            ElseIf ReDrawPic.Tag(8).ToString = "Italic Underline" Then
                Style = FontStyle.Italic Or FontStyle.Underline
            ElseIf ReDrawPic.Tag(8).ToString = "Bold Italic Underline" Then
                Style = FontStyle.Italic Or FontStyle.Underline Or FontStyle.Bold
            End If

            ' Point size scales inversely with the zoom factor. Tag(9)=12 with lPageZoomFactor=200
            ' gives 12/200*100 = 6 points, and a factor of 100 leaves the size unchanged.
            sFont = New Font(ReDrawPic.Tag(7).ToString, (ReDrawPic.Tag(9) / lPageZoomFactor * 100), Style)
            sTxt = ReDrawPic.Tag(6).ToString
            ' The one-pixel bitmap exists only to obtain a Graphics for MeasureString. It is
            ' disposed, with its Graphics, before the real canvas is created.
            bmp = New Bitmap(1, 1)

            g = Nothing
            g = Graphics.FromImage(bmp)
            bmp.MakeTransparent(Color.White)
            Dim measuredSza As SizeF = g.MeasureString(sTxt, sFont)
            dWidth = measuredSza.Width
            dHeight = measuredSza.Height
            g.Dispose()
            bmp.Dispose()
            ' Unrotated text gets a bitmap of the measured size. Rotated text (Tag(5) not zero)
            ' gets a square whose sides equal the measured width. CInt rounds, so a measurement of
            ' 120.6 by 30.2 gives a 121x30 bitmap, or 121x121 when rotated.
            If ReDrawPic.Tag(5) = 0 Then
                bmp = New Bitmap(CInt(dWidth), CInt(dHeight))
            Else
                bmp = New Bitmap(CInt(dWidth), CInt(dWidth))
            End If
            g = Nothing
            g = Graphics.FromImage(bmp)

            ' The offset distance is scaled by zoom in the same way as the font size. Tag(2)=4 at
            ' a factor of 200 gives 2 pixels.
            Dim TextOutline As Integer = (ReDrawPic.Tag(2) / lPageZoomFactor * 100)
            ' Centres the measured text in the bitmap. Unrotated, this is only the rounding
            ' remainder: width 120.6 in a 121-pixel bitmap gives drawX 0.2. In a rotated 121x121
            ' square with text height 30.2, drawY is (121-30.2)/2 = 45.4.
            Dim drawX As Single = (bmp.Width - measuredSza.Width) / 2
            Dim drawY As Single = (bmp.Height - measuredSza.Height) / 2
            g.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias
            g.SmoothingMode = Drawing2D.SmoothingMode.HighQuality

            Dim HexFrom() As String
            Dim ClrFrom As Color
            ' Each colour slot holds either an "R,G,B" decimal string, split into three channels,
            ' or a colour name resolved by Color.FromName. For example, "255,128,0" gives red 255,
            ' green 128, blue 0. The split strings are converted to integers implicitly when
            ' passed to FromArgb.
            If ReDrawPic.Tag(1).Contains(",") = True Then
                HexFrom = ReDrawPic.Tag(1).Split(",")
                ClrFrom = Color.FromArgb(HexFrom(0), HexFrom(1), HexFrom(2))
            Else
                ClrFrom = Color.FromName(ReDrawPic.Tag(1))

            End If
            ' Erase releases the split array; the other two colour slots follow the same pattern.
            Erase HexFrom

            Dim HexOut() As String
            Dim ClrOut As Color
            ' The Tag(3) colour is used only for the offset copy drawn behind the main text.
            If ReDrawPic.Tag(3).Contains(",") = True Then
                HexOut = ReDrawPic.Tag(3).Split(",")
                ClrOut = Color.FromArgb(HexOut(0), HexOut(1), HexOut(2))
            Else
                ClrOut = Color.FromName(ReDrawPic.Tag(3))
            End If
            Erase HexOut

            Dim HexShadow() As String
            Dim ClrShadow As Color
            ' The Tag(11) colour fills the main text in both rendering modes.
            If ReDrawPic.Tag(11).Contains(",") = True Then
                HexShadow = ReDrawPic.Tag(11).Split(",")
                ClrShadow = Color.FromArgb(HexShadow(0), HexShadow(1), HexShadow(2))
            Else
                ClrShadow = Color.FromName(ReDrawPic.Tag(11))

            End If
            Erase HexShadow


            ' This brush paints only the offset copy; the main text uses a separate brush created
            ' later.
            solidBrushText = New SolidBrush(Color.FromArgb(iAlpha, ClrOut))
            ' NoClip lets overhanging parts of glyphs be drawn instead of being clipped to the
            ' layout area.
            stringFormat = New StringFormat(StringFormatFlags.NoClip)


            ' In path mode the text becomes a GraphicsPath, so it can be filled with one colour
            ' and stroked with another.
            If ReDrawPic.Tag(0) = 1 Then
                Dim gp As New Drawing2D.GraphicsPath

                ' AddString takes the em size in pixels rather than points, so the zoom-scaled
                ' point size is multiplied by the vertical DPI and divided by 72. At 96 DPI, 12
                ' points becomes 96*12/72 = 16.
                Dim emSize As Single = (g.DpiY * ((ReDrawPic.Tag(9) / lPageZoomFactor * 100)) / 72)

                ' The unrotated offset copy is drawn only for a positive offset. It is drawn first
                ' so the main text paints over it. Direction codes in Tag(4) are: 1 up-left, 2
                ' down-left, 3 up-right, 4 down-right; any other value draws no copy. With offset
                ' 2, direction 4, drawX 0.2 and drawY 0, the copy lands at (2.2, 2).
                If ReDrawPic.Tag(2) > 0 And ReDrawPic.Tag(5) = 0 Then
                    If ReDrawPic.Tag(10) = "Left" Then
                        stringFormat.Alignment = StringAlignment.Near
                        If ReDrawPic.Tag(4) = 1 Then
                            g.DrawString(sTxt, sFont, solidBrushText, (drawX - TextOutline), (drawY - TextOutline), stringFormat)
                        ElseIf ReDrawPic.Tag(4) = 3 Then
                            g.DrawString(sTxt, sFont, solidBrushText, (drawX + TextOutline), (drawY - TextOutline), stringFormat)
                        ElseIf ReDrawPic.Tag(4) = 2 Then
                            g.DrawString(sTxt, sFont, solidBrushText, (drawX - TextOutline), (drawY + TextOutline), stringFormat)
                        ElseIf ReDrawPic.Tag(4) = 4 Then
                            g.DrawString(sTxt, sFont, solidBrushText, (drawX + TextOutline), (drawY + TextOutline), stringFormat)
                        End If
                    ElseIf ReDrawPic.Tag(10) = "Center" Then
                        stringFormat.Alignment = StringAlignment.Center
                        If ReDrawPic.Tag(4) = 1 Then
                            g.DrawString(sTxt, sFont, solidBrushText, ((dWidth / 2) - TextOutline), (drawY - TextOutline), stringFormat)
                        ElseIf ReDrawPic.Tag(4) = 3 Then
                            g.DrawString(sTxt, sFont, solidBrushText, ((dWidth / 2) + TextOutline), (drawY - TextOutline), stringFormat)
                        ElseIf ReDrawPic.Tag(4) = 2 Then
                            g.DrawString(sTxt, sFont, solidBrushText, ((dWidth / 2) - TextOutline), (drawY + TextOutline), stringFormat)
                        ElseIf ReDrawPic.Tag(4) = 4 Then
                            g.DrawString(sTxt, sFont, solidBrushText, ((dWidth / 2) + TextOutline), (drawY + TextOutline), stringFormat)
                        End If
                    ElseIf ReDrawPic.Tag(10) = "Right" Then
                        stringFormat.Alignment = StringAlignment.Far
                        If ReDrawPic.Tag(4) = 1 Then
                            g.DrawString(sTxt, sFont, solidBrushText, (dWidth - TextOutline), (drawY - TextOutline), stringFormat)
                        ElseIf ReDrawPic.Tag(4) = 3 Then
                            g.DrawString(sTxt, sFont, solidBrushText, (dWidth + TextOutline), (drawY - TextOutline), stringFormat)
                        ElseIf ReDrawPic.Tag(4) = 2 Then
                            g.DrawString(sTxt, sFont, solidBrushText, (dWidth - TextOutline), (drawY + TextOutline), stringFormat)
                        ElseIf ReDrawPic.Tag(4) = 4 Then
                            g.DrawString(sTxt, sFont, solidBrushText, (dWidth + TextOutline), (drawY + TextOutline), stringFormat)
                        End If
                    End If
                End If

                ' For rotation, the origin is moved to the bitmap centre and rotated by Tag(5)
                ' degrees, so the coordinates below are relative to the centre and the text turns
                ' about it. Vertical alignment stays centred, while the Tag(10) branches override
                ' the horizontal alignment.
                If ReDrawPic.Tag(5) <> 0 Then

                    Dim rotMidPoint As Point
                    rotMidPoint = New Point((bmp.Width / 2), (bmp.Height / 2))
                    stringFormat.Alignment = StringAlignment.Center
                    stringFormat.LineAlignment = StringAlignment.Center
                    g.TranslateTransform(rotMidPoint.X, rotMidPoint.Y)
                    g.RotateTransform(ReDrawPic.Tag(5))

                    ' The rotated offset copy is drawn for any nonzero offset, including a
                    ' negative one, using the same direction codes. Left and Right shift the
                    ' anchor by half the bitmap width, to the square's left or right edge. In a
                    ' 120 square with offset 2 and direction 1, a Left copy lands at (-62, -2).
                    If ReDrawPic.Tag(2) <> 0 Then
                        If ReDrawPic.Tag(10) = "Left" Then
                            stringFormat.Alignment = StringAlignment.Near
                            If ReDrawPic.Tag(4) = 1 Then
                                g.DrawString(sTxt, sFont, solidBrushText, (0 - TextOutline) - rotMidPoint.X, (0 - TextOutline), stringFormat)
                            ElseIf ReDrawPic.Tag(4) = 3 Then
                                g.DrawString(sTxt, sFont, solidBrushText, (0 + TextOutline) - rotMidPoint.X, (0 - TextOutline), stringFormat)
                            ElseIf ReDrawPic.Tag(4) = 2 Then
                                g.DrawString(sTxt, sFont, solidBrushText, (0 - TextOutline) - rotMidPoint.X, (0 + TextOutline), stringFormat)
                            ElseIf ReDrawPic.Tag(4) = 4 Then
                                g.DrawString(sTxt, sFont, solidBrushText, (0 + TextOutline) - rotMidPoint.X, (0 + TextOutline), stringFormat)
                            End If
                        ElseIf ReDrawPic.Tag(10) = "Center" Then
                            stringFormat.Alignment = StringAlignment.Center
                            If ReDrawPic.Tag(4) = 1 Then
                                g.DrawString(sTxt, sFont, solidBrushText, (0 - TextOutline), (0 - TextOutline), stringFormat)
                            ElseIf ReDrawPic.Tag(4) = 3 Then
                                g.DrawString(sTxt, sFont, solidBrushText, (0 + TextOutline), (0 - TextOutline), stringFormat)
                            ElseIf ReDrawPic.Tag(4) = 2 Then
                                g.DrawString(sTxt, sFont, solidBrushText, (0 - TextOutline), (0 + TextOutline), stringFormat)
                            ElseIf ReDrawPic.Tag(4) = 4 Then
                                g.DrawString(sTxt, sFont, solidBrushText, (0 + TextOutline), (0 + TextOutline), stringFormat)
                            End If
                        ElseIf ReDrawPic.Tag(10) = "Right" Then
                            stringFormat.Alignment = StringAlignment.Far
                            If ReDrawPic.Tag(4) = 1 Then
                                g.DrawString(sTxt, sFont, solidBrushText, (0 - TextOutline) + rotMidPoint.X, (0 - TextOutline), stringFormat)
                            ElseIf ReDrawPic.Tag(4) = 3 Then
                                g.DrawString(sTxt, sFont, solidBrushText, (0 + TextOutline) + rotMidPoint.X, (0 - TextOutline), stringFormat)
                            ElseIf ReDrawPic.Tag(4) = 2 Then
                                g.DrawString(sTxt, sFont, solidBrushText, (0 - TextOutline) + rotMidPoint.X, (0 + TextOutline), stringFormat)
                            ElseIf ReDrawPic.Tag(4) = 4 Then
                                g.DrawString(sTxt, sFont, solidBrushText, (0 + TextOutline) + rotMidPoint.X, (0 + TextOutline), stringFormat)
                            End If
                        End If
                    End If
                    ' The main path uses the same anchors as the rotated offset copy, minus the
                    ' offset, so the copy shows beside it by the offset distance.
                    If ReDrawPic.Tag(10) = "Left" Then
                        stringFormat.Alignment = StringAlignment.Near
                        gp.AddString(sTxt, sFont.FontFamily, Style, emSize, New Point((0 - rotMidPoint.X), 0), stringFormat)
                    ElseIf ReDrawPic.Tag(10) = "Center" Then
                        stringFormat.Alignment = StringAlignment.Center
                        gp.AddString(sTxt, sFont.FontFamily, Style, emSize, New Point(0, 0), stringFormat)
                    ElseIf ReDrawPic.Tag(10) = "Right" Then
                        stringFormat.Alignment = StringAlignment.Far
                        gp.AddString(sTxt, sFont.FontFamily, Style, emSize, New Point((0 + rotMidPoint.X), 0), stringFormat)
                    End If

                Else
                    ' The unrotated path is anchored at y 0 rather than drawY. Center and Right
                    ' anchor at half or full measured width, converted to integers for Point.
                    If ReDrawPic.Tag(10) = "Left" Then
                        stringFormat.Alignment = StringAlignment.Near
                        gp.AddString(sTxt, sFont.FontFamily, Style, emSize, New Point(0, 0), stringFormat)
                    ElseIf ReDrawPic.Tag(10) = "Center" Then
                        stringFormat.Alignment = StringAlignment.Center
                        gp.AddString(sTxt, sFont.FontFamily, Style, emSize, New Point(dWidth / 2, 0), stringFormat)
                    ElseIf ReDrawPic.Tag(10) = "Right" Then
                        stringFormat.Alignment = StringAlignment.Far
                        gp.AddString(sTxt, sFont.FontFamily, Style, emSize, New Point(dWidth, 0), stringFormat)
                    End If
                End If

                ' The path is filled with the Tag(11) colour, then outlined with a one-pixel pen
                ' in the Tag(1) colour. Filling before stroking keeps the outline on top.
                solidBrush = New SolidBrush(Color.FromArgb(iAlpha, ClrShadow))
                g.FillPath(solidBrush, gp)
                Dim myPen As New Pen(Color.FromArgb(iAlpha, ClrFrom))
                g.DrawPath(myPen, gp)
                myPen.Dispose()
                solidBrush.Dispose()
                gp.Dispose()
            Else

                ' Plain mode draws the same offset copy as path mode, first and under the same
                ' conditions.
                If ReDrawPic.Tag(2) > 0 And ReDrawPic.Tag(5) = 0 Then
                    If ReDrawPic.Tag(10) = "Left" Then
                        stringFormat.Alignment = StringAlignment.Near
                        If ReDrawPic.Tag(4) = 1 Then
                            g.DrawString(sTxt, sFont, solidBrushText, (drawX - TextOutline), (drawY - TextOutline), stringFormat)
                        ElseIf ReDrawPic.Tag(4) = 3 Then
                            g.DrawString(sTxt, sFont, solidBrushText, (drawX + TextOutline), (drawY - TextOutline), stringFormat)
                        ElseIf ReDrawPic.Tag(4) = 2 Then
                            g.DrawString(sTxt, sFont, solidBrushText, (drawX - TextOutline), (drawY + TextOutline), stringFormat)
                        ElseIf ReDrawPic.Tag(4) = 4 Then
                            g.DrawString(sTxt, sFont, solidBrushText, (drawX + TextOutline), (drawY + TextOutline), stringFormat)
                        End If
                    ElseIf ReDrawPic.Tag(10) = "Center" Then
                        stringFormat.Alignment = StringAlignment.Center
                        If ReDrawPic.Tag(4) = 1 Then
                            g.DrawString(sTxt, sFont, solidBrushText, ((dWidth / 2) - TextOutline), (drawY - TextOutline), stringFormat)
                        ElseIf ReDrawPic.Tag(4) = 3 Then
                            g.DrawString(sTxt, sFont, solidBrushText, ((dWidth / 2) + TextOutline), (drawY - TextOutline), stringFormat)
                        ElseIf ReDrawPic.Tag(4) = 2 Then
                            g.DrawString(sTxt, sFont, solidBrushText, ((dWidth / 2) - TextOutline), (drawY + TextOutline), stringFormat)
                        ElseIf ReDrawPic.Tag(4) = 4 Then
                            g.DrawString(sTxt, sFont, solidBrushText, ((dWidth / 2) + TextOutline), (drawY + TextOutline), stringFormat)
                        End If
                    ElseIf ReDrawPic.Tag(10) = "Right" Then
                        stringFormat.Alignment = StringAlignment.Far
                        If ReDrawPic.Tag(4) = 1 Then
                            g.DrawString(sTxt, sFont, solidBrushText, (dWidth - TextOutline), (drawY - TextOutline), stringFormat)
                        ElseIf ReDrawPic.Tag(4) = 3 Then
                            g.DrawString(sTxt, sFont, solidBrushText, (dWidth + TextOutline), (drawY - TextOutline), stringFormat)
                        ElseIf ReDrawPic.Tag(4) = 2 Then
                            g.DrawString(sTxt, sFont, solidBrushText, (dWidth - TextOutline), (drawY + TextOutline), stringFormat)
                        ElseIf ReDrawPic.Tag(4) = 4 Then
                            g.DrawString(sTxt, sFont, solidBrushText, (dWidth + TextOutline), (drawY + TextOutline), stringFormat)
                        End If
                    End If
                End If

                ' The main text brush uses the Tag(11) colour; Tag(1) plays no part in this mode.
                solidBrush = New SolidBrush(Color.FromArgb(iAlpha, ClrShadow))

                ' Rotation is set up exactly as in path mode: translate to the centre, rotate by
                ' Tag(5), and centre the text vertically.
                If ReDrawPic.Tag(5) <> 0 Then

                    Dim rotMidPoint As Point
                    rotMidPoint = New Point((bmp.Width / 2), (bmp.Height / 2))

                    stringFormat.Alignment = StringAlignment.Center
                    stringFormat.LineAlignment = StringAlignment.Center
                    g.TranslateTransform(rotMidPoint.X, rotMidPoint.Y)
                    g.RotateTransform(ReDrawPic.Tag(5))

                    If ReDrawPic.Tag(2) <> 0 Then

                        If ReDrawPic.Tag(10) = "Left" Then
                            stringFormat.Alignment = StringAlignment.Near
                            If ReDrawPic.Tag(4) = 1 Then
                                g.DrawString(sTxt, sFont, solidBrushText, (0 - TextOutline) - rotMidPoint.X, (0 - TextOutline), stringFormat)
                            ElseIf ReDrawPic.Tag(4) = 3 Then
                                g.DrawString(sTxt, sFont, solidBrushText, (0 + TextOutline) - rotMidPoint.X, (0 - TextOutline), stringFormat)
                            ElseIf ReDrawPic.Tag(4) = 2 Then
                                g.DrawString(sTxt, sFont, solidBrushText, (0 - TextOutline) - rotMidPoint.X, (0 + TextOutline), stringFormat)
                            ElseIf ReDrawPic.Tag(4) = 4 Then
                                g.DrawString(sTxt, sFont, solidBrushText, (0 + TextOutline) - rotMidPoint.X, (0 + TextOutline), stringFormat)
                            End If
                        ElseIf ReDrawPic.Tag(10) = "Center" Then
                            stringFormat.Alignment = StringAlignment.Center
                            If ReDrawPic.Tag(4) = 1 Then
                                g.DrawString(sTxt, sFont, solidBrushText, (0 - TextOutline), (0 - TextOutline), stringFormat)
                            ElseIf ReDrawPic.Tag(4) = 3 Then
                                g.DrawString(sTxt, sFont, solidBrushText, (0 + TextOutline), (0 - TextOutline), stringFormat)
                            ElseIf ReDrawPic.Tag(4) = 2 Then
                                g.DrawString(sTxt, sFont, solidBrushText, (0 - TextOutline), (0 + TextOutline), stringFormat)
                            ElseIf ReDrawPic.Tag(4) = 4 Then
                                g.DrawString(sTxt, sFont, solidBrushText, (0 + TextOutline), (0 + TextOutline), stringFormat)
                            End If
                        ElseIf ReDrawPic.Tag(10) = "Right" Then
                            stringFormat.Alignment = StringAlignment.Far
                            If ReDrawPic.Tag(4) = 1 Then
                                g.DrawString(sTxt, sFont, solidBrushText, (0 - TextOutline) + rotMidPoint.X, (0 - TextOutline), stringFormat)
                            ElseIf ReDrawPic.Tag(4) = 3 Then
                                g.DrawString(sTxt, sFont, solidBrushText, (0 + TextOutline) + rotMidPoint.X, (0 - TextOutline), stringFormat)
                            ElseIf ReDrawPic.Tag(4) = 2 Then
                                g.DrawString(sTxt, sFont, solidBrushText, (0 - TextOutline) + rotMidPoint.X, (0 + TextOutline), stringFormat)
                            ElseIf ReDrawPic.Tag(4) = 4 Then
                                g.DrawString(sTxt, sFont, solidBrushText, (0 + TextOutline) + rotMidPoint.X, (0 + TextOutline), stringFormat)
                            End If
                        End If
                    End If
                    ' The rotated main text is drawn at the same centre-relative anchors as its
                    ' offset copy, without the offset.
                    If ReDrawPic.Tag(10) = "Left" Then
                        stringFormat.Alignment = StringAlignment.Near
                        g.DrawString(sTxt, sFont, solidBrush, (0 - rotMidPoint.X), 0, stringFormat)
                    ElseIf ReDrawPic.Tag(10) = "Center" Then
                        stringFormat.Alignment = StringAlignment.Center
                        g.DrawString(sTxt, sFont, solidBrush, 0, 0, stringFormat)
                    ElseIf ReDrawPic.Tag(10) = "Right" Then
                        stringFormat.Alignment = StringAlignment.Far
                        g.DrawString(sTxt, sFont, solidBrush, (0 + rotMidPoint.X), 0, stringFormat)
                    End If

                Else
                    ' Unrotated main text is placed at drawY, whereas path mode anchors the path
                    ' at y 0.
                    If ReDrawPic.Tag(10) = "Left" Then
                        stringFormat.Alignment = StringAlignment.Near
                        g.DrawString(sTxt, sFont, solidBrush, drawX, drawY, stringFormat)
                    ElseIf ReDrawPic.Tag(10) = "Center" Then
                        stringFormat.Alignment = StringAlignment.Center
                        g.DrawString(sTxt, sFont, solidBrush, (dWidth / 2), drawY, stringFormat)
                    ElseIf ReDrawPic.Tag(10) = "Right" Then
                        stringFormat.Alignment = StringAlignment.Far
                        g.DrawString(sTxt, sFont, solidBrush, dWidth, drawY, stringFormat)
                    End If
                End If
                ' This brush is disposed inside plain mode; path mode disposes its own brush, pen
                ' and path in its branch.
                solidBrush.Dispose()
            End If
            g.Save()
            ' Clone gives the control its own copy of the bitmap, so bmp can be disposed below
            ' without affecting the displayed image.
            ReDrawPic.Image = bmp.Clone
            ' This flag is set only after the new image has been assigned, so a failure earlier in
            ' this call leaves it untouched.
            bReDrawCalled = True

            ' On normal completion, the remaining drawing resources are released here.
            stringFormat.Dispose()
            solidBrushText.Dispose()

            g.Dispose()
            bmp.Dispose()
            sFont.Dispose()
        Catch ex As Exception
            ' Errors are shown in a message box, and whatever objects had been created are
            ' disposed. An exception thrown before the image assignment leaves the control's
            ' previous image in place.
            MessageBox.Show(ex.Message, "Easy Flyer Creator EFC357", MessageBoxButtons.OK, MessageBoxIcon.Error)
            If solidBrush IsNot Nothing Then solidBrush.Dispose()
            If stringFormat IsNot Nothing Then stringFormat.Dispose()
            If solidBrushText IsNot Nothing Then solidBrushText.Dispose()
            If g IsNot Nothing Then g.Dispose()
            If bmp IsNot Nothing Then bmp.Dispose()
            If sFont IsNot Nothing Then sFont.Dispose()
        End Try
        ' True is reached after both the normal path and the Catch block.
        Return True
    End Function

End Class
