' Loads a saved flyer file into the editor. The file's XML is read into a typed data set, and the
' page size, zoom, DPI, background image and background color are applied to the page controls.
' Each label and image row is then rebuilt as a control, in numeric sequence order. Embedded
' images are decoded from base64 and written into the CurrentFlyer working folder through
' CurrentFlyerFilePath. A file that cannot be read as XML can be passed to an external converter,
' and its output is then loaded by a recursive call.
Imports IXRORIO.SharedFunctions
Imports System.Drawing.Drawing2D
Imports System.Runtime.InteropServices
Imports System.IO
Imports IXRORIO.MyGlobalVariables
Imports IXRORIO.MySharedFunctions
Imports System.Drawing.Imaging
Imports IXRORIO.ColorFunctions
Imports ImageListView
Imports EFCWebFunctions
Imports EFCFontConverter
Imports System.Data

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form


#Region "Load Flyer"
    ''' <summary>
    ''' Returns True when the flyer was rebuilt and False otherwise. Errors are reported to the user
    ''' in a message box rather than thrown to the caller.
    ''' </summary>
    Private Function LoadFlyer(ByVal strFlyerName As String) As Boolean
        Try
            ' This flag stays raised for the whole rebuild. The Finally block lowers it again on
            ' every exit path, including after a recursive load of a converted file.
            bPageLoading = True
            strFlyerDefaultValues = ""
            Dim FlyerRow As DataRow

            Dim TextValueView As DataView

            Dim strPgValue() As String
            Dim NewDS As New NewDataSet
            Dim strArray() As String

            Dim lblArray() As String
            Dim arrImgValue() As String
            Dim FlyerView As DataRowView
            Dim tmpBitmap As Bitmap
            Dim intImageAngle As Long

            Dim LoadedPictureBox As PictureBoxEx

            Dim CurImageCtrl() As Control
            Dim CurreImg As System.Drawing.Image
            Dim strPath As String
            Dim bmp As Bitmap
            Dim fs As FileStream

            ' If the file is not XML, ReadXml throws here, and the Catch block below decides
            ' whether to offer conversion.
            NewDS.ReadXml(strFlyerName)
            Dim strArraySize() As String
            ' Size holds width and height joined by "X". For example, "11X17" gives width 11 and
            ' height 17, and later portrait is chosen because 11 is not greater than 17. A Size
            ' with no "X" splits into one element, so reading index 1 throws and the load ends in
            ' the general error message.
            strArraySize = NewDS.Tables("Flyer").Rows(0).Item("Size").Split("X")
            If strArraySize.Length > 0 Then
                TemplateWidth = strArraySize(0)
                TemplateHeight = strArraySize(1)
                ' strFlyerDefaultValues is built up as pipe-joined page settings: width, height,
                ' DPI, then background color name. For example, it could become "11|17|300|White".
                strFlyerDefaultValues = TemplateWidth
                strFlyerDefaultValues = strFlyerDefaultValues & "|" & TemplateHeight
            End If
            strArraySize = Nothing
            ' All three zoom fields start from the stored value, so no zoom change is pending
            ' right after loading.
            lPagePreviousZoomFactor = NewDS.Tables("Flyer").Rows(0).Item("ZoomFactor")
            lPageZoomFactor = lPagePreviousZoomFactor
            lPageTempPrevZoomFactor = lPagePreviousZoomFactor
            CmbUpdatePageScale.Text = "Inch"
            CmbUpdatePageSize.Text = GetPageNameFromSize(TemplateWidth, TemplateHeight)
            ' The width and height boxes can be edited only when the size has no page name.
            If Not CmbUpdatePageSize.Text = "Custom Size" Then
                txtUpdatePageHeight.Enabled = False
                txtUpdatePageWidth.Enabled = False
            Else
                txtUpdatePageHeight.Enabled = True
                txtUpdatePageWidth.Enabled = True
            End If
            If TemplateWidth > TemplateHeight Then
                rbtnPageLandscape.Checked = True
                rbtnPagePortrait.Checked = False
                txtUpdatePageWidth.Text = TemplateWidth
                txtUpdatePageHeight.Text = TemplateHeight
            Else
                rbtnPageLandscape.Checked = False
                rbtnPagePortrait.Checked = True
                txtUpdatePageWidth.Text = TemplateWidth
                txtUpdatePageHeight.Text = TemplateHeight
            End If
            ' When a background image is stored, its base64 data is decoded and saved under its
            ' stored name in the CurrentFlyer folder. The decoded bitmap also becomes the page
            ' image. CurPicturebox is cleared first so no image control stays selected.
            If Not NewDS.Tables("Flyer").Rows(0).Item("BackgroundImageName") Is DBNull.Value Then
                strBgName = NewDS.Tables("Flyer").Rows(0).Item("BackgroundImageName")

                Dim strImg1 As String = CurrentFlyerFilePath(NewDS.Tables("Flyer").Rows(0).Item("BackgroundImageName"))
                Dim tmpImg1 As Bitmap = New Bitmap(New IO.MemoryStream(Convert.FromBase64String(NewDS.Tables("Flyer").Rows(0).Item("BackgroundImageData"))))
                tmpImg1.Save(strImg1.Replace("\", "/"))
                CurPicturebox = Nothing
                PicPrintShotcut.Image = Nothing
                PicPrintShotcut.Image = tmpImg1
                tmpImg1 = Nothing
            End If

            ' A flyer without a stored DPI falls back to 300. lOldDpi starts equal to lDpi, and
            ' both rulers take the same value.
            If Not NewDS.Tables("Flyer").Rows(0).Item("FlyerDPI") Is DBNull.Value Then
                CmbUpdatePageDpi.Text = NewDS.Tables("Flyer").Rows(0).Item("FlyerDPI")
            Else
                CmbUpdatePageDpi.Text = "300"
            End If
            lDpi = CmbUpdatePageDpi.Text
            lOldDpi = lDpi
            PicHorizentalRuler._DpiX = lDpi
            PicVerticalRuler._DpiX = lDpi
            strFlyerDefaultValues = strFlyerDefaultValues & "|" & CmbUpdatePageDpi.Text
            ' The color is stored either as "R,G,B", for example "255,0,0" giving red through
            ' FromArgb, or as a known color name, for example "White". A missing value means
            ' white.
            If Not NewDS.Tables("Flyer").Rows(0).Item("BackColor") Is DBNull.Value Then
                If NewDS.Tables("Flyer").Rows(0).Item("BackColor").Contains(",") = True Then
                    strPgValue = NewDS.Tables("Flyer").Rows(0).Item("BackColor").Split(",")
                    btnUpdateFlyerBGColor.BackColor = Color.FromArgb(strPgValue(0), strPgValue(1), strPgValue(2))
                Else
                    btnUpdateFlyerBGColor.BackColor = Color.FromName(NewDS.Tables("Flyer").Rows(0).Item("BackColor"))
                End If
            Else
                btnUpdateFlyerBGColor.BackColor = Color.White

            End If
            strPgValue = Nothing
            ' For a color built from numbers, Color.Name is its hex ARGB text, so red is added as
            ' "ffff0000" rather than "Red".
            strFlyerDefaultValues = strFlyerDefaultValues & "|" & btnUpdateFlyerBGColor.BackColor.Name
            ' Any error from applying the zoom is ignored, so loading goes on with the current
            ' zoom.
            Try

                SetPageZoom(ToolStripCmbFlyerZoom.SelectedItem)
            Catch ex1 As Exception
            End Try
            ' The working copy of the page settings starts identical to the defaults just
            ' collected.
            strFlyerTempValues = strFlyerDefaultValues


            bTextValuesLoading = True
            ' Image rows are merged into the Label table so labels and images can be rebuilt
            ' together in a single pass.
            NewDS.Tables("Label").Merge(NewDS.Tables("Image"))
            ' SequenceNo is copied into an unsigned integer column so the view sorts numerically.
            ' Sorted as text, "10" would come before "2"; sorted as numbers, 2 comes before 10.
            NewDS.Tables("Label").Columns.Add("IntSequenceNo", GetType(UInteger))
            For Each FlyerRow In NewDS.Tables("Label").Rows

                FlyerRow("IntSequenceNo") = CInt(FlyerRow("SequenceNo"))

            Next
            TextValueView = New DataView(NewDS.Tables("Label"))
            TextValueView.Sort = "IntSequenceNo"
            For Each FlyerView In TextValueView

                ' A control name starting with "l" is rebuilt as text. Every other row is rebuilt
                ' as a picture.
                If FlyerView("ControlName").ToString.StartsWith("l") = True Then


                    ' ReDim gives indices 0 to 15. Slots 0 to 14 receive the text settings in a
                    ' fixed order, and that array is passed to CreateTextControl_New.
                    ReDim lblArray(15)

                    ' Mid is 1-based, so the first five characters are skipped. For a name such as
                    ' "label12", this leaves "12". lblCount is raised to the highest number seen.
                    Dim strTemp As String = Mid(FlyerView("ControlName"), 6, Len(FlyerView("ControlName")))
                    If strTemp > lblCount Then
                        lblCount = CInt(strTemp)
                    End If

                    ' Each property below falls back to a default when its column is null. The
                    ' value is both stored in lblArray and shown in the matching text editing
                    ' control.
                    If FlyerView("Outline") Is DBNull.Value Then
                        lblArray(0) = 0

                        ChkTextOutline.Checked = False
                    Else
                        lblArray(0) = FlyerView("Outline")
                        ChkTextOutline.CheckState = CInt(FlyerView("Outline"))
                    End If
                    If FlyerView("OutlineColor") Is DBNull.Value Then
                        lblArray(1) = Color.Black.Name
                        btnTextOutlineColor.BackColor = Color.Black
                    Else
                        ' Colors use the same two forms as the page color: "R,G,B" or a color
                        ' name.
                        If FlyerView("OutlineColor").Contains(",") = True Then
                            strArray = FlyerView("OutlineColor").Split(",")
                            btnTextOutlineColor.BackColor = Color.FromArgb(strArray(0), strArray(1), strArray(2))
                            lblArray(1) = FlyerView("OutlineColor")
                        Else

                            lblArray(1) = FlyerView("OutlineColor")
                            btnTextOutlineColor.BackColor = Color.FromName(FlyerView("OutlineColor"))
                        End If

                    End If
                    strArray = Nothing
                    If FlyerView("Shadow") Is DBNull.Value Then
                        lblArray(2) = 0
                        txtTextShadow.Text = 0
                        TrackTextShadow.Value = 0
                    Else
                        lblArray(2) = FlyerView("Shadow")
                        txtTextShadow.Text = FlyerView("Shadow")
                        TrackTextShadow.Value = FlyerView("Shadow")
                    End If

                    If FlyerView("ShadowColor") Is DBNull.Value Then
                        btnTextShadowColor.BackColor = Color.Black
                        lblArray(3) = Color.Black.Name
                    Else
                        If FlyerView("ShadowColor").Contains(",") = True Then
                            strArray = FlyerView("ShadowColor").Split(",")
                            btnTextShadowColor.BackColor = Color.FromArgb(strArray(0), strArray(1), strArray(2))
                            lblArray(3) = FlyerView("ShadowColor")
                        Else
                            lblArray(3) = FlyerView("ShadowColor")
                            btnTextShadowColor.BackColor = Color.FromName(FlyerView("ShadowColor"))
                        End If
                    End If
                    strArray = Nothing
                    If FlyerView("ShadowDirection") Is DBNull.Value Then
                        lblArray(4) = 0
                        rdoButtonMiddle.Checked = True
                    Else
                        lblArray(4) = FlyerView("ShadowDirection")
                        ' A shadow direction selects a corner button only when the shadow size in
                        ' slot 2 is not zero. Directions 1 to 4 map to top-left, bottom-left,
                        ' top-right and bottom-right. A zero shadow or a null direction selects
                        ' the middle button.
                        If Not CInt(lblArray(2)) = 0 Then
                            If lblArray(4) = 1.0 Then
                                rdoTextTopLeft.Checked = True
                            ElseIf lblArray(4) = 2.0 Then
                                rdoTextbottomLeft.Checked = True
                            ElseIf lblArray(4) = 3.0 Then
                                rdoTextTopRight.Checked = True
                            ElseIf lblArray(4) = 4.0 Then
                                rdoTextbottomRight.Checked = True
                            End If
                        Else
                            rdoButtonMiddle.Checked = True
                        End If
                    End If


                    Dim Angle As Double
                    If FlyerView("Angle") Is DBNull.Value Then
                        Angle = 0.0
                        lblArray(5) = 0
                        txtTextRotate.Text = 0
                        TrackTextRotate.Value = 0


                    Else
                        Angle = FlyerView("Angle")
                        lblArray(5) = CDbl(FlyerView("Angle"))
                        txtTextRotate.Text = Angle
                        TrackTextRotate.Value = CInt(Angle)

                    End If
                    ' A null or empty text is replaced with "Add Your Text", so the rebuilt label
                    ' never starts out blank.
                    If FlyerView("Text") Is DBNull.Value OrElse FlyerView("Text") = "" Then
                        lblArray(6) = "Add Your Text"
                        txtText.Text = "Add Your Text"
                    Else
                        lblArray(6) = FlyerView("Text").ToString
                        txtText.Text = FlyerView("Text").ToString
                    End If
                    If FlyerView("FontName") Is DBNull.Value Then
                        lblArray(7) = "Arial"
                        cmbFontName.Text = "Arial"
                    Else
                        lblArray(7) = FlyerView("FontName")
                        cmbFontName.Text = FlyerView("FontName").ToString
                    End If
                    If FlyerView("FontStyle") Is DBNull.Value Then
                        lblArray(8) = "Regular"
                        cmbStyle.Text = "Regular"
                    Else
                        lblArray(8) = FlyerView("FontStyle").ToString
                        cmbStyle.Text = FlyerView("FontStyle").ToString
                    End If
                    If FlyerView("FontSize") Is DBNull.Value Then
                        lblArray(9) = 8
                        cboSize.Text = 8
                    Else
                        lblArray(9) = FlyerView("FontSize")
                        cboSize.Text = FlyerView("FontSize")
                    End If
                    ' A null alignment is stored as an empty string, and no alignment button is
                    ' changed.
                    If FlyerView("TextAlign") Is DBNull.Value Then
                        lblArray(10) = ""
                    Else
                        lblArray(10) = FlyerView("TextAlign")
                        If lblArray(10) = "Left" Then
                            rdoLeftAlign.Checked = True
                        ElseIf lblArray(10) = "Center" Then
                            rdoCenterAlign.Checked = True
                        ElseIf lblArray(10) = "Right" Then
                            rdoRightAlign.Checked = True
                        End If
                    End If
                    If FlyerView("TextFaceColor") Is DBNull.Value Then
                        TextColor = Color.Black
                        btnTextForeColor.BackColor = Color.Black
                        lblArray(11) = Color.Black.Name
                    Else
                        If FlyerView("TextFaceColor").Contains(",") = True Then
                            strArray = FlyerView("TextFaceColor").Split(",")
                            TextColor = Color.FromArgb(strArray(0), strArray(1), strArray(2))
                            btnTextForeColor.BackColor = Color.FromArgb(strArray(0), strArray(1), strArray(2))
                            lblArray(11) = FlyerView("TextFaceColor")
                        Else
                            TextColor = Color.FromName(FlyerView("TextFaceColor"))
                            btnTextForeColor.BackColor = Color.FromName(FlyerView("TextFaceColor"))
                            lblArray(11) = FlyerView("TextFaceColor")

                        End If
                    End If
                    strArray = Nothing

                    If FlyerView("AccessibleName") Is DBNull.Value Then
                        lblArray(12) = ""
                    Else
                        lblArray(12) = FlyerView("AccessibleName")
                    End If

                    If FlyerView("SubType") Is DBNull.Value Then
                        lblArray(13) = ""
                    Else
                        lblArray(13) = FlyerView("SubType")
                    End If
                    If FlyerView("SubTypeParameters") Is DBNull.Value Then
                        lblArray(14) = ""
                    Else
                        lblArray(14) = FlyerView("SubTypeParameters")
                    End If
                    System.GC.Collect()

                    ' The control is created with a transparent back color and an empty image
                    ' path. The angle is passed separately, and lblArray carries the stored
                    ' settings.
                    CreateTextControl_New(FlyerView("ControlName"), FlyerView("XLoc"), FlyerView("YLoc"), FlyerView("Width"), FlyerView("Height"), Color.Transparent.Name, "", Angle, "1", False, True, lblArray)
                    System.GC.Collect()
                    lblArray = Nothing

                Else
                    ' Border and shade controls do not count toward picCount. For other pictures,
                    ' Mid from position 11 skips ten characters, so a name such as "picturebox7"
                    ' yields "7".
                    If FlyerView("ControlName").ToString.Contains("_Border") = False And FlyerView("ControlName").ToString.Contains("_Shade") = False Then
                        Dim tempStr As String = Mid(FlyerView("ControlName"), 11, Len(FlyerView("ControlName")))
                        If tempStr > picCount Then
                            picCount = CInt(tempStr)
                        End If
                    End If

                    ' Picture settings use slots 0 to 7 and 12 to 14 of this array. A null shadow
                    ' direction defaults to 1 here, not 0 as for text.
                    ReDim arrImgValue(15)


                    If FlyerView("Outline") Is DBNull.Value Then
                        arrImgValue(0) = 0
                    Else
                        arrImgValue(0) = FlyerView("Outline")

                    End If

                    If FlyerView("OutlineColor") Is DBNull.Value Then
                        btnImgOutLineColor.BackColor = Color.Black
                        arrImgValue(1) = Color.Black.Name
                    Else
                        If FlyerView("OutlineColor").Contains(",") = True Then
                            strArray = FlyerView("OutlineColor").Split(",")
                            btnImgOutLineColor.BackColor = Color.FromArgb(strArray(0), strArray(1), strArray(2))
                            arrImgValue(1) = FlyerView("OutlineColor")
                        Else
                            arrImgValue(1) = FlyerView("OutlineColor")
                            btnImgOutLineColor.BackColor = Color.FromName(FlyerView("OutlineColor"))
                        End If
                    End If
                    strArray = Nothing
                    If FlyerView("Shadow") Is DBNull.Value Then
                        arrImgValue(2) = 0
                    Else
                        arrImgValue(2) = FlyerView("Shadow")
                    End If

                    If FlyerView("ShadowColor") Is DBNull.Value Then
                        btnImgShadowColor.BackColor = Color.Black
                        arrImgValue(3) = Color.Black.Name
                    Else
                        If FlyerView("ShadowColor").Contains(",") = True Then
                            strArray = FlyerView("ShadowColor").Split(",")
                            btnImgShadowColor.BackColor = Color.FromArgb(strArray(0), strArray(1), strArray(2))
                            arrImgValue(3) = FlyerView("ShadowColor")
                        Else
                            arrImgValue(3) = FlyerView("ShadowColor")
                            btnImgShadowColor.BackColor = Color.FromName(FlyerView("ShadowColor"))

                        End If
                    End If
                    strArray = Nothing

                    If FlyerView("ShadowDirection") Is DBNull.Value Then
                        arrImgValue(4) = 1


                    Else
                        arrImgValue(4) = FlyerView("ShadowDirection")

                    End If
                    If FlyerView("Angle") Is DBNull.Value Then
                        txtImgRotationWidth.Text = 0
                        TrackImgRotation.Value = 0
                        intImageAngle = 0
                        arrImgValue(5) = 0
                    Else
                        txtImgRotationWidth.Text = FlyerView("Angle")
                        TrackImgRotation.Value = FlyerView("Angle")
                        intImageAngle = FlyerView("Angle")
                        arrImgValue(5) = intImageAngle
                    End If

                    If FlyerView("ImageSourcePath") Is DBNull.Value Then
                        arrImgValue(6) = ""
                    Else
                        arrImgValue(6) = FlyerView("ImageSourcePath")
                    End If
                    If FlyerView("MaskPath") Is DBNull.Value Then
                        arrImgValue(7) = ""
                    Else
                        ' A mask is written to the CurrentFlyer folder only when both its path and
                        ' its data are present. Otherwise slot 7 stays unset.
                        If FlyerView("MaskPath") <> "" Then
                            If Not FlyerView("MaskData") Is DBNull.Value Then
                                arrImgValue(7) = CurrentFlyerFilePath(FlyerView("MaskPath"))
                                Dim tmpImg1 As Bitmap = New Bitmap(New IO.MemoryStream(Convert.FromBase64String(FlyerView("MaskData"))))
                                tmpImg1.Save(arrImgValue(7).Replace("\", "/"))
                            End If

                        End If

                    End If
                    If FlyerView("AccessibleName") Is DBNull.Value Then
                        arrImgValue(12) = ""
                    Else
                        arrImgValue(12) = FlyerView("AccessibleName")
                    End If
                    If FlyerView("SubType") Is DBNull.Value Then
                        arrImgValue(13) = ""
                    Else
                        arrImgValue(13) = FlyerView("SubType")
                    End If
                    If FlyerView("SubTypeParameters") Is DBNull.Value Then
                        arrImgValue(14) = ""
                    Else
                        arrImgValue(14) = FlyerView("SubTypeParameters")
                    End If

                    ' The picture's own image is decoded from base64 and saved under its stored
                    ' name. The resulting path is passed to CreateTextControl_New as the control's
                    ' image source.
                    strPath = CurrentFlyerFilePath(FlyerView("ImageName"))
                    tmpBitmap = New Bitmap(New IO.MemoryStream(Convert.FromBase64String(FlyerView("ImageData"))))
                    tmpBitmap.Save(strPath.Replace("\", "/"))

                    tmpBitmap = Nothing
                    CreateTextControl_New(FlyerView("ControlName"), FlyerView("XLoc"), FlyerView("YLoc"), FlyerView("Width"), FlyerView("Height"), Color.Transparent.Name, strPath, intImageAngle, "1", False, True, arrImgValue)
                    arr = arrImgValue

                    CurreImg = Nothing


                    ' The control just created is found again by name anywhere under the page,
                    ' searching nested controls too. The first match is taken as the new picture
                    ' box.
                    CurImageCtrl = PicPrintShotcut.Controls.Find(FlyerView("ControlName"), True)

                    LoadedPictureBox = CurImageCtrl(0)
                    ' CurPicturebox and CurrentSelectedControl point at the new control before the
                    ' helpers below run, because those helpers take no control argument.
                    CurPicturebox = LoadedPictureBox
                    CurrentSelectedControl = LoadedPictureBox

                    FindParentCtrl()
                    If Not CurPicturebox.ImageLocation Is Nothing Then
                        ' The image file is opened read-only with shared read access. The bitmap
                        ' built from it is the starting point for rotation and masking.
                        fs = New FileStream(CurPicturebox.ImageLocation, FileMode.Open, FileAccess.Read, FileShare.Read)
                        bmp = New Bitmap(fs)
                        CurreImg = bmp
                        fs.Close()

                    End If
                    If Not CurreImg Is Nothing Then
                        ' Rotation effects are applied only when the stored angle is neither empty
                        ' nor "0". A mask, if present, is then applied to whatever image the
                        ' control now shows.
                        If Not FlyerView("Angle").ToString = "" And FlyerView("Angle").ToString <> "0" Then
                            CurPicturebox.Image = ImageEffects(CurreImg)
                        End If
                        If FlyerView("MaskPath").ToString <> "" Then


                            CurPicturebox.Image = MaskImage(arrImgValue(7), CurPicturebox.Image)
                        End If


                        ShadSelectedControl = CurPicturebox
                    End If
                    ' arr keeps a reference to this row's settings, and it is applied to the
                    ' picture before the outline and shadow are set.
                    SetControlValues(arr, "Picture")


                    SetImgOutline()
                    SetImgShadow()

                    CurImageCtrl = Nothing
                    LoadedPictureBox = Nothing
                    arrImgValue = Nothing
                    ' The selection is cleared after each picture so the next row starts without a
                    ' selected control.
                    CurrentSelectedControl = Nothing
                    CurreImg = Nothing
                End If
            Next
            bTextValuesLoading = False
            System.GC.Collect()
            TextValueView.Dispose()
            TextValueView = Nothing

            NewDS.Dispose()
            NewDS = Nothing
            ' Zoom is applied to every rebuilt control after the loop, once all controls exist.
            setControlsZoom()
            System.GC.Collect()
            LoadFlyer = True
            RefreshLabelControls()
            ' The last entry in the control list is selected. If the list is empty, the index is
            ' -1, which means no selection.
            cboControls.SelectedIndex = cboControls.Items.Count - 1
        Catch ex As Exception
            ' This is the message .NET gives when a file does not start as XML. Only this case
            ' offers conversion; any other error is reported directly.
            If ex.Message.StartsWith("Data at the root level is invalid. Line 1, position 1") = True Then
                Dim bResult As DialogResult
                bResult = MessageBox.Show(LanguageKeyWords.msgTranslateConfirmation, "Easy Flyer Creator", MessageBoxButtons.YesNo, MessageBoxIcon.Warning)
                If bResult = Windows.Forms.DialogResult.Yes Then
                    Try

                        Dim rStream As IO.StreamReader = Nothing
                        Dim rError As IO.StreamReader = Nothing

                        Dim strResults As String = ""
                        ' Define the filename and parameters for the flyer converter
                        Dim outFile As String = strFlyerName.ToString.Substring(0, strFlyerName.ToString.LastIndexOfAny("\/".ToCharArray) + 1) & System.IO.Path.GetFileNameWithoutExtension(strFlyerName) & "_v3" & ".fly"
                        ' The converter receives the input and output paths as one argument,
                        ' joined by a pipe.
                        Dim appName As String = strFlyerName & "|" & outFile
                        Dim startInfo As New ProcessStartInfo(Application.StartupPath & "/FlyerConvertor.exe", appName)

                        ' Configure the process using the StartInfo properties.
                        startInfo.ErrorDialog = False
                        ' Shell execution is turned off because redirecting the process's standard
                        ' streams requires it.
                        startInfo.UseShellExecute = False
                        startInfo.RedirectStandardError = True
                        startInfo.RedirectStandardInput = True
                        startInfo.RedirectStandardOutput = True
                        Dim myProcess As New Process()
                        myProcess.StartInfo = startInfo

                        Dim bStarted As Boolean = myProcess.Start
                        If bStarted = True Then
                            rStream = myProcess.StandardOutput
                            rError = myProcess.StandardError
                            ' Both pipes are drained before the wait, so a converter that writes a lot cannot block on them.
                            Dim errRead As Threading.Tasks.Task(Of String) = rError.ReadToEndAsync()
                            strResults = rStream.ReadToEnd
                            myProcess.WaitForExit()
                            errRead.Wait()
                        End If
                        myProcess.Close()
                        myProcess.Dispose()

                        ' Only the output text "Done", after trimming, counts as success, and the
                        ' converted file is then loaded by calling this function again. Any other
                        ' output is shown to the user as the error.
                        If strResults.Trim = "Done" Then


                            LoadFlyer(outFile)
                            LoadFlyer = True
                        Else
                            LoadFlyer = False
                            MessageBox.Show(strResults, "Easy Flyer Creator EFC371", MessageBoxButtons.OK, MessageBoxIcon.Stop)

                        End If

                    Catch ex1 As Exception
                        LoadFlyer = False
                        MessageBox.Show(ex.Message, "Easy Flyer Creator EFC372", MessageBoxButtons.OK, MessageBoxIcon.Stop)

                    End Try
                ElseIf bResult = Windows.Forms.DialogResult.No Then
                    ' Only Yes and No buttons are offered, so No is the only other answer, and it
                    ' ends the load without converting.
                    LoadFlyer = False
                End If

            Else
                LoadFlyer = False
                MessageBox.Show(ex.Message, "Easy Flyer Creator EFC369", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            End If

        Finally
            bPageLoading = False


        End Try
    End Function

    ''' <summary>
    ''' Returns the path of a file inside the CurrentFlyer folder under FlyerWorkingPath. Both paths
    ''' are made absolute before comparing.
    ''' </summary>
    Private Function CurrentFlyerFilePath(ByVal strFileName As String) As String
        Dim strFolder As String = FlyerWorkingPath & "\CurrentFlyer\"
        Dim strFile As String = strFolder & strFileName
        ' GetFullPath resolves parts such as "..". A stored name like "..\x.png" therefore
        ' resolves outside the folder, fails the prefix check, and throws. The check ignores case.
        If Not Path.GetFullPath(strFile).StartsWith(Path.GetFullPath(strFolder), StringComparison.OrdinalIgnoreCase) Then
            Throw New IOException("Invalid file name in flyer: " & strFileName)
        End If
        Return strFile
    End Function
#End Region
End Class
