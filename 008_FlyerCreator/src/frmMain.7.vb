' Lays out ticket images on printed pages and exports the current design as a template, an image,
' a PDF, a TIFF or a web page. The PrintPage handler keeps its position between calls in form
' fields (TicketLeft, TicketTop, RuningWidth, RuningHeight, RuningTicketToPrint). It draws either
' the one TempStoreImage over and over, or numbered files PrintTickets\TicketN.Jpg under
' FlyerWorkingPath until TotalTicketsToPrint is reached. For multi-page PDF and TIFF exports,
' btnSave_Click calls ImagesFromPrintController first, then starts a worker thread that reads
' ppc's preview pages. GenerateFlyer rebuilds Print\Flyer.Jpg, which the single-page PDF and HTML
' exports read, and then redraws every label control.
Imports System.Drawing.Imaging
Imports System.Drawing.Text
Imports System.Drawing.Drawing2D
Imports System.Runtime.InteropServices
Imports System.ComponentModel
Imports System.IO
Imports System.Drawing.Printing
Imports System.Text
Imports System.Threading
Imports iTextSharp
Imports Imaging.ColorPicker
Imports System.Web

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    'This new event handles all of the printing based upon the total templates to print
    Private Sub docToPrint_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles docToPrint.PrintPage
        ' i and j count the tickets drawn on this page, across all rows together, and feed only
        ' the overflow checks below.
        Dim i, j As Integer
        Dim ImageToPrint As Boolean
        Dim PrintTicketNumberImage, DataMergeImage As Image

        ' When blnDynamicCtrlFound is False every ticket is the same TempStoreImage. Otherwise
        ' each ticket is its own numbered JPEG, loaded from disk as it is drawn.
        If blnDynamicCtrlFound = False Then
            If PrintButtonClicked = False Then
                ' Index 0 of the style list means one copy, drawn at the current
                ' TicketLeft/TicketTop. Any other index fills the page in a grid.
                If ToolStripcmbDocumentStyleOnPage.SelectedIndex = 0 Then
                    e.Graphics.DrawImage(TempStoreImage, TicketLeft, TicketTop, TicketWidth, TicketHeight)
                Else
                    ' Grid example: page width 850, ticket width 200, horizontal spacing 10, left
                    ' starting at 10. Tickets are drawn at 10, 220, 430 and 640. After the fourth,
                    ' RuningWidth becomes 1050, which is over 850, so the row stops at four.
                    i = 0
                    ' No position is restored when the page is done, so TicketTop and RuningHeight
                    ' must be reset before another print run. Otherwise the loop condition is
                    ' already false and nothing is drawn.
                    Do While (RuningHeight <= OrigPageHeight)
                        Do While (RuningWidth <= OrigPageWidth)
                            e.Graphics.DrawImage(TempStoreImage, TicketLeft, TicketTop, TicketWidth, TicketHeight)
                            i += 1
                            TicketLeft = TicketLeft + TicketWidth + TicketHorizontalSpacing
                            RuningWidth = TicketLeft + TicketWidth
                        Loop

                        'This if statement handles any spacing issues based upon the spacing setting
                        'This if statement may print out more tickets than expected
                        If i = 0 Then
                            If RuningWidth >= OrigPageWidth Then
                                e.Graphics.DrawImage(TempStoreImage, TicketLeft, TicketTop, TicketWidth, TicketHeight)
                            End If
                        End If
                        ' Moves down one row plus the vertical spacing, and puts the next row back
                        ' at the left margin.
                        TicketTop = TicketTop + TicketHeight + TicketVerticalSpacing
                        RuningHeight = TicketTop + TicketHeight
                        TicketLeft = TicketHorizontalSpacing
                        RuningWidth = TicketWidth
                    Loop
                End If
            Else
                'If this calling block of code is reached it will only come from the 
                'main menu print button and is used to navigate through the print preview
                If PrintButtonClicked = True Then
                    ' Same layout as the branch above. This path also states outright that the job
                    ' is a single page.
                    If ToolStripcmbDocumentStyleOnPage.SelectedIndex = 0 Then
                        e.Graphics.DrawImage(TempStoreImage, TicketLeft, TicketTop, TicketWidth, TicketHeight)
                    Else
                        j = 0
                        Do While (RuningHeight <= OrigPageHeight)
                            Do While (RuningWidth <= OrigPageWidth)
                                e.Graphics.DrawImage(TempStoreImage, TicketLeft, TicketTop, TicketWidth, TicketHeight)
                                j += 1
                                TicketLeft = TicketLeft + TicketWidth + TicketHorizontalSpacing
                                RuningWidth = TicketLeft + TicketWidth
                            Loop

                            'This if statement handles any spacing issues based upon the spacing setting
                            'This if statement may print out more tickets than expected
                            If j = 0 Then
                                If RuningWidth >= OrigPageWidth Then
                                    e.Graphics.DrawImage(TempStoreImage, TicketLeft, TicketTop, TicketWidth, TicketHeight)
                                End If
                            End If
                            TicketTop = TicketTop + TicketHeight + TicketVerticalSpacing
                            RuningHeight = TicketTop + TicketHeight
                            TicketLeft = TicketHorizontalSpacing
                            RuningWidth = TicketWidth
                        Loop
                    End If
                    ' Without numbered tickets, everything fits on one page, so preview navigation
                    ' never asks for a second one.
                    e.HasMorePages = False
                End If
            End If
        Else
            ' Numbered-ticket path: each call prints one page and sets HasMorePages while tickets
            ' remain, so the framework calls the handler again for the next page.
            If PrintButtonClicked = False Then
                'If there are dynamic tags and where to start printing number(s) found
                ImageToPrint = False
                Do While (RuningHeight <= OrigPageHeight)
                    Do While (RuningWidth <= OrigPageWidth)
                        ' Checked before each draw, so the last page stops as soon as
                        ' TotalTicketsToPrint images have been used, even in the middle of a row.
                        If TotalTicketsToPrint = RuningTicketToPrint Then
                            Exit Do
                        End If
                        ' RuningTicketToPrint picks the file: a value of 3 loads Ticket3.Jpg. The
                        ' path is built with backslashes and then turned into forward slashes.
                        PrintTicketNumberImage = Image.FromFile((FlyerWorkingPath & "\PrintTickets\Ticket" & RuningTicketToPrint & ".Jpg").Replace("\", "/"))
                        e.Graphics.DrawImage(PrintTicketNumberImage, TicketLeft, TicketTop, TicketWidth, TicketHeight)
                        ' The ticket image is disposed straight after drawing, so only one ticket
                        ' file is open at a time.
                        PrintTicketNumberImage.Dispose()
                        Call GC.Collect()
                        RuningTicketToPrint += 1
                        ' With SingleDocInOnePage only one ticket goes on a page. Leaving the
                        ' inner loop here, and the outer loop below, ends the page after that
                        ' ticket.
                        If SingleDocInOnePage = True Then
                            Exit Do
                        Else
                            TicketLeft = TicketLeft + TicketWidth + TicketHorizontalSpacing
                            RuningWidth = TicketLeft + TicketWidth
                        End If
                    Loop
                    ' No ticket printed yet and the row already overflows means not even one
                    ' ticket fits. Leaving here keeps HasMorePages False, which ends the job.
                    If RuningTicketToPrint = 0 Then
                        If RuningWidth >= OrigPageWidth Then
                            Exit Sub
                        End If
                    End If
                    ' All tickets used: stop filling this page. The check below then leaves
                    ' HasMorePages False.
                    If TotalTicketsToPrint = RuningTicketToPrint Then
                        Exit Do
                    Else
                        If SingleDocInOnePage = True Then
                            Exit Do
                        Else
                            TicketTop = TicketTop + TicketHeight + TicketVerticalSpacing
                            RuningHeight = TicketTop + TicketHeight
                            TicketLeft = TicketHorizontalSpacing
                            RuningWidth = TicketWidth
                        End If
                    End If

                Loop
                If RuningTicketToPrint = 0 Then
                    If RuningHeight >= OrigPageHeight Or RuningWidth >= OrigPageWidth Then
                        Exit Sub
                    End If
                End If
                ' Tickets remain, so request another page and set the start position for it. The
                ' counter keeps its value, so the next page continues with the next file number.
                If TotalTicketsToPrint <> RuningTicketToPrint Then
                    e.HasMorePages = True
                    ' When a single centered ticket goes on each page, TicketLeft and TicketTop
                    ' keep their centered values. Only the running extents are reset, so the loops
                    ' run again on the next call.
                    If (SingleDocInOnePage = True) And (TsbtnCenteredAll.Checked) Then
                        RuningWidth = TicketWidth
                        RuningHeight = TicketHeight
                    Else
                        TicketTop = TicketVerticalSpacing
                        TicketLeft = TicketHorizontalSpacing
                        RuningWidth = TicketWidth
                        RuningHeight = TicketHeight
                    End If
                End If
                ' TotalPrintPage goes up once per page printed on this path, and the label shows
                ' it after the current-page number, which is set back to 1.
                TotalPrintPage += 1
                CurrentPrintPage = 1
                lblPrintPageCount.Text = LanguageKeyWords.strPageCountlbl & CurrentPrintPage & " / " & TotalPrintPage
            Else
                ' Same paging as the branch above for a print started from the menu button, but it
                ' does not update the page-count label.
                If PrintButtonClicked = True Then
                    'If there are dynamic tags and where to start printing number(s) found
                    Do While (RuningHeight <= OrigPageHeight)
                        Do While (RuningWidth <= OrigPageWidth)
                            If TotalTicketsToPrint = RuningTicketToPrint Then
                                Exit Do
                            End If
                            ' Loads the next numbered ticket file, as in the preview branch, and
                            ' disposes it after drawing.
                            DataMergeImage = Image.FromFile((FlyerWorkingPath & "\PrintTickets\Ticket" & RuningTicketToPrint & ".Jpg").Replace("\", "/"))
                            e.Graphics.DrawImage(DataMergeImage, TicketLeft, TicketTop, TicketWidth, TicketHeight)
                            DataMergeImage.Dispose()
                            RuningTicketToPrint += 1
                            If SingleDocInOnePage = True Then
                                Exit Do
                            Else
                                TicketLeft = TicketLeft + TicketWidth + TicketHorizontalSpacing
                                RuningWidth = TicketLeft + TicketWidth
                            End If
                        Loop
                        If RuningTicketToPrint = 0 Then
                            If RuningWidth >= OrigPageWidth Then
                                Exit Sub
                            End If
                        End If
                        If TotalTicketsToPrint = RuningTicketToPrint Then
                            Exit Do
                        Else
                            If SingleDocInOnePage = True Then
                                Exit Do
                            Else
                                TicketTop = TicketTop + TicketHeight + TicketVerticalSpacing
                                RuningHeight = TicketTop + TicketHeight
                                TicketLeft = TicketHorizontalSpacing
                                RuningWidth = TicketWidth
                            End If
                        End If

                    Loop
                    ' No ticket fits on the page even once, so the method returns without
                    ' requesting more pages.
                    If RuningTicketToPrint = 0 Then
                        If RuningHeight >= OrigPageHeight Or RuningWidth >= OrigPageWidth Then
                            Exit Sub
                        End If
                    End If
                    If TotalTicketsToPrint <> RuningTicketToPrint Then
                        e.HasMorePages = True
                        If (SingleDocInOnePage = True) And (TsbtnCenteredAll.Checked) Then
                            RuningWidth = TicketWidth
                            RuningHeight = TicketHeight
                        Else
                            TicketTop = TicketVerticalSpacing
                            TicketLeft = TicketHorizontalSpacing
                            RuningWidth = TicketWidth
                            RuningHeight = TicketHeight
                        End If
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Which format is written depends on the extension of the chosen file name, not on which
    ''' filter was selected.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Dim strImageExtension As String
        Dim doc As iTextSharp.text.Document
        ' In data mode the flyer is regenerated first, so Print\Flyer.Jpg and the label images
        ' match the current edits before any export reads them.
        If currentGroup = "grpData" Then
            GenerateFlyer()
        End If
        Try
            SaveFileDialog1.FileName = ""
            SaveFileDialog1.Title = "Save Template/Image File"
            SaveFileDialog1.Filter = "FLY - Template Files|*.fly|JPG - JPG/JPEG Format|*.jpg|GIF - GIF Format|*.gif|PNG - PNG Format|*.png|BMP - Windows Bitmap|*.bmp|TIF - Tagged Image File Format|*.tiff|PDF - Portable Document Format|*.pdf|HTML - Web Page|*.htm"
            ' FilterIndex is 1-based: 1 selects the .fly template filter and 2 the JPG filter.
            ' Data mode starts in the folder of the last saved template, preview mode in My
            ' Documents.
            If currentGroup = "grpData" Then
                SaveFileDialog1.FilterIndex = 1
                SaveFileDialog1.InitialDirectory = Path.GetDirectoryName(My.Settings.TemplatePath)
                SaveFileDialog1.FileName = strSelectedFlyerName & ".fly"
            ElseIf currentGroup = "grpPreview" Then
                SaveFileDialog1.FilterIndex = 2
                SaveFileDialog1.InitialDirectory = Environment.GetFolderPath(System.Environment.SpecialFolder.MyDocuments)
                SaveFileDialog1.FileName = strSelectedFlyerName
            End If
            If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                If SaveFileDialog1.FileName <> "" Then
                    SaveFileDialog1.OverwritePrompt = True
                    SaveFileDialog1.AddExtension = True
                    ' Extension includes the leading dot and is compared exactly, so only the
                    ' lowercase forms produced by the filter patterns match a branch.
                    strImageExtension = My.Computer.FileSystem.GetFileInfo(SaveFileDialog1.FileName).Extension
                    If strImageExtension = ".fly" Then
                        ' SaveFlyer gets the path with the extension cut off at its last dot. Only
                        ' when it reports success is the change flag cleared, and the name and
                        ' template path updated and stored in settings.
                        If SaveFlyer(SaveFileDialog1.FileName.Substring(0, SaveFileDialog1.FileName.LastIndexOf(".")), "My Flyer Project", TemplateWidth, TemplateHeight, "Flyer") Then
                            ChangeOccurred = False
                            strSelectedFlyerName = System.IO.Path.GetFileNameWithoutExtension(SaveFileDialog1.FileName)
                            lblCurrentFlyerName.Text = "[ " & strSelectedFlyerName & " ]"
                            My.Settings.TemplatePath = SaveFileDialog1.FileName
                            My.Settings.Save()
                        End If
                    ElseIf strImageExtension = ".pdf" Then
                        Cursor.Current = Cursors.WaitCursor
                        If currentGroup = "grpData" Then
                            Dim strPDFFile As String
                            Dim pdfImage As iTextSharp.text.Image
                            Dim rect As iTextSharp.text.Rectangle
                            Dim writer As iTextSharp.text.pdf.PdfWriter
                            strPDFFile = SaveFileDialog1.FileName
                            ' Single-page PDF: the page is TemplateWidth by TemplateHeight inches
                            ' at 72 points per inch. For example, 8.5 by 11 becomes 612 by 792
                            ' points, and the image is stretched to fill it with no margins.
                            pdfImage = DoGetImageFile(FlyerWorkingPath & "\Print\Flyer.Jpg")
                            rect = New iTextSharp.text.Rectangle(CSng(TemplateWidth * 72), CSng(TemplateHeight * 72))
                            pdfImage.ScaleAbsolute(CSng(TemplateWidth * 72), CSng(TemplateHeight * 72))
                            doc = New iTextSharp.text.Document(rect, 0, 0, 0, 0)
                            writer = iTextSharp.text.pdf.PdfWriter.GetInstance(doc, New FileStream(strPDFFile, FileMode.Create))
                            Try
                                doc.Open()
                                doc.Add(pdfImage)
                            Catch exA As Exception
                                MessageBox.Show(exA.Message, "Easy Flyer Creator", MessageBoxButtons.OK, MessageBoxIcon.Error)

                            Finally
                                ' Close runs even when Open or Add fails, so the output stream is
                                ' closed in both cases.
                                doc.Close()
                            End Try
                        Else
                            'Each page of the document is created and added to the PDF on a worker thread
                            Call ImagesFromPrintController()
                            Dim CreateFileWorker As New Threading.Thread(AddressOf Me.CreatePDF4MultiplePages)
                            CreateFileWorker.Start()
                        End If
                        Cursor.Current = Cursors.Default
                    ElseIf strImageExtension = ".jpg" Then
                        Dim myImageCodecInfo As ImageCodecInfo
                        Dim myEncoderParameters As EncoderParameters
                        Dim myEncoderParameter As EncoderParameter
                        Dim myEncoder As System.Drawing.Imaging.Encoder
                        ' Quality is set to 100 for the JPEG encoder, which gives the least
                        ' compression loss.
                        myImageCodecInfo = GetEncoderInfo("image/jpeg")
                        myEncoder = System.Drawing.Imaging.Encoder.Quality
                        myEncoderParameters = New EncoderParameters(1)
                        myEncoderParameter = New EncoderParameter(myEncoder, 100&)
                        myEncoderParameters.Param(0) = myEncoderParameter
                        TempStoreImage.Save(SaveFileDialog1.FileName, myImageCodecInfo, myEncoderParameters)
                    ElseIf strImageExtension = ".gif" Then
                        Dim myImageCodecInfo As ImageCodecInfo
                        Dim myEncoderParameters As EncoderParameters
                        Dim myEncoderParameter As EncoderParameter
                        Dim myEncoder As System.Drawing.Imaging.Encoder
                        myImageCodecInfo = GetEncoderInfo("image/gif")
                        myEncoder = System.Drawing.Imaging.Encoder.Quality
                        myEncoderParameters = New EncoderParameters(1)
                        myEncoderParameter = New EncoderParameter(myEncoder, 100&)
                        myEncoderParameters.Param(0) = myEncoderParameter
                        TempStoreImage.Save(SaveFileDialog1.FileName, myImageCodecInfo, myEncoderParameters)
                    ElseIf strImageExtension = ".bmp" Then
                        TempStoreImage.Save(SaveFileDialog1.FileName, ImageFormat.Bmp)
                    ElseIf strImageExtension = ".tiff" Then
                        Cursor.Current = Cursors.WaitCursor
                        If currentGroup = "grpData" Then
                            TempStoreImage.Save(SaveFileDialog1.FileName, ImageFormat.Tiff)
                        Else
                            'This part of the print to tiff function is repective to multiple portions in the document
                            'This is the area where each page gets created, saw and appended to the end
                            Call ImagesFromPrintController()
                            ' Same order as the PDF case: the preview pages are rendered first,
                            ' and the worker thread then writes them as a multi-page TIFF.
                            Dim CreateFileWorker As New Threading.Thread(AddressOf Me.CreateTiff4MultiplePages)
                            CreateFileWorker.Start()
                        End If
                        Cursor.Current = Cursors.Default
                    ElseIf strImageExtension = ".png" Then
                        TempStoreImage.Save(SaveFileDialog1.FileName, ImageFormat.Png)
                    ElseIf strImageExtension = ".htm" Then
                        Dim intTempFileWidth As Integer
                        Dim intTempFileHeight As Integer
                        Dim ImageToWeb As Bitmap
                        intTempFileWidth = TempStoreImage.Width
                        intTempFileHeight = TempStoreImage.Height
                        ' Web export caps the longer side at 800 pixels and keeps the aspect
                        ' ratio. For example, 1700 by 2200 gives ratio 2200/1700 ≈ 1.294, so
                        ' height is 800 and width is CInt(800/1.294) = 618. A square image larger
                        ' than 800 matches neither branch and keeps its full size.
                        Dim ratio = TempStoreImage.Width / TempStoreImage.Height
                        If intTempFileWidth > 800 Or intTempFileHeight > 800 Then
                            If intTempFileHeight > intTempFileWidth Then
                                ratio = TempStoreImage.Height / TempStoreImage.Width
                                intTempFileHeight = 800
                                intTempFileWidth = CInt(800 / ratio)
                            ElseIf intTempFileHeight < intTempFileWidth Then
                                intTempFileWidth = 800
                                intTempFileHeight = CInt(800 / ratio)
                            End If
                        End If
                        Dim TC As System.ComponentModel.TypeConverter = System.ComponentModel.TypeDescriptor.GetConverter(GetType(Bitmap))
                        ImageToWeb = New Bitmap(intTempFileWidth, intTempFileHeight)
                        Dim G As Graphics = Graphics.FromImage(ImageToWeb)

                        ' The pixels come from Print\Flyer.Jpg, scaled into the new bitmap, while
                        ' the target size was taken from TempStoreImage.
                        Dim UserCreateImage As Bitmap = CType(Image.FromFile((FlyerWorkingPath & "\Print\Flyer.Jpg").Replace("\", "/")), Bitmap)
                        G.DrawImage(UserCreateImage, New Rectangle(0, 0, ImageToWeb.Width, ImageToWeb.Height), 0, 0, UserCreateImage.Width, UserCreateImage.Height, GraphicsUnit.Pixel)
                        UserCreateImage.Dispose()
                        ' The bitmap is converted to bytes by its type converter and
                        ' Base64-encoded. The image is then embedded inline as a data URI, so the
                        ' page needs no separate image file.
                        Dim ImageString As String = Convert.ToBase64String(CType(TC.ConvertTo(ImageToWeb, GetType(Byte())), Byte()))
                        ImageToWeb = Nothing
                        Dim url As String = "  <HEAD> <TITLE>" & Path.GetFileNameWithoutExtension(SaveFileDialog1.FileName) & "</TITLE> </HEAD><BODY><CENTER> <IMG SRC=data:image/gif;base64," & ImageString.ToString() & " width='" & intTempFileWidth & "' height='" & intTempFileHeight & "'> </CENTER></BODY>"
                        Dim s As New StreamWriter(SaveFileDialog1.FileName)
                        s.Write(url)
                        s.Close()
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Easy Flyer Creator EFC370", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Runs on a worker thread started by btnSave_Click. Each preview page becomes one full-page
    ''' JPEG image in the PDF, in preview order.
    ''' </summary>
    Private Sub CreatePDF4MultiplePages()
        Dim strPDFFile As String
        Dim doc As iTextSharp.text.Document
        strPDFFile = SaveFileDialog1.FileName
        Dim PrintPages() As PreviewPageInfo = ppc.GetPreviewPageInfo
        ' Every PDF page takes the size of the first preview page. An empty preview list fails
        ' here. PhysicalSize is in hundredths of an inch and PDF units are points (1/72 inch).
        Dim document As iTextSharp.text.Rectangle = New iTextSharp.text.Rectangle(PrintPages(0).PhysicalSize.Width * 72 / 100, PrintPages(0).PhysicalSize.Height * 72 / 100)
        doc = New iTextSharp.text.Document(document, 0, 0, 0, 0)
        ' The file is created, or truncated if it exists, at the name chosen in the save dialog,
        ' which is read here on the worker thread.
        Dim writer = iTextSharp.text.pdf.PdfWriter.GetInstance(doc, New FileStream(strPDFFile, FileMode.Create))
        doc.Open()

        Dim CurPrintPage As Integer = 0
        'Initialize these graphic objects before the loop for better memory management
        Dim G As Graphics
        Do While (CurPrintPage <= PrintPages.Length - 1)
            Dim pageimage As Image = PrintPages(CurPrintPage).Image
            Dim itextImage As iTextSharp.text.Image
            ' The bitmap is PhysicalSize in pixels, so 850 by 1100 hundredths of an inch becomes
            ' 850 by 1100 pixels, which is 100 pixels per inch. The page image is stretched to
            ' fill it.
            Dim Imagecreation As Bitmap = New Bitmap(PrintPages(CurPrintPage).PhysicalSize.Width, PrintPages(CurPrintPage).PhysicalSize.Height)
            'Split this up instead of doing one line for better memory management
            G = Graphics.FromImage(Imagecreation)
            ' Clearing to white first means transparent parts of the preview image come out white
            ' in the JPEG.
            G.Clear(Color.White)
            G.DrawImage(pageimage, New Rectangle(0, 0, PrintPages(CurPrintPage).PhysicalSize.Width, PrintPages(CurPrintPage).PhysicalSize.Height), New Rectangle(0, 0, PrintPages(CurPrintPage).Image.Width, PrintPages(CurPrintPage).Image.Height), GraphicsUnit.Pixel)
            Dim jpeg As New MemoryStream()
            Imagecreation.Save(jpeg, ImageFormat.Jpeg)
            itextImage = iTextSharp.text.Image.GetInstance(jpeg.ToArray())
            ' The image is scaled to exactly the page size in points, matching the zero-margin
            ' document, so each image fills one page.
            itextImage.ScaleAbsolute(PrintPages(CurPrintPage).PhysicalSize.Width * 72 / 100, PrintPages(CurPrintPage).PhysicalSize.Height * 72 / 100)

            Try
                doc.Add(itextImage)
            Catch exA As Exception
                MessageBox.Show(exA.Message, "Easy Flyer Creator", MessageBoxButtons.OK, MessageBoxIcon.Error)

            Finally
                itextImage = Nothing
            End Try
            G.Dispose()
            Imagecreation.Dispose()
            ' Disposing the preview image here means the preview pages cannot be drawn again after
            ' export.
            pageimage.Dispose()
            CurPrintPage += 1
        Loop
        doc.Close()
    End Sub

    ''' <summary>
    ''' Runs on a worker thread. The first preview page is written before the loop and the rest
    ''' inside it, each flattened onto a white bitmap of its PhysicalSize in pixels.
    ''' </summary>
    Private Sub CreateTiff4MultiplePages()
        Dim b4merge As Image
        Dim PrintPages() As PreviewPageInfo = ppc.GetPreviewPageInfo
        b4merge = PrintPages(0).Image
        ' libgdiplus has no SaveAdd (and fails saving an image of several frames), so LibTiff.Net
        ' writes each page as a directory of its own, and Close finishes the file.
        Dim bAfterMerge As Bitmap = New Bitmap(PrintPages(0).PhysicalSize.Width, PrintPages(0).PhysicalSize.Height)
        Dim G As Graphics = Graphics.FromImage(bAfterMerge)
        G.Clear(Color.White)
        G.DrawImage(b4merge, New Rectangle(0, 0, PrintPages(0).PhysicalSize.Width, PrintPages(0).PhysicalSize.Height), New Rectangle(0, 0, PrintPages(0).Image.Width, PrintPages(0).Image.Height), GraphicsUnit.Pixel)
        ' Opening with "w" creates or replaces the file. Every AddTiffPage call then adds one page
        ' until Close.
        Dim tif As Tiff = Tiff.Open(SaveFileDialog1.FileName, "w")
        AddTiffPage(tif, bAfterMerge)

        Dim CurPrintPage As Integer = 1
        Dim pageImage As Image
        Do While (CurPrintPage <= PrintPages.Length - 1)
            pageImage = PrintPages(CurPrintPage).Image
            Dim bc As New Bitmap(PrintPages(CurPrintPage).PhysicalSize.Width, PrintPages(CurPrintPage).PhysicalSize.Height)

            Dim g1 As Graphics = Graphics.FromImage(bc)
            'Split this up instead of doing one line for better memory management
            g1.Clear(Color.White)

            g1.DrawImage(pageImage, New Rectangle(0, 0, PrintPages(CurPrintPage).PhysicalSize.Width, PrintPages(CurPrintPage).PhysicalSize.Height), New Rectangle(0, 0, PrintPages(CurPrintPage).Image.Width, PrintPages(CurPrintPage).Image.Height), GraphicsUnit.Pixel)
            AddTiffPage(tif, bc)
            g1.Dispose()
            bc.Dispose()
            pageImage.Dispose()
            CurPrintPage += 1
        Loop
        ' The file is complete only after Close. The first page's Graphics and source image are
        ' released after that.
        tif.Close()
        G.Dispose()
        b4merge.Dispose()
    End Sub

    ''' <summary>
    ''' Writes the page as the next page of the TIFF file, in 8-bit RGB.
    ''' </summary>
    Private Sub AddTiffPage(ByVal tif As Tiff, ByVal page As Bitmap)
        ' LockBits with Format24bppRgb gives three bytes per pixel whatever the bitmap's own
        ' format, which matches the 3 samples of 8 bits declared below.
        Dim bits As BitmapData = page.LockBits(New Rectangle(0, 0, page.Width, page.Height), ImageLockMode.ReadOnly, PixelFormat.Format24bppRgb)
        tif.SetField(TiffTag.IMAGEWIDTH, page.Width)
        tif.SetField(TiffTag.IMAGELENGTH, page.Height)
        tif.SetField(TiffTag.SAMPLESPERPIXEL, 3)
        tif.SetField(TiffTag.BITSPERSAMPLE, 8)
        tif.SetField(TiffTag.PHOTOMETRIC, Photometric.RGB)
        tif.SetField(TiffTag.PLANARCONFIG, PlanarConfig.CONTIG)
        tif.SetField(TiffTag.COMPRESSION, BitMiracle.LibTiff.Classic.Compression.LZW)
        ' One buffer is reused for every row. Stride can be larger than Width*3 because rows are
        ' padded to a multiple of 4 bytes. For example, width 850 gives 2550 data bytes and a
        ' stride of 2552, and only the first 2550 bytes are swapped.
        Dim row(bits.Stride - 1) As Byte
        For y As Integer = 0 To page.Height - 1
            Marshal.Copy(bits.Scan0 + y * bits.Stride, row, 0, bits.Stride)
            ' GDI+ keeps a pixel as blue, green, red and TIFF as red, green, blue.
            For x As Integer = 0 To page.Width * 3 - 1 Step 3
                Dim blue As Byte = row(x) : row(x) = row(x + 2) : row(x + 2) = blue
            Next
            tif.WriteScanline(row, y)
        Next
        page.UnlockBits(bits)
        ' WriteDirectory closes this page, so the next SetField calls describe a new page in the
        ' same file.
        tif.WriteDirectory()
    End Sub

    ''' <summary>
    ''' Returns the first installed encoder whose MIME type equals the argument exactly, for example
    ''' "image/jpeg" from the JPG branch.
    ''' </summary>
    Private Function GetEncoderInfo(ByVal mimeType As String) As ImageCodecInfo
        Dim j As Integer
        Dim encoders() As ImageCodecInfo
        encoders = ImageCodecInfo.GetImageEncoders()
        For j = 0 To encoders.Length
            If encoders(j).MimeType = mimeType Then
                Return encoders(j)
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Deletes and recreates the Print folder so no earlier output remains. A failure there is only
    ''' reported, and the merge into Print\Flyer.Jpg still runs.
    ''' </summary>
    Private Sub GenerateFlyer()
        Cursor.Current = Cursors.WaitCursor
        Try
            If Directory.Exists(FlyerWorkingPath & "\Print") Then
                Directory.Delete(FlyerWorkingPath & "\Print", True)
            End If
            Directory.CreateDirectory(FlyerWorkingPath & "\Print")
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Easy Flyer Creator EFC306", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        MergeTemplate(FlyerWorkingPath & "\Print\Flyer.Jpg")
        RefreshLabelControls()
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Redraws each label control from its stored settings and then restores the selection that was
    ''' active before.
    ''' </summary>
    Private Sub RefreshLabelControls()
        Try 'this makes sure that we do not generate an error if the labels have not been added yet
            If CurPicturebox IsNot Nothing Then
                'when we save them it needs to select all the rest of the items
                'in order to get the line around them so we need to know which one was the last one so we can reset the border line
                LastUsedPicturebox = CurPicturebox.Name
            End If
            For Each ctrl As Control In PicPrintShotcut.Controls
                ' Only controls whose name starts with "l", compared in lower case, are treated as
                ' labels. Their Tag must hold a String array, which is passed to SetControlValues.
                If ctrl.Name.ToLower.StartsWith("l") Then
                    Dim pic As PictureBoxEx = New PictureBoxEx()
                    pic = CType(ctrl, PictureBoxEx)
                    'set the control selected control
                    CurrentSelectedControl = ctrl
                    CurPicturebox = pic
                    Dim strTags() As String
                    strTags = CType(ctrl.Tag, String())
                    SetControlValues(strTags, "label")
                    CurPicturebox.Select()
                    Dim picEffects As PictureBoxEx = CType(ctrl, PictureBoxEx)
                    DrawTextEffectsImage(ctrl.Name, picEffects)
                    picEffects = Nothing
                    ' Each redrawn label gets a border here. The next loop removes the border from
                    ' every control again.
                    pic.BorderStyle = BorderStyle.FixedSingle
                    pic = Nothing
                End If
            Next
            ' Every control on PicPrintShotcut is cast to PictureBoxEx, so any other control type
            ' throws and lands in the catch below.
            For Each ctrl As Control In PicPrintShotcut.Controls
                Dim pic As PictureBoxEx
                pic = CType(ctrl, PictureBoxEx)
                pic.BorderStyle = BorderStyle.None
            Next
            If LastUsedPicturebox IsNot Nothing Then
                Dim pic As New PictureBoxEx()
                SelectedControlIndex = cboControls.SelectedIndex
                pic.Name = LastUsedPicturebox
                ' DynaClick gets a new PictureBoxEx with only Name set, so it is given the
                ' remembered name rather than the real control.
                DynaClick(pic, Nothing)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Easy Flyer Creator EFC301", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' The collection and DoEvents run on success and on failure, which lets the form
            ' repaint after the redraw.
            Call GC.Collect()
            Call Application.DoEvents()
        End Try
    End Sub

End Class
