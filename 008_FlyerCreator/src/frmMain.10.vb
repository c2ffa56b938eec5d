' Handles two jobs for the flyer editor's main form: zooming the page preview and creating or
' re-selecting the picture-box elements placed on it. SetPageZoom sizes the page box
' PicPrintShotcut and the two rulers from the template size, lDpi and a zoom level, and records
' the new and the preceding zoom percentages in lPageZoomFactor and lPagePreviousZoomFactor.
' setControlsZoom then reads those two percentages to move and resize every child element by their
' ratio, so it expects SetPageZoom to have run first. CreateTextControl_New adds one PictureBoxEx
' element with its image, tag array, z-order, event handlers and list entries, or highlights an
' existing one when editing.
Imports System.IO
Imports System.Drawing.Text
Imports FlyerCreator.Designing.Framework
Imports System.Drawing.Drawing2D
Imports FlyerCreator.Telbetec.UtilityLibrary.Controls

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form


#Region "Zooming"

    ''' <summary>
    ''' ZoomLevel is either text starting with "Auto", meaning fit the page inside
    ''' pnlInnerEnterData, or a whole-number percentage that CInt must accept.
    ''' </summary>
    Private Sub SetPageZoom(ByVal ZoomLevel As String)

        ' In Auto mode the search runs up to 1000 percent; a numeric level caps the loop at that
        ' level.
        Dim MaxZoom As Integer
        If ZoomLevel.StartsWith("Auto") Then
            MaxZoom = 1000
        Else
            MaxZoom = CInt(ZoomLevel)

            ' Only numeric levels set the rulers here; Auto mode sets them after the search, once
            ' the fitting percentage is known.
            PicHorizentalRuler.ZoomFactor = MaxZoom / 100
            PicVerticalRuler.ZoomFactor = MaxZoom / 100
        End If

        Me.Cursor = Cursors.WaitCursor
        lblLoading.Visible = True
        picProgressLoading.Visible = True

        Dim lWidth As Double = TemplateWidth
        Dim lHeight As Double = TemplateHeight

        ' AspectRatio is always the longer side over the shorter, so it is at least 1, and each
        ' branch below uses it to derive the shorter side from the longer one.
        Dim AspectRatio As Double

        If lWidth > lHeight Then
            AspectRatio = lWidth / lHeight
        ElseIf lWidth < lHeight Then
            AspectRatio = lHeight / lWidth
        Else
            AspectRatio = 1
        End If

        ' Template dimensions are multiplied by lDpi to get the page size in pixels at 100
        ' percent.
        Dim intWidth As Double = lWidth * lDpi
        Dim intHeight As Double = lHeight * lDpi

        Dim lNewWidth, lNewHeight As Double
        ' c and j carry the last width and height accepted by the loop, and they become the page
        ' box size afterwards.
        Dim c, j As Double

        ' Each branch steps i one percent at a time and scales the longer side by i/100; the
        ' shorter side comes out as the template's own pixel size times i/100, so the page keeps
        ' its shape at every step.
        If intWidth > intHeight Then

            For i As Integer = 1 To MaxZoom

                lNewWidth = intWidth * i / 100
                lNewHeight = lNewWidth / AspectRatio

                If ZoomLevel.StartsWith("Auto") Then

                    ' Example with lDpi 100, an 8.5 x 11 template and a 600 x 800 panel: the
                    ' portrait branch gives 8.5*i by 11*i, i = 70 fits at 595 x 770, and i = 71
                    ' gives 603.5 wide, so the zoom becomes 70 and c, j stay 595 and 770.
                    If lNewWidth < pnlInnerEnterData.Width And lNewHeight < pnlInnerEnterData.Height Then

                        c = lNewWidth
                        j = lNewHeight

                    Else

                        ' i - 1 is the last percentage that still fitted. If every step up to 1000
                        ' fits, this line is never reached and lPageZoomFactor keeps its earlier
                        ' value.
                        lPageZoomFactor = i - 1

                        Exit For

                    End If

                Else

                    ' For a numeric level, every step below MaxZoom records its size; at the final
                    ' step only lPageZoomFactor is set, to MaxZoom - 1, and c and j keep the size
                    ' from that preceding step.
                    If i < MaxZoom Then

                        c = lNewWidth
                        j = lNewHeight

                    Else

                        lPageZoomFactor = i - 1

                    End If

                End If

            Next

        ElseIf intWidth < intHeight Then

            For i As Integer = 1 To MaxZoom

                lNewHeight = intHeight * i / 100
                lNewWidth = lNewHeight / AspectRatio

                If ZoomLevel.StartsWith("Auto") Then

                    If lNewWidth < pnlInnerEnterData.Width And lNewHeight < pnlInnerEnterData.Height Then

                        c = lNewWidth
                        j = lNewHeight

                    Else

                        lPageZoomFactor = i - 1

                        Exit For

                    End If

                Else

                    If i < MaxZoom Then

                        c = lNewWidth
                        j = lNewHeight

                    Else

                        lPageZoomFactor = i - 1

                    End If

                End If

            Next

        Else

            For i As Integer = 1 To MaxZoom

                lNewHeight = intHeight * i / 100
                lNewWidth = lNewHeight / AspectRatio

                If ZoomLevel.StartsWith("Auto") Then

                    If lNewWidth < pnlInnerEnterData.Width And lNewHeight < pnlInnerEnterData.Height Then

                        c = lNewWidth
                        j = lNewHeight

                    Else

                        lPageZoomFactor = i - 1

                        Exit For

                    End If

                Else

                    If i < MaxZoom Then

                        c = lNewWidth
                        j = lNewHeight

                    Else

                        lPageZoomFactor = i - 1

                    End If

                End If

            Next

        End If
        ' The colon puts both ruler assignments under the same single-line If, so both run only in
        ' Auto mode.
        If ZoomLevel.StartsWith("Auto") Then PicHorizentalRuler.ZoomFactor = lPageZoomFactor / 100 : PicVerticalRuler.ZoomFactor = lPageZoomFactor / 100

        PicPrintShotcut.Width = c
        PicPrintShotcut.Height = j

        ' A page narrower than the panel is centred, with Top clamped at 0 so a tall page never
        ' starts above the panel; otherwise it is pinned to the top-left corner.
        If PicPrintShotcut.Width < pnlInnerEnterData.Width Then

            PicPrintShotcut.Left = (pnlInnerEnterData.Width / 2) - (PicPrintShotcut.Width / 2)
            PicPrintShotcut.Top = Math.Max(0, (pnlInnerEnterData.Height / 2) - (PicPrintShotcut.Height / 2))

        Else

            PicPrintShotcut.Left = 0
            PicPrintShotcut.Top = 0

        End If

        ' Rulers live outside the panel, so the page offset inside the panel is added to the
        ' panel's own position to line their zero marks up with the page edge.
        PicHorizentalRuler.Left = PicPrintShotcut.Left + pnlInnerEnterData.Left
        PicVerticalRuler.Top = PicPrintShotcut.Top + pnlInnerEnterData.Top

        PicHorizentalRuler.Width = PicPrintShotcut.Width
        PicVerticalRuler.Height = PicPrintShotcut.Height

        ' While a page is loading, only the temporary value is primed, so the first zoom after
        ' loading has a previous factor to compare with; afterwards each call shifts the last
        ' recorded factor into lPagePreviousZoomFactor before storing the new one.
        If bPageLoading Then

            lPageTempPrevZoomFactor = lPageZoomFactor

        Else

            lPagePreviousZoomFactor = lPageTempPrevZoomFactor
            lPageTempPrevZoomFactor = lPageZoomFactor

        End If

        Me.Cursor = Cursors.Default
        lblLoading.Visible = False
        picProgressLoading.Visible = False

    End Sub

    ''' <summary>
    ''' Every child of PicPrintShotcut is rescaled by the current over the previous zoom percentage,
    ''' times lDpi over lOldDpi. Example: an element at Top 140 under zoom 70, rezoomed to 100 with
    ''' an unchanged DPI, moves to 140 / 70 * 100 = 200.
    ''' </summary>
    Private Sub setControlsZoom()

        Dim widthRatio, heightRatio As Double

        Dim heightZoomFactor, widthZoomFactor As Double

        Dim intWidth, intHeight As Integer

        Dim AspectRatio As Double

        ' A child that is not a PictureBoxEx makes the cast throw, and the empty Catch skips it;
        ' any other failure likewise abandons the rest of that one element and moves on to the
        ' next.
        For Each ctl As Control In PicPrintShotcut.Controls

            Try

                Dim pb As PictureBoxEx = ctl

                ' With no previous zoom recorded (0), nothing is rescaled, which also keeps the
                ' divisions below away from a zero divisor.
                If lPagePreviousZoomFactor > 0 Then

                    'Place Handling
                    heightRatio = ((pb.Top / lPagePreviousZoomFactor) * lPageZoomFactor)
                    widthRatio = ((pb.Left / lPagePreviousZoomFactor) * lPageZoomFactor)

                    heightRatio += heightRatio * heightZoomFactor / 100
                    widthRatio += widthRatio * widthZoomFactor / 100

                    pb.Top = heightRatio * lDpi / lOldDpi
                    pb.Left = widthRatio * lDpi / lOldDpi

                    ' Elements whose names start with "l" are only repositioned here and then
                    ' redrawn by ReDrawText; all others are resized as well.
                    If Not ctl.Name.StartsWith("l") Then

                        'size Handling
                        If pb.Width < 1 Then pb.Width = 1
                        ' Sizes are clamped to at least 1 before the aspect ratio is taken, so the
                        ' ratio never divides by zero.
                        If pb.Height < 1 Then pb.Height = 1

                        widthRatio = ((pb.Width / lPagePreviousZoomFactor) * lPageZoomFactor)
                        heightRatio = ((pb.Height / lPagePreviousZoomFactor) * lPageZoomFactor)

                        'Calculte Ratio
                        If widthRatio >= heightRatio Then

                            AspectRatio = widthRatio / heightRatio

                            heightRatio += heightRatio * heightZoomFactor / 100
                            widthRatio = heightRatio * AspectRatio

                        ElseIf heightRatio > widthRatio Then

                            AspectRatio = heightRatio / widthRatio

                            widthRatio += widthRatio * widthZoomFactor / 100
                            heightRatio = widthRatio * AspectRatio

                        End If

                        pb.Width = widthRatio * lDpi / lOldDpi
                        pb.Height = heightRatio * lDpi / lOldDpi

                        ' Rounding to whole pixels can collapse a small element to 0, so the
                        ' 1-pixel minimum is applied again after scaling.
                        If pb.Width < 1 Then pb.Width = 1
                        If pb.Height < 1 Then pb.Height = 1

                        ' Shade and border companions have their sizes changed but do not get the
                        ' stored size in Tag(15) rescaled.
                        If ctl.Name.Contains("_Shade") Or ctl.Name.Contains("_Border") Then

                        Else

                            ' Zoom the Width & Height in the Tag
                            Dim sizes() As String = pb.Tag(15).Split("X")
                            ' Tag(15) holds a "WidthXHeight" string, the same format written at
                            ' creation, and it is scaled with the same ratio steps so the stored
                            ' size follows the zoom.
                            If sizes.Length > 0 Then

                                intWidth = sizes(0)
                                intHeight = sizes(1)

                                If intWidth < 1 Then intWidth = 1
                                If intHeight < 1 Then intHeight = 1

                            End If

                            sizes = Nothing

                            widthRatio = ((intWidth / lPagePreviousZoomFactor) * lPageZoomFactor)
                            heightRatio = ((intHeight / lPagePreviousZoomFactor) * lPageZoomFactor)

                            ' Calculte Ratio
                            If widthRatio >= heightRatio Then

                                AspectRatio = widthRatio / heightRatio

                                heightRatio += heightRatio * heightZoomFactor / 100
                                widthRatio = heightRatio * AspectRatio

                            ElseIf heightRatio > widthRatio Then

                                AspectRatio = heightRatio / widthRatio

                                widthRatio += widthRatio * widthZoomFactor / 100
                                heightRatio = widthRatio * AspectRatio

                            End If

                            ' Set Size in Tag
                            intWidth = widthRatio * lDpi / lOldDpi
                            intHeight = heightRatio * lDpi / lOldDpi

                            pb.Tag(15) = intWidth & "X" & intHeight

                        End If

                        pb.Refresh()

                    Else

                        ReDrawText(ctl.Name, pb)

                    End If

                End If

            Catch ex As Exception


            End Try

        Next

        ' Templates larger than 12 units on either side get major ruler ticks every 2 units,
        ' keeping the ruler readable at the small zooms such pages need.
        If TemplateWidth > 12 Or TemplateHeight > 12 Then

            PicHorizentalRuler.MajorInterval = 2
            PicVerticalRuler.MajorInterval = 2

        Else

            PicHorizentalRuler.MajorInterval = 1
            PicVerticalRuler.MajorInterval = 1

        End If

        PicPrintShotcut.Refresh()

        ' After the page repaint, each element named with a leading "l" is refreshed while its
        ' border is set to FixedSingle, and the border is set back to None once that Refresh
        ' returns.
        For Each ctl As Control In PicPrintShotcut.Controls

            If ctl.Name.StartsWith("l") Then

                Dim LinkerPic As PictureBoxEx = ctl

                LinkerPic.BorderStyle = BorderStyle.FixedSingle
                LinkerPic.Refresh()
                LinkerPic.BorderStyle = BorderStyle.None

            End If

        Next

    End Sub

#End Region


#Region "Controls Creation - Editing"

    ''' <summary>
    ''' arr is the element's property array and becomes its Tag; Tag(15) receives the size and
    ''' Tag(5) the rotation, so arr needs at least 16 entries. Any exception anywhere is shown in a
    ''' message box, and an element may be left partly set up.
    ''' </summary>
    Public Sub CreateTextControl_New(ByVal ObjName As String, ByVal ObjXLoc As Integer, ByVal ObjYLoc As Integer, ByVal ObjWidth As Integer, ByVal ObjHeight As Integer, ByVal ObjBackColor As String, ByVal ObjImagePath As String, ByVal ObjRotateAngle As Double, ByVal objSizeMode As String, ByVal objBringToFront As Boolean, ByVal ObjNew As Boolean, ByVal arr() As String)

        Try

            Dim bExists As Boolean = False

            ' When editing, a control already on the page with this name is reused and only
            ' re-highlighted; a new one is built only if no match is found.
            If Not ObjNew Then

                'check if the control is already exists in the page to edit
                'if the control is not exists, will create new one

                For Each uneditedControl As Control In PicPrintShotcut.Controls

                    If uneditedControl.Name = ObjName Then

                        ' Among controls whose names start with p or l, the edited one gets a
                        ' FixedSingle border as a highlight (none for "_Shape" names), while the
                        ' loop removes the border from every other PictureBoxEx of that kind.
                        If uneditedControl.Name.ToLower.StartsWith("p") Or uneditedControl.Name.ToLower.StartsWith("l") Then

                            Dim uneditPb As New PictureBoxEx

                            uneditPb = uneditedControl

                            If uneditedControl.Name.EndsWith("_Shape") Then

                                uneditPb.BorderStyle = BorderStyle.None

                            Else

                                uneditPb.BorderStyle = BorderStyle.FixedSingle

                            End If

                            ' Label elements are redrawn through DrawTextEffectsImage and then
                            ' given the new property array as their Tag.
                            If uneditedControl.Name.Contains("label") Then

                                DrawTextEffectsImage(ObjName, uneditPb)


                                uneditPb.Tag = arr

                                Dim img As Image = Nothing

                            End If

                            uneditPb = Nothing

                        End If

                        ' bExists is set on any name match, even when the matched control does not
                        ' start with p or l, so no duplicate of that name is created.
                        bExists = True

                    Else


                        If uneditedControl.Name.ToLower.StartsWith("p") Or uneditedControl.Name.ToLower.StartsWith("l") Then

                            If uneditedControl.GetType.Name = "PictureBoxEx" Then

                                Dim uneditpb As PictureBoxEx = uneditedControl
                                uneditpb.BorderStyle = BorderStyle.None

                            End If

                        End If

                    End If

                Next

            End If

            If Not bExists Then

                ' Only names starting with p or l, in any case, produce an element; any other name
                ' makes the method do nothing.
                If ObjName.ToLower.StartsWith("p") Or ObjName.ToLower.StartsWith("l") Then

                    Dim newPicbox As New PictureBoxEx


                    ' ObjBackColor is either "R,G,B" with three integers, which CInt must accept,
                    ' or a known color name passed to Color.FromName.
                    If ObjBackColor.Contains(",") Then

                        Dim arrColor() As String
                        arrColor = ObjBackColor.Split(","c)

                        If Not newPicbox.Name.Contains("_Shade") Then

                            newPicbox.BackColor = Color.FromArgb(CInt(arrColor(0)), CInt(arrColor(1)), CInt(arrColor(2)))

                        End If

                    Else

                        If Not newPicbox.Name.Contains("_Shade") Then

                            newPicbox.BackColor = Color.FromName(ObjBackColor)

                        End If

                    End If

                    newPicbox.Name = ObjName
                    newPicbox.Tag = arr

                    If newPicbox.Name.Contains("label") Then

                        DrawTextEffectsImage(ObjName, newPicbox)

                    Else

                        If newPicbox.Name.Contains("_Shade") Then

                            newPicbox.Image = ImageShadowEffect1(newPicbox)

                        ElseIf newPicbox.Name.Contains("_Border") Then

                            ImageBorderEffect1(newPicbox)

                        Else


                            ' An empty image path gets a 100 x 100 WhiteSmoke placeholder that is
                            ' saved as Blank.jpg in the startup folder and then read back through
                            ' a stream.
                            If ObjImagePath = "" Then

                                Dim oBitmap As New Bitmap(100, 100, System.Drawing.Imaging.PixelFormat.Format24bppRgb)
                                oBitmap.SetResolution(100, 100)
                                Dim oRectangle As New Rectangle(0, 0, 100, 100)


                                Dim oGraphic As Graphics = Graphics.FromImage(oBitmap)
                                oGraphic.FillRectangle(Brushes.WhiteSmoke, oRectangle)
                                oBitmap.Save(Application.StartupPath & "/Blank.jpg")

                                newPicbox.ImageLocation = Application.StartupPath & "\Blank.jpg"

                                Dim bmpstreamTemp As New FileStream(Application.StartupPath & "\Blank.jpg", FileMode.Open)
                                Dim bmp As Bitmap = BitmapCopy(bmpstreamTemp)
                                ' The stream is closed right after BitmapCopy returns.
                                bmpstreamTemp.Close()
                                newPicbox.Image = bmp

                            Else

                                ' A path to a file that does not exist is swapped for the same
                                ' Blank.jpg placeholder, so the load below always opens a file
                                ' that has just been confirmed or written.
                                If Not My.Computer.FileSystem.FileExists(ObjImagePath) Then

                                    Dim oBitmap2 As New Bitmap(100, 100, System.Drawing.Imaging.PixelFormat.Format24bppRgb)
                                    oBitmap2.SetResolution(100, 100)
                                    Dim oRectangle2 As New Rectangle(0, 0, 100, 100)


                                    Dim oGraphic2 As Graphics = Graphics.FromImage(oBitmap2)
                                    oGraphic2.FillRectangle(Brushes.WhiteSmoke, oRectangle2)
                                    oBitmap2.Save(Application.StartupPath & "/Blank.jpg")

                                    ObjImagePath = Application.StartupPath & "\Blank.jpg"

                                End If

                                newPicbox.ImageLocation = ObjImagePath

                                ' FileShare.Read lets other readers open the same image while it
                                ' is being read.
                                Dim bmpstream As New FileStream(ObjImagePath, FileMode.Open, FileAccess.Read, FileShare.Read)
                                Dim bmp As Bitmap = BitmapCopy(bmpstream)
                                newPicbox.Image = bmp
                                bmpstream.Close()

                            End If

                        End If

                    End If


                    newPicbox.Location = New System.Drawing.Point(ObjXLoc, ObjYLoc)

                    newPicbox.Cursor = Cursors.Hand
                    ' The rotation angle is kept as text in AccessibleDescription as well as in
                    ' Tag(5) further down.
                    newPicbox.AccessibleDescription = ObjRotateAngle
                    Me.Controls.Add(newPicbox)

                    newPicbox.Tag = arr

                    With newPicbox
                        .AllowDrop = True
                    End With

                    If Not newPicbox.Name.Contains("label") Then

                        If Not objSizeMode = "" Then

                            ' Any non-empty mode is applied as a PictureBoxSizeMode number, and
                            ' only then are the requested width and height set; labels are always
                            ' AutoSize so their size follows the drawn text image.
                            If CInt(objSizeMode) = 1 Then

                                newPicbox.SizeMode = PictureBoxSizeMode.StretchImage

                            Else

                                newPicbox.SizeMode = CInt(objSizeMode)

                            End If

                            newPicbox.Width = ObjWidth
                            newPicbox.Height = ObjHeight

                        End If

                    Else

                        newPicbox.SizeMode = PictureBoxSizeMode.AutoSize

                    End If

                    ' The requested size is stored as "WidthXHeight" in both AccessibleName and
                    ' Tag(15); setControlsZoom later rescales the Tag(15) copy.
                    newPicbox.AccessibleName = ObjWidth & "X" & ObjHeight

                    newPicbox.Tag(15) = ObjWidth & "X" & ObjHeight

                    newPicbox.Visible = True
                    ' Setting Parent moves the element from the form onto the page box, so its
                    ' location is read relative to PicPrintShotcut.
                    newPicbox.Parent = PicPrintShotcut

                    If ObjRotateAngle <> 0 Then

                        Dim arrTagValues(15) As String

                        ' arrTagValues is reassigned to the Tag array itself, so writing entry 5
                        ' also changes arr, which is the same array.
                        arrTagValues = newPicbox.Tag

                        arrTagValues(5) = ObjRotateAngle

                        newPicbox.AccessibleDescription = ObjRotateAngle

                        newPicbox.Tag = arrTagValues

                        arrTagValues = Nothing

                    End If

                    newPicbox.AccessibleDefaultActionDescription = "0X0"

                    If objBringToFront Then

                        newPicbox.BringToFront()

                    End If

                    ' When an element is selected, a new shade or border is stacked with its
                    ' companions: a selected border is first resolved to its base control by
                    ' removing "_Border" from its name, then shade, border and base are brought
                    ' forward in that order so the base ends up above its own border and shadow.
                    If Not CurPicturebox Is Nothing Then

                        Dim findControls() As Control

                        If CurPicturebox.Name.Contains("_Border") Then

                            Dim controlName As String = CurPicturebox.Name.Replace("_Border", "")

                            findControls = PicPrintShotcut.Controls.Find(controlName, True)

                            If findControls.Length > 0 Then

                                CurPicturebox = findControls(0)

                            End If

                        End If

                        Dim foundShadow() As Control = PicPrintShotcut.Controls.Find(CurPicturebox.Name & "_Shade", True)
                        Dim foundBorder() As Control = PicPrintShotcut.Controls.Find(CurPicturebox.Name & "_Border", True)

                        If newPicbox.Name.Contains("_Shade") Then

                            newPicbox.BringToFront()

                            If foundBorder.Length > 0 Then

                                foundBorder(0).BringToFront()

                            End If

                            If Not CurPicturebox.Name.Contains("_Shade") Or Not CurPicturebox.Name.Contains("_Border") Then

                                CurPicturebox.BringToFront()

                            End If

                        ElseIf newPicbox.Name.Contains("_Border") Then

                            If foundShadow.Length > 0 Then

                                foundShadow(0).BringToFront()

                            End If

                            newPicbox.BringToFront()

                            If Not CurPicturebox.Name.Contains("_Shade") Or Not CurPicturebox.Name.Contains("_Border") Then

                                CurPicturebox.BringToFront()

                            End If

                        End If

                        foundShadow = Nothing
                        foundBorder = Nothing
                        findControls = Nothing

                    End If

                    ' Shade and border companions are left out of the cboControls and
                    ' strControlsList lists, so those lists name only base elements.
                    If newPicbox.Name.Contains("_Border") Then

                    ElseIf newPicbox.Name.Contains("_Shade") Then

                    Else

                        Me.cboControls.Items.Add(arr(SEE_MASK_INVOKELIST))

                        Me.strControlsList.Add(newPicbox.Name)


                    End If

                    ' Every element created here gets the same shared set of mouse, click, key,
                    ' touch, drag and load handlers, which tell elements apart through their
                    ' sender.
                    AddHandler newPicbox.MouseMove, AddressOf Dynamic_MouseMove
                    AddHandler newPicbox.MouseDown, AddressOf DynaMouse_Down
                    AddHandler newPicbox.MouseUp, AddressOf DynaMouse_UP
                    AddHandler newPicbox.Click, AddressOf DynaClick
                    AddHandler newPicbox.DoubleClick, AddressOf DynaDblClick

                    AddHandler newPicbox.LoadCompleted, AddressOf PaintPictureBox

                    AddHandler newPicbox.PreviewKeyDown, AddressOf DynaPreviewKeyDown

                    AddHandler newPicbox.TouchInputReceived, AddressOf DynaTouchInputReceived

                    AddHandler newPicbox.DragDrop, AddressOf DynaDragDrop
                    AddHandler newPicbox.DragEnter, AddressOf DynaDragEnter
                    AddHandler newPicbox.DragLeave, AddressOf DynaDragLeave

                    ' The new element takes focus, and the local reference is cleared because the
                    ' page box's Controls collection now holds it.
                    newPicbox.Select()
                    newPicbox = Nothing

                End If

            End If

        Catch ex As Exception

            MessageBox.Show(ex.Message, "Easy Flyer Creator", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

    End Sub

#End Region


End Class
