' Renders the form's text settings into a bitmap for a PictureBoxEx, and builds solid-colour
' shadow and border layer bitmaps sized from the selected picture (ShadSelectedControl). The text
' path reads the font, style and text from the form's controls and measures the string on a
' throwaway bitmap. It then sizes the real canvas, optionally draws an offset shadow copy, draws
' the main text (filled and outlined as a path when outlining is on), and hands a clone to the
' picture box. The layer helpers and FindParentCtrl depend on a naming convention: a layer control
' carries its main control's name plus "_Border" or "_Shade", and lives inside PicPrintShotcut.
' Errors are caught and shown in message boxes tagged with an EFC code rather than passed to
' callers.
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Imports System.Drawing.Printing
Imports System.IO
Imports ImageListView
Imports PhotosListLib
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports System.Web
Imports System.Web.Services
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds a text image from the font, style, alignment, shadow, outline and rotation controls
    ''' and assigns it to Pic; imgName is never read. The function returns True whether drawing
    ''' succeeded or failed, because failures are reported only through the message box in the
    ''' Catch. txtTextRotate, txtTextShadow and cboSize are converted implicitly from their Text, so
    ''' non-numeric input raises an exception that ends up there too.
    ''' </summary>
    Private Function DrawTextEffectsImage(ByVal imgName As String, ByVal Pic As PictureBoxEx)
        Try
            ' 255 is full alpha, so every brush and pen built from intensity is fully opaque.
            Dim intensity As Integer = 255
            Pic.BackColor = Color.Transparent
            Dim selectedFontName As String = cmbFontName.Text
            ' Implicit String-to-Single conversion, so "24" becomes a 24-point em size for the
            ' Font below.
            Dim selectedFontSize As Single = cboSize.Text
            ' If cmbStyle matches none of the eight names below, myFontStyles keeps its default of
            ' 0, which equals FontStyle.Regular.
            Dim myFontStyles As FontStyle

            If cmbStyle.SelectedItem = "Regular" Then
                myFontStyles = FontStyle.Regular
            ElseIf cmbStyle.SelectedItem = "Bold" Then
                myFontStyles = FontStyle.Bold
            ElseIf cmbStyle.SelectedItem = "Italic" Then
                myFontStyles = FontStyle.Italic
            ElseIf cmbStyle.SelectedItem = "Underline" Then
                myFontStyles = FontStyle.Underline
            ElseIf cmbStyle.SelectedItem = "Bold Italic" Then
                myFontStyles = FontStyle.Bold Or FontStyle.Italic
            ElseIf cmbStyle.SelectedItem = "Bold Underline" Then
                myFontStyles = FontStyle.Bold Or FontStyle.Underline
            ElseIf cmbStyle.SelectedItem = "Italic Underline" Then
                myFontStyles = FontStyle.Italic Or FontStyle.Underline
            ElseIf cmbStyle.SelectedItem = "Bold Italic Underline" Then
                myFontStyles = FontStyle.Bold Or FontStyle.Italic Or FontStyle.Underline
            End If

            Dim fntMyFont As System.Drawing.Font = New System.Drawing.Font(selectedFontName, selectedFontSize, myFontStyles)
            Dim strText As String
            ' Text source order: when pasting, the copied control's Tag(6) is used. Otherwise
            ' txtUpdateText is used while an existing item is being updated (bUpdateText), and
            ' txtText is used for new text. Blank or whitespace-only input becomes a single space,
            ' so MeasureString yields a non-zero size and the bitmap below gets valid dimensions.
            If bPasted = False Then
                If bUpdateText = True Then
                    If txtUpdateText.Text.Trim.Length > 0 Then
                        strText = txtUpdateText.Text
                    Else
                        strText = " "
                    End If
                Else
                    If txtText.Text.Trim.Length > 0 Then
                        strText = txtText.Text
                    Else
                        strText = " "
                    End If
                End If

            Else
                If CopyedControl IsNot Nothing Then
                    ' The copied control's Tag is indexed late-bound, and element 6 supplies the
                    ' text to redraw.
                    strText = CopyedControl.Tag(6)
                End If
            End If


            ' This 1x1 bitmap exists only to get a Graphics for MeasureString; it is disposed
            ' before the real canvas is allocated.
            Dim oldImage As New Bitmap(1, 1)

            Dim G As Graphics = Graphics.FromImage(oldImage)
            oldImage.MakeTransparent(Color.White)

            Dim oTextSize As SizeF = G.MeasureString(strText, fntMyFont)

            Dim sngTextHeight As Double = oTextSize.Height
            Dim sngTextWidth As Double = oTextSize.Width
            G.Dispose()
            oldImage.Dispose()

            ' Unrotated text gets a canvas of exactly the measured size. Any rotation uses a
            ' square whose side is the text width, so a 200x40 measurement becomes 200x200 and the
            ' rotated text has room to turn about the centre. CInt rounds, so a width of 200.6
            ' gives 201.
            If txtTextRotate.Text = 0 Then
                oldImage = New Bitmap(CInt(sngTextWidth), CInt(sngTextHeight))
            Else
                oldImage = New Bitmap(CInt(sngTextWidth), CInt(sngTextWidth))
            End If
            G = Graphics.FromImage(oldImage)

            ' nLoop is the shadow offset in pixels, applied to both axes in the direction picked
            ' by the four corner radio buttons.
            Dim nLoop As Integer = txtTextShadow.Text
            ' dX and dY centre the measured text in the canvas. Unrotated, both are only rounding
            ' residue near 0; in the square rotated canvas dY is (width minus height)/2, e.g. (200
            ' - 40)/2 = 80.
            Dim dX As Single = (oldImage.Width - oTextSize.Width) / 2
            Dim dY As Single = (oldImage.Height - oTextSize.Height) / 2

            G.TextRenderingHint = TextRenderingHint.AntiAlias
            G.SmoothingMode = SmoothingMode.HighQuality

            ' The shadow copy is painted with the shadow colour button's BackColor.
            Dim mySolidBrush As New SolidBrush(Color.FromArgb(intensity, btnTextShadowColor.BackColor))
            Dim sf As New StringFormat(StringFormatFlags.NoClip)

            ' begin draw path outline
            If ChkTextOutline.Checked = True Then
                ' With outlining on, the main text is built as a GraphicsPath so it can be filled
                ' in the text colour and then stroked in the outline colour.
                Dim gp As System.Drawing.Drawing2D.GraphicsPath = New System.Drawing.Drawing2D.GraphicsPath

                ' AddString takes its em size in device units rather than points, so points are
                ' converted as dpi × points / 72; at 96 dpi a 12-point size becomes 16.
                Dim iconvert As Double = (G.DpiY * cboSize.Text) / 72
                Dim m_float As Single = CSng(iconvert)


                ' For unrotated text the shadow is drawn first, so the main text lands on top of
                ' it. Alignment sets the x anchor: Near at dX, Center at half the text width, Far
                ' at the full width. The checked corner button then shifts the anchor by ±nLoop on
                ' both axes. If no corner button is checked, no shadow is drawn.
                If txtTextShadow.Text > 0 And txtTextRotate.Text = 0 Then
                    If rdoLeftAlign.Checked = True Then
                        sf.Alignment = StringAlignment.Near
                        If rdoTextTopLeft.Checked = True Then
                            G.DrawString(strText, fntMyFont, mySolidBrush, dX - nLoop, dY - nLoop, sf)
                        ElseIf rdoTextTopRight.Checked = True Then
                            G.DrawString(strText, fntMyFont, mySolidBrush, dX + nLoop, dY - nLoop, sf)
                        ElseIf rdoTextbottomLeft.Checked = True Then
                            G.DrawString(strText, fntMyFont, mySolidBrush, dX - nLoop, dY + nLoop, sf)
                        ElseIf rdoTextbottomRight.Checked = True Then
                            G.DrawString(strText, fntMyFont, mySolidBrush, dX + nLoop, dY + nLoop, sf)
                        End If
                    ElseIf rdoCenterAlign.Checked = True Then
                        sf.Alignment = StringAlignment.Center
                        If rdoTextTopLeft.Checked = True Then
                            G.DrawString(strText, fntMyFont, mySolidBrush, (sngTextWidth / 2) - nLoop, dY - nLoop, sf)
                        ElseIf rdoTextTopRight.Checked = True Then
                            G.DrawString(strText, fntMyFont, mySolidBrush, (sngTextWidth / 2) + nLoop, dY - nLoop, sf)
                        ElseIf rdoTextbottomLeft.Checked = True Then
                            G.DrawString(strText, fntMyFont, mySolidBrush, (sngTextWidth / 2) - nLoop, dY + nLoop, sf)
                        ElseIf rdoTextbottomRight.Checked = True Then
                            G.DrawString(strText, fntMyFont, mySolidBrush, (sngTextWidth / 2) + nLoop, dY + nLoop, sf)
                        End If
                    ElseIf rdoRightAlign.Checked = True Then
                        sf.Alignment = StringAlignment.Far
                        If rdoTextTopLeft.Checked = True Then
                            G.DrawString(strText, fntMyFont, mySolidBrush, sngTextWidth - nLoop, dY - nLoop, sf)
                        ElseIf rdoTextTopRight.Checked = True Then
                            G.DrawString(strText, fntMyFont, mySolidBrush, sngTextWidth + nLoop, dY - nLoop, sf)
                        ElseIf rdoTextbottomLeft.Checked = True Then
                            G.DrawString(strText, fntMyFont, mySolidBrush, sngTextWidth - nLoop, dY + nLoop, sf)
                        ElseIf rdoTextbottomRight.Checked = True Then
                            G.DrawString(strText, fntMyFont, mySolidBrush, sngTextWidth + nLoop, dY + nLoop, sf)
                        End If
                    End If
                End If
                ' Rotation moves the origin to the canvas centre and rotates by txtTextRotate
                ' degrees, so every later coordinate is relative to the centre. LineAlignment
                ' Center puts the line's vertical middle on y = 0.
                If txtTextRotate.Text <> 0 Then
                    ' Because the rotated canvas is square, both halves equal half the text width;
                    ' ImageUnit.X is the distance from the centre to a side edge.
                    Dim ImageUnit As New Point(CInt(oldImage.Width / 2), CInt(oldImage.Height / 2))

                    sf.Alignment = StringAlignment.Center
                    sf.LineAlignment = StringAlignment.Center

                    G.TranslateTransform(ImageUnit.X, ImageUnit.Y)
                    G.RotateTransform(txtTextRotate.Text)
                    ' The test here is <> 0, so a negative offset still draws a shadow in the
                    ' rotated case (shifted the opposite way), whereas the unrotated branch
                    ' requires a value above 0.
                    If txtTextShadow.Text <> 0 Then

                        ' In rotated space Near alignment anchors at -ImageUnit.X (the left edge),
                        ' Far at +ImageUnit.X (the right edge), and Center at the origin, before
                        ' the ±nLoop corner shift.
                        If rdoLeftAlign.Checked = True Then
                            sf.Alignment = StringAlignment.Near
                            If rdoTextTopLeft.Checked = True Then
                                G.DrawString(strText, fntMyFont, mySolidBrush, 0 - nLoop - ImageUnit.X, 0 - nLoop, sf)
                            ElseIf rdoTextTopRight.Checked = True Then
                                G.DrawString(strText, fntMyFont, mySolidBrush, 0 + nLoop - ImageUnit.X, 0 - nLoop, sf)
                            ElseIf rdoTextbottomLeft.Checked = True Then
                                G.DrawString(strText, fntMyFont, mySolidBrush, 0 - nLoop - ImageUnit.X, 0 + nLoop, sf)
                            ElseIf rdoTextbottomRight.Checked = True Then
                                G.DrawString(strText, fntMyFont, mySolidBrush, 0 + nLoop - ImageUnit.X, 0 + nLoop, sf)
                            End If
                        ElseIf rdoCenterAlign.Checked = True Then
                            sf.Alignment = StringAlignment.Center
                            If rdoTextTopLeft.Checked = True Then
                                G.DrawString(strText, fntMyFont, mySolidBrush, 0 - nLoop, 0 - nLoop, sf)
                            ElseIf rdoTextTopRight.Checked = True Then
                                G.DrawString(strText, fntMyFont, mySolidBrush, 0 + nLoop, 0 - nLoop, sf)
                            ElseIf rdoTextbottomLeft.Checked = True Then
                                G.DrawString(strText, fntMyFont, mySolidBrush, 0 - nLoop, 0 + nLoop, sf)
                            ElseIf rdoTextbottomRight.Checked = True Then
                                G.DrawString(strText, fntMyFont, mySolidBrush, 0 + nLoop, 0 + nLoop, sf)
                            End If
                        ElseIf rdoRightAlign.Checked = True Then
                            sf.Alignment = StringAlignment.Far
                            If rdoTextTopLeft.Checked = True Then
                                G.DrawString(strText, fntMyFont, mySolidBrush, 0 - nLoop + ImageUnit.X, 0 - nLoop, sf)
                            ElseIf rdoTextTopRight.Checked = True Then
                                G.DrawString(strText, fntMyFont, mySolidBrush, 0 + nLoop + ImageUnit.X, 0 - nLoop, sf)
                            ElseIf rdoTextbottomLeft.Checked = True Then
                                G.DrawString(strText, fntMyFont, mySolidBrush, 0 - nLoop + ImageUnit.X, 0 + nLoop, sf)
                            ElseIf rdoTextbottomRight.Checked = True Then
                                G.DrawString(strText, fntMyFont, mySolidBrush, 0 + nLoop + ImageUnit.X, 0 + nLoop, sf)
                            End If
                        End If
                    End If
                    ' The path origins mirror the shadow anchors without the offset, so the
                    ' outlined text sits exactly where its shadow was shifted from. The rotation
                    ' on G also applies when the path is filled and stroked.
                    If rdoLeftAlign.Checked = True Then
                        sf.Alignment = StringAlignment.Near
                        gp.AddString(strText, fntMyFont.FontFamily, myFontStyles, m_float, New Point(-ImageUnit.X, 0), sf)
                    ElseIf rdoCenterAlign.Checked = True Then
                        sf.Alignment = StringAlignment.Center
                        gp.AddString(strText, fntMyFont.FontFamily, myFontStyles, m_float, New Point(0, 0), sf)
                    ElseIf rdoRightAlign.Checked = True Then
                        sf.Alignment = StringAlignment.Far
                        gp.AddString(strText, fntMyFont.FontFamily, myFontStyles, m_float, New Point(+ImageUnit.X, 0), sf)
                    End If

                Else
                    ' Unrotated path anchors are x = 0, half the width, or the full width for
                    ' Near, Center or Far, always at y = 0, which matches the top of the
                    ' measured-size canvas.
                    If rdoLeftAlign.Checked = True Then
                        sf.Alignment = StringAlignment.Near
                        gp.AddString(strText, fntMyFont.FontFamily, myFontStyles, m_float, New Point(0, 0), sf)
                    ElseIf rdoCenterAlign.Checked = True Then
                        sf.Alignment = StringAlignment.Center
                        gp.AddString(strText, fntMyFont.FontFamily, myFontStyles, m_float, New Point(CInt(sngTextWidth / 2), 0), sf)
                    ElseIf rdoRightAlign.Checked = True Then
                        sf.Alignment = StringAlignment.Far
                        gp.AddString(strText, fntMyFont.FontFamily, myFontStyles, m_float, New Point(CInt(sngTextWidth), 0), sf)
                    End If
                End If

                ' The fill goes before the stroke so the outline stays visible on top of the glyph
                ' interiors; TextColor is a form-level colour.
                Dim gradientBrush As New SolidBrush(Color.FromArgb(intensity, TextColor))
                G.FillPath(gradientBrush, gp)

                ' The outline pen uses the default width of one pixel.
                Dim blackPen As Pen = New Pen(Color.FromArgb(intensity, btnTextOutlineColor.BackColor))

                G.DrawPath(blackPen, gp)
                gradientBrush.Dispose()

                blackPen.Dispose()
                gp.Dispose()
            Else
                ' end draw path outline
                If txtTextShadow.Text > 0 And txtTextRotate.Text = 0 Then
                    If rdoLeftAlign.Checked = True Then
                        sf.Alignment = StringAlignment.Near
                        If rdoTextTopLeft.Checked = True Then
                            G.DrawString(strText, fntMyFont, mySolidBrush, dX - nLoop, dY - nLoop, sf)
                        ElseIf rdoTextTopRight.Checked = True Then
                            G.DrawString(strText, fntMyFont, mySolidBrush, dX + nLoop, dY - nLoop, sf)
                        ElseIf rdoTextbottomLeft.Checked = True Then
                            G.DrawString(strText, fntMyFont, mySolidBrush, dX - nLoop, dY + nLoop, sf)
                        ElseIf rdoTextbottomRight.Checked = True Then
                            G.DrawString(strText, fntMyFont, mySolidBrush, dX + nLoop, dY + nLoop, sf)
                        End If
                    ElseIf rdoCenterAlign.Checked = True Then
                        sf.Alignment = StringAlignment.Center
                        If rdoTextTopLeft.Checked = True Then
                            G.DrawString(strText, fntMyFont, mySolidBrush, (sngTextWidth / 2) - nLoop, dY - nLoop, sf)
                        ElseIf rdoTextTopRight.Checked = True Then
                            G.DrawString(strText, fntMyFont, mySolidBrush, (sngTextWidth / 2) + nLoop, dY - nLoop, sf)
                        ElseIf rdoTextbottomLeft.Checked = True Then
                            G.DrawString(strText, fntMyFont, mySolidBrush, (sngTextWidth / 2) - nLoop, dY + nLoop, sf)
                        ElseIf rdoTextbottomRight.Checked = True Then
                            G.DrawString(strText, fntMyFont, mySolidBrush, (sngTextWidth / 2) + nLoop, dY + nLoop, sf)
                        End If
                    ElseIf rdoRightAlign.Checked = True Then
                        sf.Alignment = StringAlignment.Far
                        If rdoTextTopLeft.Checked = True Then
                            G.DrawString(strText, fntMyFont, mySolidBrush, sngTextWidth - nLoop, dY - nLoop, sf)
                        ElseIf rdoTextTopRight.Checked = True Then
                            G.DrawString(strText, fntMyFont, mySolidBrush, sngTextWidth + nLoop, dY - nLoop, sf)
                        ElseIf rdoTextbottomLeft.Checked = True Then
                            G.DrawString(strText, fntMyFont, mySolidBrush, sngTextWidth - nLoop, dY + nLoop, sf)
                        ElseIf rdoTextbottomRight.Checked = True Then
                            G.DrawString(strText, fntMyFont, mySolidBrush, sngTextWidth + nLoop, dY + nLoop, sf)
                        End If
                    End If
                End If

                ' Without outlining, the main text is drawn directly with DrawString in TextColor
                ' rather than through a path.
                Dim gradientBrush As New SolidBrush(Color.FromArgb(intensity, TextColor))

                ' The rotated setup matches the outlined branch, so the shadow and text anchors
                ' here are relative to the canvas centre.
                If txtTextRotate.Text <> 0 Then
                    Dim ImageUnit As New Point(CInt(oldImage.Width / 2), CInt(oldImage.Height / 2))

                    sf.Alignment = StringAlignment.Center
                    sf.LineAlignment = StringAlignment.Center

                    G.TranslateTransform(ImageUnit.X, ImageUnit.Y)
                    G.RotateTransform(txtTextRotate.Text)
                    If txtTextShadow.Text <> 0 Then

                        If rdoLeftAlign.Checked = True Then
                            sf.Alignment = StringAlignment.Near
                            If rdoTextTopLeft.Checked = True Then
                                G.DrawString(strText, fntMyFont, mySolidBrush, 0 - nLoop - ImageUnit.X, 0 - nLoop, sf)
                            ElseIf rdoTextTopRight.Checked = True Then
                                G.DrawString(strText, fntMyFont, mySolidBrush, 0 + nLoop - ImageUnit.X, 0 - nLoop, sf)
                            ElseIf rdoTextbottomLeft.Checked = True Then
                                G.DrawString(strText, fntMyFont, mySolidBrush, 0 - nLoop - ImageUnit.X, 0 + nLoop, sf)
                            ElseIf rdoTextbottomRight.Checked = True Then
                                G.DrawString(strText, fntMyFont, mySolidBrush, 0 + nLoop - ImageUnit.X, 0 + nLoop, sf)
                            End If
                        ElseIf rdoCenterAlign.Checked = True Then
                            sf.Alignment = StringAlignment.Center
                            If rdoTextTopLeft.Checked = True Then
                                G.DrawString(strText, fntMyFont, mySolidBrush, 0 - nLoop, 0 - nLoop, sf)
                            ElseIf rdoTextTopRight.Checked = True Then
                                G.DrawString(strText, fntMyFont, mySolidBrush, 0 + nLoop, 0 - nLoop, sf)
                            ElseIf rdoTextbottomLeft.Checked = True Then
                                G.DrawString(strText, fntMyFont, mySolidBrush, 0 - nLoop, 0 + nLoop, sf)
                            ElseIf rdoTextbottomRight.Checked = True Then
                                G.DrawString(strText, fntMyFont, mySolidBrush, 0 + nLoop, 0 + nLoop, sf)
                            End If
                        ElseIf rdoRightAlign.Checked = True Then
                            sf.Alignment = StringAlignment.Far
                            If rdoTextTopLeft.Checked = True Then
                                G.DrawString(strText, fntMyFont, mySolidBrush, 0 - nLoop + ImageUnit.X, 0 - nLoop, sf)
                            ElseIf rdoTextTopRight.Checked = True Then
                                G.DrawString(strText, fntMyFont, mySolidBrush, 0 + nLoop + ImageUnit.X, 0 - nLoop, sf)
                            ElseIf rdoTextbottomLeft.Checked = True Then
                                G.DrawString(strText, fntMyFont, mySolidBrush, 0 - nLoop + ImageUnit.X, 0 + nLoop, sf)
                            ElseIf rdoTextbottomRight.Checked = True Then
                                G.DrawString(strText, fntMyFont, mySolidBrush, 0 + nLoop + ImageUnit.X, 0 + nLoop, sf)
                            End If
                        End If
                    End If
                    ' The main text uses the same alignment anchors as the shadow, just without
                    ' the ±nLoop shift, so the shadow appears offset from it by nLoop in each
                    ' axis.
                    If rdoLeftAlign.Checked = True Then
                        sf.Alignment = StringAlignment.Near
                        G.DrawString(strText, fntMyFont, gradientBrush, 0 - ImageUnit.X, 0, sf)
                    ElseIf rdoCenterAlign.Checked = True Then
                        sf.Alignment = StringAlignment.Center
                        G.DrawString(strText, fntMyFont, gradientBrush, 0, 0, sf)
                    ElseIf rdoRightAlign.Checked = True Then
                        sf.Alignment = StringAlignment.Far
                        G.DrawString(strText, fntMyFont, gradientBrush, 0 + ImageUnit.X, 0, sf)
                    End If

                Else
                    ' Unrotated main text uses dY for its vertical position and the same x anchors
                    ' as the shadow branch (dX, half width, full width).
                    If rdoLeftAlign.Checked = True Then
                        sf.Alignment = StringAlignment.Near
                        G.DrawString(strText, fntMyFont, gradientBrush, dX, dY, sf)
                    ElseIf rdoCenterAlign.Checked = True Then
                        sf.Alignment = StringAlignment.Center
                        G.DrawString(strText, fntMyFont, gradientBrush, sngTextWidth / 2, dY, sf)
                    ElseIf rdoRightAlign.Checked = True Then
                        sf.Alignment = StringAlignment.Far
                        G.DrawString(strText, fntMyFont, gradientBrush, sngTextWidth, dY, sf)
                    End If
                End If
                gradientBrush.Dispose()
            End If

            G.Save()
            ' The picture box receives a clone, so the source bitmap can be disposed on the next
            ' lines without breaking the displayed image.
            Pic.Image = oldImage.Clone

            sf.Dispose()
            mySolidBrush.Dispose()
            G.Dispose()
            oldImage.Dispose()
            fntMyFont.Dispose()

        Catch et As Exception
            ' Typical failures here are non-numeric text in the size, shadow or rotate boxes, or a
            ' font that can't be created. Any failure is shown with code EFC303, and the function
            ' still returns True.
            MessageBox.Show(et.Message, "Easy Flyer Creator EFC303", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Produces a shadow layer: a bitmap the size of ShadSelectedControl, flooded with the shadow
    ''' colour button's BackColor, assigned to pic and also returned. It returns Nothing when no
    ''' control is selected or when an exception is caught.
    ''' </summary>
    Private Function ImageShadowEffect1(ByVal pic As PictureBoxEx) As System.Drawing.Image
        Try
            ' With nothing selected, the busy cursor and loading indicators are reset before
            ' leaving, since the caller may have shown them.
            If ShadSelectedControl Is Nothing Then
                Me.Cursor = Cursors.Default
                lblLoading.Visible = False
                picProgressLoading.Visible = False
                Exit Function
            Else
                Dim bmpShadow As Bitmap
                Dim g As Graphics
                Dim SolidShadowBrush As SolidBrush
                bmpShadow = New Bitmap(ShadSelectedControl.Width, ShadSelectedControl.Height)
                g = Graphics.FromImage(bmpShadow)
                SolidShadowBrush = New SolidBrush(Color.FromArgb(255, btnImgShadowColor.BackColor))
                g.FillRectangle(SolidShadowBrush, 0, 0, bmpShadow.Width, bmpShadow.Height)
                g.Save()
                g.Dispose()
                SolidShadowBrush.Dispose()
                g = Nothing
                ' The same Bitmap instance goes to pic and to the return value, so it is
                ' deliberately not disposed here; the picture box and the caller share it.
                pic.Image = bmpShadow
                ImageShadowEffect1 = bmpShadow
                bmpShadow = Nothing
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Easy Flyer Creator EFC326", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function
    ''' <summary>
    ''' Produces a border layer: a solid bitmap in the outline colour, larger than the selected
    ''' picture by the outline width on each side, assigned to pic.
    ''' </summary>
    Private Sub ImageBorderEffect1(ByVal pic As PictureBoxEx)
        Try
            If ShadSelectedControl Is Nothing Then
                Me.Cursor = Cursors.Default
                lblLoading.Visible = False
                picProgressLoading.Visible = False
                Exit Sub
            End If
            ' AccessibleName holds the picture's size as width and height joined by an uppercase
            ' X, e.g. "300X200". The selected control is reset to 300 by 200 before the border is
            ' sized from it.
            Dim selectedName As String = ShadSelectedControl.AccessibleName
            Dim sArray() As String = selectedName.Split("X")
            If sArray.Length > 0 Then
                ShadSelectedControl.Width = sArray(0)
                ShadSelectedControl.Height = sArray(1)
            End If
            sArray = Nothing

            Dim mpic As PictureBoxEx = CType(ShadSelectedControl, PictureBoxEx)
            Dim bmpShadow As Bitmap
            Dim g As Graphics
            Dim SolidShadowBrush As SolidBrush

            Dim w As Integer = ShadSelectedControl.Width
            Dim h As Integer = ShadSelectedControl.Height
            ' Both dimensions grow by twice the outline width; a 300x200 picture with a width of 5
            ' gives a 310x210 border bitmap, i.e. 5 extra pixels per side.
            If txtImgOutlineWidth.Text > 0 Then
                'using width and height sizes can apply thick for border
                w = w + (2 * txtImgOutlineWidth.Text)
                h = h + (2 * txtImgOutlineWidth.Text)
            End If
            bmpShadow = New Bitmap(w, h)
            g = Graphics.FromImage(bmpShadow)
            SolidShadowBrush = New SolidBrush(Color.FromArgb(255, btnImgOutLineColor.BackColor))
            g.FillRectangle(SolidShadowBrush, 0, 0, bmpShadow.Width, bmpShadow.Height)
            g.Save()
            g.Dispose()
            SolidShadowBrush.Dispose()
            g = Nothing

            ' Refresh forces an immediate repaint so the new border shows without waiting for the
            ' next paint cycle.
            pic.Image = bmpShadow
            pic.Refresh()

            bmpShadow = Nothing

        Catch ex As Exception
            ' Any exception here, such as non-numeric outline width text or an AccessibleName
            ' without the expected size, is reported with code EFC367.
            MessageBox.Show(ex.Message, "Easy Flyer Creator EFC367", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Maps a selected border or shade layer back to the picture it belongs to. The method strips
    ''' the "_Border" or "_Shade" suffix from CurPicturebox's name, searches PicPrintShotcut for
    ''' that name, and makes the first match the new CurPicturebox. Names without either suffix, and
    ''' names with no match, leave CurPicturebox unchanged.
    ''' </summary>
    Private Sub FindParentCtrl()
        If CurPicturebox IsNot Nothing Then
            Dim fControl() As Control
            Dim NameCur As String
            ' "_Border" is tested first, so a name containing both markers is treated as a border
            ' layer; Replace removes every occurrence of the marker.
            If CurPicturebox.Name.Contains("_Border") = True Then
                NameCur = CurPicturebox.Name
                NameCur = NameCur.Replace("_Border", "")
                ' Passing True makes Find search nested child controls as well as the direct
                ' children of PicPrintShotcut.
                fControl = PicPrintShotcut.Controls.Find(NameCur, True)

                If fControl.Length > 0 Then
                    CurPicturebox = CType(fControl(0), PictureBoxEx)

                End If
            ElseIf CurPicturebox.Name.Contains("_Shade") = True Then
                NameCur = CurPicturebox.Name
                NameCur = NameCur.Replace("_Shade", "")
                fControl = PicPrintShotcut.Controls.Find(NameCur, True)

                If fControl.Length > 0 Then
                    CurPicturebox = CType(fControl(0), PictureBoxEx)

                End If
            End If
            NameCur = Nothing
            fControl = Nothing
        Else
            ' With no current picture, the user sees the localised no-photo message from
            ' LanguageKeyWords instead.
            MessageBox.Show(LanguageKeyWords.msgNoPhotoSelected, "Select an item", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End If
    End Sub

End Class
