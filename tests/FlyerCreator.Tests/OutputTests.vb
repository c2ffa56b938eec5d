Imports System.Drawing.Imaging
Imports System.Drawing.Printing

''' <summary>
''' Step 3 (Preview) and the output jobs. A user of this build is unregistered, so Print, Save, Email
''' and Upload are disabled: each test runs what the enabled button runs, on a flyer the program built.
''' </summary>
<Collection("Program")>
Public Class OutputTests

    Private ReadOnly program As ProgramFolder
    ''' <summary>Where the virtual printer (cups-pdf) writes what it prints.</summary>
    Private Shared ReadOnly PrintedFolder As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")

    Public Sub New(ByVal program As ProgramFolder)
        Me.program = program
    End Sub

    ''' <summary>
    ''' Runs the Save button's handler with this file chosen in its dialog.
    ''' </summary>
    Private Shared Sub SaveAs(ByVal main As frmMain, ByVal dialogs As Dialogs, ByVal file As String)
        ' Mono's file dialog takes the name typed in its name box when Save is pressed.
        dialogs.Answer = Sub(d)
                             If d.GetType().Name = "MessageBoxForm" Then Exit Sub
                             UI.Descendants(d).OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = file
                             d.AcceptButton.PerformClick()
                         End Sub
        UI.Raise(main, "btnSave_Click")
        dialogs.Answer = Nothing
    End Sub

    Private Shared Function PdfPages(ByVal file As String) As Integer
        Dim reader As New iTextSharp.text.pdf.PdfReader(file)
        PdfPages = reader.NumberOfPages
        reader.Close()
    End Function

    ''' <summary>
    ''' Runs the print on the UI thread and returns the page count of the PDF the printer writes
    ''' (it writes every job under one name, so the print is told by its time).
    ''' </summary>
    Private Shared Function PrintedPages(ByVal print As Action) As Integer
        Dim since As Date = Date.UtcNow
        UI.Run(print)
        For attempt = 1 To 600
            Dim printed As String = If(Directory.Exists(PrintedFolder), Directory.GetFiles(PrintedFolder).FirstOrDefault(Function(f) File.GetLastWriteTimeUtc(f) >= since), Nothing)
            If printed IsNot Nothing Then
                Try
                    PrintedPages = PdfPages(printed)
                    File.Delete(printed)
                    Exit Function
                Catch ex As Exception When attempt < 600
                End Try
            End If
            Threading.Thread.Sleep(100)
        Next
        Throw New TimeoutException("The printer wrote nothing.")
    End Function

    ''' <summary>
    ''' The preview as the control paints it.
    ''' </summary>
    Private Shared Function Shown(ByVal preview As Control) As Byte()
        Using picture As New Bitmap(preview.Width, preview.Height)
            preview.DrawToBitmap(picture, New Rectangle(Point.Empty, picture.Size))
            Dim png As New MemoryStream()
            picture.Save(png, ImageFormat.Png)
            Return png.ToArray()
        End Using
    End Function

    ''' <summary>
    ''' Reads a file that Save in the preview writes on a worker thread, which the program does not
    ''' wait for, until it reads as expected or 60 s pass; gives what it read last.
    ''' </summary>
    Private Shared Function Exported(Of T)(ByVal file As String, ByVal read As Func(Of String, T), ByVal expected As T) As T
        For attempt = 1 To 600
            Try
                Exported = read(file)
                If Exported.Equals(expected) Then Exit Function
            Catch ex As Exception When attempt < 600
            End Try
            Threading.Thread.Sleep(100)
        Next
    End Function

    ''' <summary>
    ''' Print's handler with its print dialog confirmed.
    ''' </summary>
    Private Shared Sub Print(ByVal main As frmMain)
        ' Pressed once the preview shows, as by a user: drawing it runs the same page handler.
        UI.Settle()
        Using dialogs As New Dialogs With {.Answer = Sub(d) d.DialogResult = DialogResult.OK}
            UI.Raise(main, "btnPrint_Click")
            Assert.True(dialogs.Seen.Count = 1, String.Join(vbLf, dialogs.Seen))
        End Using
    End Sub

    <Fact>
    Public Sub PreviewShowsTheFlyerOnTheDefaultPrintersPaperAndPrintsIt()
        Dim main As frmMain = Nothing
        Try
            Dim pages As Integer = PrintedPages(Sub()
                                                    Using dialogs As New Dialogs
                                                        main = UI.Design("Landscape")
                                                        ' The preview keeps the page's size where the printer names it alike.
                                                        main.CmbUpdatePageSize.SelectedItem = "A4"
                                                        UI.Raise(main, "btnNext_Click")
                                                        UI.Settle()
                                                        Assert.True(main.grpPreview.Visible)
                                                        Assert.Equal(New PrinterSettings().PrinterName, main.ToolStripCmbPrinters.Text)
                                                        Assert.Equal("A4", main.ToolStripCmbPageSizes.Text)
                                                        Assert.True(main.TSbtnLandscape.Checked)
                                                        Assert.Equal(0, main.ToolStripcmbDocumentStyleOnPage.SelectedIndex)
                                                        ' The preview follows a change of its settings.
                                                        Dim first As Byte() = Shown(main.PrintPreviewControl1)
                                                        main.TStxtLeftMargin.Text = "1"
                                                        UI.Raise(main, "ToolStriptxtHorizontalSpacingORLeftMargin_Leave")
                                                        Assert.NotEqual(first, Shown(main.PrintPreviewControl1))
                                                        ' A preview that fails to render says so in a message box.
                                                        Assert.True(dialogs.Seen.Count = 0, String.Join(vbLf, dialogs.Seen))
                                                    End Using
                                                    Print(main)
                                                End Sub)
            Assert.Equal(1, pages)
        Finally
            UI.Run(AddressOf UI.BackToStart)
        End Try
    End Sub

    <Fact>
    Public Sub APreviewAfterBackAndAResizeInDesignShowsThePage()
        UI.Run(Sub()
                   Using dialogs As New Dialogs
                       Dim main As frmMain = UI.Design("Landscape")
                       Try
                           UI.Raise(main, "btnNext_Click")
                           UI.Settle()
                           UI.Raise(main, "btnBack_Click")
                           main.mnuMaximize.PerformClick()
                           UI.Settle()
                           UI.Raise(main, "btnNext_Click")
                           UI.Settle()
                           ' A preview that fails to paint says so in a message box.
                           Assert.True(dialogs.Seen.Count = 0, String.Join(vbLf, dialogs.Seen))
                       Finally
                           main.mnuMaximize.PerformClick()
                           UI.BackToStart()
                       End Try
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub TicketsPrintOnePerPageOrSeveralOnAPage()
        Dim main As frmMain = Nothing
        Try
            Dim several As Integer = PrintedPages(Sub()
                                                      Using dialogs As New Dialogs
                                                          main = UI.Design("Landscape")
                                                          main.CmbUpdatePageSize.SelectedItem = "A7"
                                                          dialogs.Answer = Sub(d)
                                                                               Dim ticket As dlgTicketNumber = TryCast(d, dlgTicketNumber)
                                                                               If ticket Is Nothing Then Exit Sub
                                                                               ticket.txtPrefix.Text = "No. "
                                                                               ticket.txtNumberPattern.Text = "000"
                                                                               ticket.txtStartNumber.Text = "1"
                                                                               ticket.txtIncrement.Text = "1"
                                                                               ticket.NumberOfCopiesNumericUpDown.Value = 6
                                                                               UI.Raise(ticket, "OK_Button_Click")
                                                                           End Sub
                                                          UI.Raise(main, "btnAddTicketNumber_Click")
                                                          UI.Raise(main, "btnNext_Click")
                                                          ' The printer has no A7: the user picks its paper in the preview.
                                                          main.ToolStripCmbPageSizes.SelectedItem = "A4"
                                                          Assert.True(dialogs.Seen.Count = 1, String.Join(vbLf, dialogs.Seen))
                                                      End Using
                                                      Assert.Equal(6, Directory.GetFiles(Path.Combine(program.WorkingPath, "PrintTickets")).Length)
                                                      Assert.Equal(1, main.ToolStripcmbDocumentStyleOnPage.SelectedIndex)
                                                      Print(main)
                                                  End Sub)
            ' Four A7 tickets fit on a page of A4.
            Assert.Equal(2, several)
            Dim onePerPage As Integer = PrintedPages(Sub()
                                                     main.ToolStripcmbDocumentStyleOnPage.SelectedIndex = 0
                                                     Print(main)
                                                 End Sub)
            Assert.Equal(6, onePerPage)
            ' Save in the preview writes every page, on the preview's paper.
            Dim file As String = Path.Combine(Directory.CreateDirectory(Path.Combine(program.Home, "exports")).FullName, "Tickets")
            Dim save As Action(Of String) = Sub(extension) UI.Run(Sub()
                                                                       Using dialogs As New Dialogs
                                                                           main.ToolStripCmbPageSizes.SelectedItem = "US Letter"
                                                                           SaveAs(main, dialogs, file & extension)
                                                                           Assert.True(dialogs.Seen.Count = 1, String.Join(vbLf, dialogs.Seen))
                                                                       End Using
                                                                   End Sub)
            save(".tiff")
            Assert.Equal(6, Exported(file & ".tiff", Function(f) Image.FromFile(f).GetFrameCount(FrameDimension.Page), 6))
            save(".pdf")
            Assert.Equal(6, Exported(file & ".pdf", AddressOf PdfPages, 6))
            Dim letter As iTextSharp.text.Rectangle = New iTextSharp.text.pdf.PdfReader(file & ".pdf").GetPageSize(6)
            Assert.Equal({612.0F, 792.0F}, {letter.Width, letter.Height}.OrderBy(Function(side) side))
        Finally
            UI.Run(AddressOf UI.BackToStart)
        End Try
    End Sub

    <Fact>
    Public Sub SavedFlyerReopensAsTheSamePage()
        ' A dot in a folder name must not cut the file name.
        Dim file As String = Path.Combine(Directory.CreateDirectory(Path.Combine(program.Home, "ann.lee")).FullName, "My Flyer.fly")
        Try
            UI.Run(Sub()
                       Using dialogs As New Dialogs
                           Dim main As frmMain = UI.Design("Landscape")
                           Dim page As Func(Of String()) = Function() main.PicPrintShotcut.Controls.Cast(Of Control).Select(Function(c) c.Name & c.Bounds.ToString()).ToArray()
                           Dim saved As String() = page()
                           SaveAs(main, dialogs, file)
                           Assert.True(IO.File.Exists(file), String.Join(vbLf, dialogs.Seen))
                           UI.BackToStart()
                           main.GetType().GetField("strCommand", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).SetValue(main, file)
                           UI.Raise(main, "btnNext_Click")
                           Assert.Equal("[ My Flyer ]", main.lblCurrentFlyerName.Text)
                           Assert.Equal(saved, page())
                           Assert.True(dialogs.Seen.Count = 1, String.Join(vbLf, dialogs.Seen))
                       End Using
                   End Sub)
        Finally
            UI.Run(AddressOf UI.BackToStart)
        End Try
    End Sub

    <Fact>
    Public Sub ExportsEachFormatFromDesign()
        Dim folder As String = Directory.CreateDirectory(Path.Combine(program.Home, "exports")).FullName
        Try
            UI.Run(Sub()
                       Using dialogs As New Dialogs
                           Dim main As frmMain = UI.Design("Landscape")
                           For Each extension In {".jpg", ".gif", ".png", ".bmp", ".tiff"}
                               SaveAs(main, dialogs, Path.Combine(folder, "Flyer" & extension))
                               Assert.True(File.Exists(Path.Combine(folder, "Flyer" & extension)), String.Join(vbLf, dialogs.Seen))
                               Using exported As Image = Image.FromFile(Path.Combine(folder, "Flyer" & extension))
                                   Assert.Equal(New Size(3300, 2550), exported.Size)
                               End Using
                           Next
                           SaveAs(main, dialogs, Path.Combine(folder, "Flyer.htm"))
                           Dim page As String = File.ReadAllText(Path.Combine(folder, "Flyer.htm"))
                           Dim data As String = page.Split({"base64,"}, StringSplitOptions.None)(1).Split(" "c)(0)
                           Using inline As Image = Image.FromStream(New MemoryStream(Convert.FromBase64String(data)))
                               Assert.Equal(New Size(800, 618), inline.Size)
                           End Using
                           SaveAs(main, dialogs, Path.Combine(folder, "Flyer.pdf"))
                           Assert.True(File.Exists(Path.Combine(folder, "Flyer.pdf")), String.Join(vbLf, dialogs.Seen))
                           Assert.Equal(1, PdfPages(Path.Combine(folder, "Flyer.pdf")))
                           Assert.True(Not dialogs.Seen.Any(Function(s) s.StartsWith("MessageBoxForm")), String.Join(vbLf, dialogs.Seen))
                       End Using
                   End Sub)
        Finally
            UI.Run(AddressOf UI.BackToStart)
        End Try
    End Sub

    <Fact>
    Public Sub EmailComposesTheMessageWithTheFlyerAttached()
        Try
            UI.Run(Sub()
                       Using dialogs As New Dialogs
                           UI.Raise(UI.Design("Landscape"), "btnEmail_Click")
                           Assert.True(dialogs.Seen.Count = 0, String.Join(vbLf, dialogs.Seen))
                       End Using
                   End Sub)
        Finally
            UI.Run(AddressOf UI.BackToStart)
        End Try
        Dim message As String = File.ReadAllText(Path.Combine(program.Home, "Outlook", "Message.txt"))
        Assert.Contains("To: someone@somewhere.com", message)
        Assert.Contains("Subject: Flyer", message)
        Assert.Contains("<img src='cid:Flyer.jpg' width='800' height='618'>", message)
        Dim attached As String = message.Split({"Attachments: "}, StringSplitOptions.None)(1).Split(CChar(vbCr), CChar(vbLf))(0)
        Using flyer As Image = Image.FromStream(File.OpenRead(attached))
            Assert.Equal(New Size(3300, 2550), flyer.Size)
        End Using
    End Sub

    <Fact>
    Public Sub UploadPutsTheFlyerOnTheFtpServer()
        Dim served As String = Directory.CreateDirectory(Path.Combine(program.Home, "ftp")).FullName
        Dim free As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        free.Start()
        Dim port As Integer = CType(free.LocalEndpoint, Net.IPEndPoint).Port
        free.Stop()
        Dim server As Process = Process.Start(New ProcessStartInfo("/usr/bin/python3", "-m pyftpdlib -i 127.0.0.1 -p " & port & " -w -d """ & served & """ -u ann -P secret") With {.UseShellExecute = False, .RedirectStandardError = True})
        Try
            server.StandardError.ReadLine()
            UI.Run(Sub()
                       Using dialogs As New Dialogs
                           UI.Raise(UI.Design("Landscape"), "btnUpload_Click")
                           Dim ftp As frmFTP = FlyerCreator.My.MyProject.Forms.frmFTP
                           Assert.Equal("Party Banner.jpg", ftp.txtFileName.Text)
                           ftp.txtFTPServer.Text = "127.0.0.1:" & port
                           ftp.txtUserName.Text = "ann"
                           ftp.txtPassword.Text = "secret"
                           ftp.chkSavePassword.Checked = True
                           UI.Raise(ftp, "btnUpload_Click")
                           Assert.Equal({"MessageBoxForm: " & LanguageKeyWords.msgUploadedSuccessfully}, dialogs.Seen)
                           Assert.Equal("ftp://127.0.0.1:" & port, FlyerCreator.My.Settings.FTPServer)
                           Assert.Equal("secret", ftp.TripleDESDecode(FlyerCreator.My.Settings.Password, "efcFTPpassword"))
                       End Using
                   End Sub)
            Assert.Equal(File.ReadAllBytes(Path.Combine(program.WorkingPath, "Print", "Flyer.Jpg")), File.ReadAllBytes(Path.Combine(served, "Party Banner.jpg")))
        Finally
            server.Kill()
            FlyerCreator.My.Settings.Reset()
            UI.Run(AddressOf UI.BackToStart)
        End Try
    End Sub

End Class
