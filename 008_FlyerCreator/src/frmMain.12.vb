' Builds, saves and prints flyer output from the controls placed on the PicPrintShotcut page.
' MergeTemplate composites the page background and the non-ticket controls into a JPEG and keeps a
' copy in TempStoreImage. SaveFlyer uses that copy as its thumbnail, so MergeTemplate has to run
' first for the thumbnail to match the page. SaveFlyer writes the page settings and every
' control's Tag data into an XML ".fly" file. MergeTemplateWithTickets later reloads the merged
' Print\Flyer.Jpg, fills ticket-number and database-field labels for one running ticket index, and
' saves a bordered JPEG. CheckFileName picks a free "(n)" name when a file of the same name
' already sits in the CurrentFlyer folder.
Imports System
Imports System.IO
Imports System.Text
Imports System.Drawing.Color
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports Microsoft.VisualBasic
Imports Microsoft.VisualBasic.FileIO.FileSystem

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "DataControls"
    ''' <summary>
    ''' Holds 10 (&amp;HA); SaveFlyer uses it as the Tag array index of a label's TextAlign entry.
    ''' </summary>
    Private Const PBT_APMPOWERSTATUSCHANGE As Integer = &HA
#End Region
#Region "Functions"


    ''' <summary>
    ''' Returns True once the XML is written and False if anything throws, after showing the
    ''' message; the wait cursor and loading indicators are reset in every case.
    ''' </summary>
    Public Function SaveFlyer(ByVal strFileName As String, ByVal strAlbumName As String, ByVal FlyerWidth As Double, ByVal FlyerHeight As Double, ByVal strFilterName As String) As Boolean
        Try
            Cursor.Current = Cursors.WaitCursor
            lblLoading.Visible = True
            picProgressLoading.Visible = True


            ' The typed data set supplies the Flyer, Label and Image tables whose columns are
            ' filled below; WriteXml later serialises all three.
            Dim NewDataTable As New NewDataSet
            ' The Bitmap TypeConverter turns an image into its encoded byte array, which is then
            ' stored as Base64 text in the XML.
            Dim TypeC As System.ComponentModel.TypeConverter = ComponentModel.TypeDescriptor.GetConverter(GetType(Bitmap))
            NewDataTable.Tables("Flyer").Rows.Add()
            ' Size is stored as width and height joined by "X", e.g. 8.5 and 11 give "8.5X11".
            NewDataTable.Tables("Flyer").Rows(0)("Size") = CStr(FlyerWidth) & "X" & CStr(FlyerHeight)
            NewDataTable.Tables("Flyer").Rows(0)("ZoomFactor") = lPageZoomFactor
            If (Me.PicPrintShotcut.Image IsNot Nothing) Then
                NewDataTable.Tables("Flyer").Rows(0)("BackgroundImageName") = strBgName
                ' The background image is saved only when one is shown, together with its name
                ' from strBgName.
                NewDataTable.Tables("Flyer").Rows(0)("BackgroundImageData") = Convert.ToBase64String(TypeC.ConvertTo(Me.PicPrintShotcut.Image, GetType(Byte())))
            End If
            NewDataTable.Tables("Flyer").Rows(0)("FlyerDPI") = CmbUpdatePageDpi.Text


            ' An unnamed colour built from ARGB values has a hex Name beginning with the alpha
            ' "ff", so it is saved as "R,G,B", e.g. "ff0a141e" becomes "10,20,30". A known colour
            ' such as "White" is saved by its name.
            If btnUpdateFlyerBGColor.BackColor.Name.StartsWith("ff") Then
                NewDataTable.Tables("Flyer").Rows(0)("BackColor") = Me.btnUpdateFlyerBGColor.BackColor.R & "," & Me.btnUpdateFlyerBGColor.BackColor.G & "," & Me.btnUpdateFlyerBGColor.BackColor.B
            Else
                NewDataTable.Tables("Flyer").Rows(0)("BackColor") = Me.btnUpdateFlyerBGColor.BackColor.Name
            End If


            ' The thumbnail is one sixteenth of the last merged image, e.g. 2550x3300 gives
            ' 159x206 after the Double arguments are converted to Integer.
            Dim TempFlyerThumbnail As System.Drawing.Image = TempStoreImage.GetThumbnailImage((TempStoreImage.Width / 16), (TempStoreImage.Height / 16), Nothing, Nothing)
            Dim gr As Graphics
            gr = Graphics.FromImage(TempFlyerThumbnail)
            Dim P As Pen = New Pen(Color.Black, 4)

            Try
                ' A 4-pixel black frame is drawn around the thumbnail. The Finally frees the pen
                ' even if drawing fails.
                gr.DrawRectangle(P, New Rectangle(0, 0, TempFlyerThumbnail.Width, TempFlyerThumbnail.Height))

            Finally
                If Not (P Is Nothing) Then P.Dispose()

            End Try


            gr.Dispose()
            gr = Nothing

            ' The thumbnail's bytes are encoded as Base64 before the bitmap is disposed.
            NewDataTable.Tables("Flyer").Rows(0)("FlyerThumbnail") = Convert.ToBase64String(TypeC.ConvertTo(TempFlyerThumbnail, GetType(Byte())))
            TempFlyerThumbnail.Dispose()
            ' RCount and ICount index the next new row in the Label and Image tables. ITEMS counts
            ' every control visited, including skipped shade and border controls, so SequenceNo
            ' keeps each saved control's position in the Controls collection.
            Dim RCount = 0, ICount = 0, ITEMS = 0
            Dim CurCtrl As Control
            Dim CurPicturebox As PictureBoxEx
            For Each CurCtrl In PicPrintShotcut.Controls
                CurPicturebox = New PictureBoxEx
                CurPicturebox = CurCtrl
                Dim Data As String() = New String(15) {}
                ' The Tag holds the control's settings as a string array: outline, shadow, angle,
                ' text or source path, font or mask, sub type and sub-type parameters at fixed
                ' indexes.
                Data = CurPicturebox.Tag

                ' Shade and border helper controls are not saved. Names beginning with "l" are
                ' stored as labels, and all other controls are stored as images.
                If CurCtrl.Name.Contains("_Shade") Or CurCtrl.Name.Contains("_Border") Then
                    'Do Noting
                ElseIf CurPicturebox.Name.StartsWith("l") Then
                    NewDataTable.Tables("Label").Rows.Add()
                    NewDataTable.Tables("Label").Rows(RCount)("ControlName") = CurPicturebox.Name
                    NewDataTable.Tables("Label").Rows(RCount)("SequenceNo") = ITEMS
                    NewDataTable.Tables("Label").Rows(RCount)("SubType") = Data(13)
                    NewDataTable.Tables("Label").Rows(RCount)("XLoc") = CurPicturebox.Location.X
                    NewDataTable.Tables("Label").Rows(RCount)("YLoc") = CurPicturebox.Location.Y

                    ' When the angle in Data(5) or the AccessibleDescription value is nonzero, the
                    ' size saved is a recorded "WxH" string rather than the control's current
                    ' bounds, e.g. "300X120" gives Width 300 and Height 120.
                    If CDbl(Data(5)) <> 0 Or CDbl(CurPicturebox.AccessibleDescription) <> 0 Then
                        ' Splits the form-level CurPicturebox's AccessibleName, not the loop
                        ' variable.
                        Dim words As String() = Me.CurPicturebox.AccessibleName.Split(New Char() {"X"})
                        If words.Length > 0 Then
                            NewDataTable.Tables("Label").Rows(RCount)("Width") = words(0)
                            NewDataTable.Tables("Label").Rows(RCount)("Height") = words(1)
                        End If
                        words = Nothing
                    Else
                        NewDataTable.Tables("Label").Rows(RCount)("Height") = CurPicturebox.Height
                        NewDataTable.Tables("Label").Rows(RCount)("Width") = CurPicturebox.Width
                    End If

                    NewDataTable.Tables("Label").Rows(RCount)("Outline") = Data(0)
                    NewDataTable.Tables("Label").Rows(RCount)("OutlineColor") = Data(1)
                    NewDataTable.Tables("Label").Rows(RCount)("Shadow") = Data(2)
                    NewDataTable.Tables("Label").Rows(RCount)("ShadowColor") = Data(3)
                    NewDataTable.Tables("Label").Rows(RCount)("ShadowDirection") = Data(4)
                    NewDataTable.Tables("Label").Rows(RCount)("Angle") = Data(5)
                    NewDataTable.Tables("Label").Rows(RCount)("Text") = Data(6)
                    NewDataTable.Tables("Label").Rows(RCount)("FontName") = Data(7)
                    NewDataTable.Tables("Label").Rows(RCount)("FontStyle") = Data(8)
                    NewDataTable.Tables("Label").Rows(RCount)("FontSize") = Data(9)
                    NewDataTable.Tables("Label").Rows(RCount)("TextAlign") = Data(PBT_APMPOWERSTATUSCHANGE)
                    NewDataTable.Tables("Label").Rows(RCount)("TextFaceColor") = Data(11)
                    NewDataTable.Tables("Label").Rows(RCount)("AccessibleName") = Data(SEE_MASK_INVOKELIST)
                    NewDataTable.Tables("Label").Rows(RCount)("SubTypeParameters") = Data(14)
                    ' Moves to the next Label row; RCount only advances when a label row was
                    ' added.
                    RCount = RCount + 1

                Else
                    NewDataTable.Tables("Image").Rows.Add()
                    NewDataTable.Tables("Image").Rows(ICount)("AccessibleName") = Data(SEE_MASK_INVOKELIST)
                    NewDataTable.Tables("Image").Rows(ICount)("ControlName") = CurPicturebox.Name
                    NewDataTable.Tables("Image").Rows(ICount)("SequenceNo") = ITEMS
                    NewDataTable.Tables("Image").Rows(ICount)("SubType") = Data(13)
                    NewDataTable.Tables("Image").Rows(ICount)("XLoc") = CurPicturebox.Location.X
                    NewDataTable.Tables("Image").Rows(ICount)("YLoc") = CurPicturebox.Location.Y
                    If CDbl(Data(5)) <> 0 Or CDbl(CurPicturebox.AccessibleDescription) <> 0 Then
                        ' For images, the recorded "WxH" size comes from Tag index 15.
                        Dim words As String() = Data(15).Split(New Char() {"X"})
                        If words.Length > 0 Then
                            NewDataTable.Tables("Image").Rows(ICount)("Width") = words(0)
                            NewDataTable.Tables("Image").Rows(ICount)("Height") = words(1)

                        End If
                        words = Nothing
                    Else
                        NewDataTable.Tables("Image").Rows(ICount)("Height") = CurPicturebox.Height
                        NewDataTable.Tables("Image").Rows(ICount)("Width") = CurPicturebox.Width
                    End If

                    NewDataTable.Tables("Image").Rows(ICount)("Outline") = Data(0)
                    NewDataTable.Tables("Image").Rows(ICount)("OutlineColor") = Data(1)
                    NewDataTable.Tables("Image").Rows(ICount)("Shadow") = Data(2)
                    NewDataTable.Tables("Image").Rows(ICount)("ShadowColor") = Data(3)
                    NewDataTable.Tables("Image").Rows(ICount)("ShadowDirection") = Data(4)
                    NewDataTable.Tables("Image").Rows(ICount)("Angle") = Data(5)
                    ' Only the file name of the image is kept here; the full source path is saved
                    ' from Data(6) in the next column.
                    NewDataTable.Tables("Image").Rows(ICount)("ImageName") = My.Computer.FileSystem.GetFileInfo(CurPicturebox.ImageLocation).Name
                    NewDataTable.Tables("Image").Rows(ICount)("ImageSourcePath") = Data(6)

                    Dim TempImage As Bitmap
                    ' The image file is reloaded from ImageLocation, with backslashes turned into
                    ' forward slashes, so its bytes can be embedded. It is then disposed so the
                    ' file is released.
                    TempImage = New Bitmap(CurPicturebox.ImageLocation.Replace("\", "/"))
                    NewDataTable.Tables("Image").Rows(ICount)("ImageData") = Convert.ToBase64String(TypeC.ConvertTo(TempImage, GetType(Byte())))
                    TempImage.Dispose()

                    ' The mask is optional. When Data(7) holds a path, both the mask's file name
                    ' and its encoded bytes are stored.
                    If Data(7) IsNot Nothing And Data(7) <> "" Then
                        NewDataTable.Tables("Image").Rows(ICount)("MaskPath") = My.Computer.FileSystem.GetFileInfo(Data(7)).Name
                        TempImage = New Bitmap(Data(7))
                        NewDataTable.Tables("Image").Rows(ICount)("MaskData") = Convert.ToBase64String(TypeC.ConvertTo(TempImage, GetType(Byte())))
                        TempImage.Dispose()
                    End If

                    NewDataTable.Tables("Image").Rows(ICount)("AccessibleName") = Data(SEE_MASK_INVOKELIST)
                    NewDataTable.Tables("Image").Rows(ICount)("SubTypeParameters") = Data(14)
                    ' Moves to the next Image row; ICount only advances when an image row was
                    ' added.
                    ICount = ICount + 1
                End If
                CurPicturebox = Nothing
                Data = Nothing
                ITEMS += 1
            Next
            CurCtrl = Nothing
            Try

                ' The ".fly" extension is appended to the name passed in.
                NewDataTable.WriteXml(strFileName & ".fly")

                Return True
            Catch ex As Exception
                SaveFlyer = False
                MessageBox.Show(ex.Message, "Easy Flyer Creator", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                ' The cleanup runs whether or not the write succeeded: it clears bReDrawCalled and
                ' calls RefreshLabelControls.
                bReDrawCalled = False
                NewDataTable = Nothing
                RefreshLabelControls()
            End Try
        Catch ex As Exception
            SaveFlyer = False
            MessageBox.Show(ex.Message, "Easy Flyer Creator EFC318", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            Cursor.Current = Cursors.Default
            lblLoading.Visible = False
            picProgressLoading.Visible = False

        End Try
    End Function

    ''' <summary>
    ''' Looks in FlyerWorkingPath\CurrentFlyer for a file with the same name as SourceFileName. If
    ''' there is none, the argument is returned unchanged; otherwise the full path of the first free
    ''' "(n)" variant in that folder is returned.
    ''' </summary>
    Public Function CheckFileName(ByVal SourceFileName As String) As String
        Dim Counter As Int64 = 1
        Dim strTemp As String
        Dim fiCur As New IO.FileInfo(FlyerWorkingPath & "\CurrentFlyer\" & My.Computer.FileSystem.GetFileInfo(SourceFileName).Name)
        If fiCur.Exists = False Then
            Return SourceFileName
        End If
        Dim strFile, strExtension, strDir As String
        ' The base name has the extension removed, e.g. "logo.png" gives "logo" and ".png".
        strFile = fiCur.Name.Replace(fiCur.Extension, "")
        strExtension = fiCur.Extension
        strDir = fiCur.FullName.Replace(fiCur.Name, "")

        ' Applies to a name that ends in a bracketed part starting after the first character. A
        ' numeric suffix is replaced, so "logo(3).png" is retried as "logo(1).png", "logo(2).png"
        ' and so on. A non-numeric one is kept, so "logo(a).png" becomes "logo(a)(1).png".
        If strFile.IndexOf("(") > 0 And strFile.IndexOf(")") > strFile.IndexOf("(") And strFile.EndsWith(")") Then
            strTemp = strFile.Substring(strFile.LastIndexOf("("))
            strTemp = strTemp.Replace("(", "")
            strTemp = strTemp.Replace(")", "")
            If IsNumeric(strTemp) Then
                Counter = 1
                While fiCur.Exists = True
                    fiCur = New IO.FileInfo(strDir & "\" & strFile.Substring(0, strFile.LastIndexOf("(")) & "(" & Counter & ")" & strExtension)
                    If fiCur.Exists = True Then
                        Counter = Counter + 1
                    Else
                        Return fiCur.FullName
                    End If
                End While
            Else
                Counter = 1
                While fiCur.Exists = True
                    fiCur = New IO.FileInfo(strDir & "\" & strFile & "(" & Counter & ")" & strExtension)
                    If fiCur.Exists = True Then
                        Counter = Counter + 1
                    Else
                        Return fiCur.FullName
                    End If
                End While
            End If

        Else
            ' Plain names get a counter appended, so if "logo.png" exists the method tries
            ' "logo(1).png", then "logo(2).png", until one does not exist.
            Counter = 1
            While fiCur.Exists = True
                fiCur = New IO.FileInfo(strDir & "\" & strFile & "(" & Counter & ")" & strExtension)
                If fiCur.Exists = True Then
                    Counter = Counter + 1
                Else
                    Return fiCur.FullName
                End If
            End While
        End If

    End Function

    ''' <summary>
    ''' Renders the page at print resolution and saves it as a JPEG at quality 100 to strFileName.
    ''' Returns False after showing a message box if any step throws.
    ''' </summary>
    Public Function MergeTemplate(ByVal strFileName As String) As Boolean
        Dim Temporary As Bitmap
        Dim TemplateG As Graphics
        Try
            Dim TempImage As System.Drawing.Image

            ' The page size is multiplied by lDpi to get pixels, e.g. 8.5 by 11 at 300 dpi gives a
            ' 2550x3300 canvas.
            Dim TemplateWidthPixel As Double = TemplateWidth * lDpi
            Dim TemplateHeightPixel As Double = TemplateHeight * lDpi
            Temporary = New Bitmap(TemplateWidthPixel, TemplateHeightPixel, System.Drawing.Imaging.PixelFormat.Format24bppRgb)
            Temporary.SetResolution(lDpi, lDpi)
            Dim newRectangle As New Rectangle(0, 0, TemplateWidthPixel, TemplateHeightPixel)

            TemplateG = Graphics.FromImage(Temporary)

            ' Starts from a white canvas, so a white page needs no further fill.
            TemplateG.FillRectangle(Brushes.White, newRectangle)

            TempImage = Temporary.Clone

            ' A background image is stretched over the whole canvas. Without one, a non-white
            ' BackColor is painted over the canvas instead.
            If Me.PicPrintShotcut.Image IsNot Nothing Then
                Dim TempBM As Bitmap = TempImage.Clone
                Dim OriginalBM As Bitmap = Me.PicPrintShotcut.Image.Clone
                Dim g As Graphics = Graphics.FromImage(TempBM)
                Dim r As New RectangleF(0, 0, CInt(TemplateWidthPixel), CInt(TemplateHeightPixel))
                g.DrawImage(OriginalBM, r)
                TempImage = TempBM.Clone
                g.Dispose()
                TempBM.Dispose()
                OriginalBM.Dispose()
            Else
                If Me.PicPrintShotcut.BackColor.R <> 255 Or Me.PicPrintShotcut.BackColor.G <> 255 Or Me.PicPrintShotcut.BackColor.B <> 255 Then
                    'Create a new bitmap
                    Dim tempbm As New Bitmap(CInt(TemplateWidthPixel), CInt(TemplateHeightPixel))
                    Dim CurBM As Bitmap = TempImage.Clone
                    'Right, now we need a graphics object
                    Dim g As Graphics = Graphics.FromImage(CurBM)
                    Dim myBrush As New SolidBrush(Color.FromArgb(255, Me.PicPrintShotcut.BackColor))
                    g.FillRectangle(myBrush, 0, 0, CSng(TemplateWidthPixel), CSng(TemplateHeightPixel))
                    TempImage = CurBM.Clone
                    myBrush.Dispose()
                    g.Dispose()
                    CurBM.Dispose()
                    tempbm.Dispose()
                End If
            End If

            Dim ctrlCollection = Me.PicPrintShotcut.Controls
            Dim count As Long = ctrlCollection.Count
            Dim FromLastCounterValue As Integer = 0
            Dim FromFirstCounterValue As Integer = 0
            ' Walks the Controls collection from the last index to the first, e.g. with 3 controls
            ' the indexes are 2, 1, 0. In Windows Forms, index 0 is the front of the z-order, so
            ' it is painted last and ends up on top.
            For FromLastCounterValue = 0 To count - 1
                FromFirstCounterValue = count - FromLastCounterValue
                Dim curCtrl As Control = ctrlCollection(FromFirstCounterValue - 1)
                Dim CurPictureBM As PictureBoxEx = CType(curCtrl, PictureBoxEx)
                ' Each pass draws onto a clone of the image built so far, then swaps that clone in
                ' as the new TempImage.
                Dim CurSrcBM As Bitmap = TempImage.Clone
                Dim CurDestBM As Bitmap = CurPictureBM.Image.Clone
                ' Forces a collection to free the previous pass's bitmaps, and pumps messages so
                ' the window keeps responding during long merges.
                GC.Collect()
                System.Windows.Forms.Application.DoEvents()
                Dim CurDestG As Graphics = Graphics.FromImage(CurSrcBM)
                If curCtrl.Name.Contains("label") = True Then
                    ' Ticket-number and database-field labels are left out here;
                    ' MergeTemplateWithTickets draws them for each ticket.
                    If curCtrl.Tag(13) <> "Ticket Number" And curCtrl.Tag(13) <> "Database Field" Then
                        ' The label's text-effects image is regenerated before drawing, so the
                        ' fresh Image is cloned again.
                        Me.ReDrawTextEffectsImage(curCtrl.Name, CurPictureBM)
                        CurDestBM.Dispose()
                        CurDestBM = CurPictureBM.Image.Clone
                        ' Screen positions are divided by the zoom percentage, e.g. Left 100 at
                        ' zoom 50 becomes 200. A label's image keeps its own width and height.
                        Dim r As New RectangleF(CurPictureBM.Left / Me.lPageZoomFactor * 100, CurPictureBM.Top / Me.lPageZoomFactor * 100, CurPictureBM.Width, CurPictureBM.Height)
                        CurDestG.DrawImage(CurDestBM, r)
                    End If
                Else
                    ' Image controls are scaled by the zoom in position and size, e.g. a 150-pixel
                    ' width at zoom 50 is drawn 300 pixels wide.
                    Dim r As New RectangleF(CurPictureBM.Left / Me.lPageZoomFactor * 100, CurPictureBM.Top / Me.lPageZoomFactor * 100, CurPictureBM.Width / Me.lPageZoomFactor * 100, CurPictureBM.Height / Me.lPageZoomFactor * 100)
                    CurDestG.DrawImage(CurDestBM, r)
                End If
                TempImage.Dispose()
                TempImage = CurSrcBM.Clone
                CurDestG.Dispose()
                CurSrcBM.Dispose()
                CurDestBM.Dispose()
            Next
            Dim myImageCodecInfo As ImageCodecInfo
            Dim myEncoder As System.Drawing.Imaging.Encoder
            Dim myEncoderParameter As EncoderParameter
            Dim myEncoderParameters As EncoderParameters
            myImageCodecInfo = GetEncoderInfo("image/jpeg")

            myEncoder = System.Drawing.Imaging.Encoder.Quality
            myEncoderParameters = New EncoderParameters(1)
            myEncoderParameter = New EncoderParameter(myEncoder, 100)
            myEncoderParameters.Param(0) = myEncoderParameter
            TempImage.Save(strFileName.Replace("\", "/"), myImageCodecInfo, myEncoderParameters)
            ' Keeps a copy of the merged page in TempStoreImage, which SaveFlyer uses to build the
            ' flyer thumbnail.
            TempStoreImage = TempImage.Clone

            myImageCodecInfo = Nothing
            myEncoderParameters.Dispose()
            myEncoderParameter.Dispose()
            myEncoder = Nothing
            TempImage.Dispose()

            Return True
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Easy Flyer Creator EFC305", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        Finally
            ' Frees the blank template graphics and bitmap; TempImage is a separate clone and was
            ' disposed above.
            If TemplateG IsNot Nothing Then TemplateG.Dispose()
            If Temporary IsNot Nothing Then Temporary.Dispose()
            GC.Collect()
        End Try
    End Function


    ''' <summary>
    ''' Produces one ticket's print image: it fills and redraws the variable labels for
    ''' RuningTicketNo over the merged flyer, adds a border, and saves a JPEG at quality 90. Errors
    ''' are shown in a message box.
    ''' </summary>
    Public Sub MergeTemplateWithTickets(ByVal strFileName As String, ByVal RuningTicketNo As Integer)
        Try
            Dim TempImage As Image

            ' Image.FromFile holds the file open until the image is disposed. That happens when
            ' the first variable label replaces TempImage with a clone, or at the end of the
            ' method.
            TempImage = Image.FromFile((FlyerWorkingPath & "\Print\" & "Flyer.Jpg").Replace("\", "/"))
            Dim ctrlCollection = Me.PicPrintShotcut.Controls
            Dim count As Long = ctrlCollection.Count
            Dim FromLastCounterValue As Integer = 0
            Dim FromFirstCounterValue As Integer = 0
            Dim curCtrl As Control
            For FromLastCounterValue = 0 To count - 1
                FromFirstCounterValue = count - FromLastCounterValue
                curCtrl = ctrlCollection(FromFirstCounterValue - 1)
                ' Only labels whose Tag(13) sub type is "Ticket Number" or "Database Field" are
                ' redrawn. The rest of the page already comes from the loaded JPEG.
                If (curCtrl.Tag(13) = "Ticket Number" Or curCtrl.Tag(13) = "Database Field") Then
                    Dim CurPictureBM As PictureBoxEx = CType(curCtrl, PictureBoxEx)

                    Dim CurSrcBM As Bitmap = TempImage.Clone
                    Dim CurDestBM As Bitmap = CurPictureBM.Image.Clone
                    Dim CurDestG As Graphics = Graphics.FromImage(CurSrcBM)

                    If curCtrl.Tag(13) = "Ticket Number" Then
                        ' blnGeneratingNewTicket is raised only while the helper writes the new
                        ' text into txtUpdateText and Tag(6).
                        blnGeneratingNewTicket = True
                        GenerateNewTicketNumber(curCtrl, RuningTicketNo)
                        blnGeneratingNewTicket = False
                    ElseIf curCtrl.Tag(13) = "Database Field" Then
                        blnGeneratingNewTicket = True
                        GenerateNewDatabaseField(curCtrl, RuningTicketNo)
                        blnGeneratingNewTicket = False
                    End If

                    Me.ReDrawTextEffectsImage(curCtrl.Name, CurPictureBM)
                    CurDestBM.Dispose()
                    CurDestBM = CurPictureBM.Image.Clone
                    ' As in MergeTemplate, the position is divided by the zoom percentage while
                    ' the regenerated label image keeps its own size.
                    Dim r As New RectangleF(CurPictureBM.Left / Me.lPageZoomFactor * 100, CurPictureBM.Top / Me.lPageZoomFactor * 100, CurPictureBM.Width, CurPictureBM.Height)
                    CurDestG.DrawImage(CurDestBM, r)

                    TempImage.Dispose()
                    TempImage = CurSrcBM.Clone
                    CurPictureBM = Nothing
                    CurDestG.Dispose()
                    CurSrcBM.Dispose()
                    CurDestBM.Dispose()
                End If
            Next
            curCtrl = Nothing
            Dim myImageCodecInfo As ImageCodecInfo

            Dim myEncoder As System.Drawing.Imaging.Encoder
            Dim myEncoderParameter As EncoderParameter
            Dim myEncoderParameters As EncoderParameters

            myImageCodecInfo = GetEncoderInfo("image/jpeg")

            myEncoder = System.Drawing.Imaging.Encoder.Quality
            myEncoderParameters = New EncoderParameters(1)

            myEncoderParameter = New EncoderParameter(myEncoder, 90)
            myEncoderParameters.Param(0) = myEncoderParameter

            Dim gr As Graphics
            gr = Graphics.FromImage(TempImage)

            Dim P As Pen = New Pen(Color.Black, 4)
            Try
                ' Frames the finished ticket with a 4-pixel black border before saving.
                gr.DrawRectangle(P, New Rectangle(0, 0, TempImage.Width, TempImage.Height))

            Finally
                If Not (P Is Nothing) Then P.Dispose()

            End Try


            gr.Dispose()
            TempImage.Save(strFileName.Replace("\", "/"), myImageCodecInfo, myEncoderParameters)
            TempImage.Dispose()
            GC.Collect()

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Easy Ticket Creator EFC319", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Sets the label's text from the recipients table. Row RuningTicketNo is used, and the column
    ''' is named in the third "|" part of Tag(14) with its angle brackets removed, e.g.
    ''' "x|y|&lt;City&gt;" reads column "City".
    ''' </summary>
    Private Sub GenerateNewDatabaseField(ByVal TicketCtrl As Control, ByVal RuningTicketNo As Integer)
        Dim strFiledData() As String
        Dim strTicketNumber As String
        strTicketNumber = TicketCtrl.Tag(14)
        strFiledData = strTicketNumber.Split(New Char() {"|"})
        Try
            If strFiledData.Length > 0 Then
                txtUpdateText.Text = Module1.dtRecipientsCopy.Rows(RuningTicketNo).Item(strFiledData(2).ToString.Replace(">", "").Replace("<", ""))
                TicketCtrl.Tag(6) = txtUpdateText.Text
            End If
        Catch ex As Exception
            ' Any failure, such as a missing column or a row index past the end, leaves a single
            ' space as the text.
            txtUpdateText.Text = " "
            TicketCtrl.Tag(6) = txtUpdateText.Text
        Finally
            strFiledData = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Tag(14) is split on "|" into prefix, digit pattern, suffix, start value and step. The digit
    ''' count is the length of the pattern. For "No.|00000|-A|100|5" and ticket 3, the number is 100
    ''' + 5 × 3 = 115, formatted "00115", and the text is "No.00115-A".
    ''' </summary>
    Private Sub GenerateNewTicketNumber(ByVal TicketCtrl As Control, ByVal RuningTicketNo As Integer)
        Dim strFiledData() As String
        Dim strTicketNumber, strIntValue, strFormat As String

        strIntValue = ""
        strFormat = ""
        strTicketNumber = TicketCtrl.Tag(14)
        strFiledData = strTicketNumber.Split(New Char() {"|"})
        If strFiledData.Length > 0 Then
            ' Builds a format string of zeros as long as the pattern part, so shorter numbers are
            ' padded with leading zeros.
            For i = 0 To strFiledData(1).Length - 1
                strFormat = strFormat & "0"
            Next
            ' Ticket 0 uses the start value as is. Later tickets add the step once per ticket
            ' index.
            If RuningTicketNo = 0 Then
                strIntValue = Format(CDbl(strFiledData(3)), strFormat)
            Else
                strIntValue = Format(CDbl(CInt(strFiledData(3)) + CInt(strFiledData(4)) * RuningTicketNo), strFormat)
            End If
            txtUpdateText.Text = strFiledData(0) & strIntValue & strFiledData(2)

            ' The generated text is written to Tag(6), where ReDrawTextEffectsImage is called for
            ' this control next.
            TicketCtrl.Tag(6) = txtUpdateText.Text
        End If
        strFiledData = Nothing
    End Sub
#End Region

End Class
