<Collection("Program")>
Public Class ContentTests

    Private ReadOnly program As ProgramFolder

    Public Sub New(ByVal program As ProgramFolder)
        Me.program = program
    End Sub

    Private Shared Function Items(ByVal main As frmMain, ByVal kind As String) As Control()
        Return main.PicPrintShotcut.Controls.Cast(Of Control).Where(Function(c) c.Tag(13) = kind).ToArray()
    End Function

    ''' <summary>The copies Preview wrote, which must differ from each other.</summary>
    Private Function Copies() As String()
        Dim files As String() = Directory.GetFiles(Path.Combine(program.WorkingPath, "PrintTickets")).Select(AddressOf Path.GetFileName).OrderBy(Function(f) f).ToArray()
        Dim contents = files.Select(Function(f) Convert.ToBase64String(File.ReadAllBytes(Path.Combine(program.WorkingPath, "PrintTickets", f))))
        Assert.Equal(files.Length, contents.Distinct().Count())
        Return files
    End Function

    <Fact>
    Public Sub TicketNumbersAreNumberedOnePicturePerCopyOnPreview()
        UI.Run(Sub()
                   Using dialogs As New Dialogs
                       Dim main As frmMain = UI.Design("< Portrait >")
                       Try
                           dialogs.Answer = Sub(d)
                                                Dim ticket As dlgTicketNumber = TryCast(d, dlgTicketNumber)
                                                If ticket Is Nothing Then Exit Sub
                                                ticket.txtPrefix.Text = "No. "
                                                ticket.txtNumberPattern.Text = "000"
                                                ticket.txtStartNumber.Text = If(ticket.EditMode, "7", "5")
                                                ticket.txtIncrement.Text = "2"
                                                ticket.NumberOfCopiesNumericUpDown.Value = 3
                                                UI.Raise(ticket, "OK_Button_Click")
                                            End Sub
                           main.TSbtnPlugins.DropDownItems(0).PerformClick()
                           Dim item As Control = Items(main, "Ticket Number").Single()
                           Assert.Equal({"No. 005", "No. |000||5|2"}, {item.Tag(6), item.Tag(14)})
                           ' The dialog shown again is a dialog the first watch has already handled.
                           Using again As New Dialogs With {.Answer = dialogs.Answer}
                               main.DynaDblClick(item, EventArgs.Empty)
                           End Using
                           item = Items(main, "Ticket Number").Single()
                           Assert.Equal({"No. 007", "No. |000||7|2"}, {item.Tag(6), item.Tag(14)})

                           UI.Raise(main, "btnNext_Click")
                           Assert.True(main.grpPreview.Visible)
                           Assert.Equal({"Ticket0.Jpg", "Ticket1.Jpg", "Ticket2.Jpg"}, Copies())
                           Assert.Equal("No. 011", item.Tag(6))
                           UI.Raise(main, "btnBack_Click")

                           ' A ticket number on the page refuses a database field.
                           main.TSbtnPlugins.DropDownItems(1).PerformClick()
                           Assert.Equal("MessageBoxForm: " & String.Format(LanguageKeyWords.msgIfTicketAndNeedDB, Environment.NewLine), dialogs.Seen.Last())
                           Assert.Empty(Items(main, "Database Field"))
                       Finally
                           UI.BackToStart()
                       End Try
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub ACsvSourceIsMergedOnePicturePerTickedRecipientAndALaterVisitTakesAnotherList()
        Dim source As String = Path.Combine(program.Home, "guests.csv")
        File.WriteAllText(source, "Name,City" & vbLf & "Ann,Paris" & vbLf & "Bob,Rome" & vbLf & "Cy,""Oslo, NO""" & vbLf)
        Dim other As String = Path.Combine(program.Home, "guests.txt")
        File.WriteAllText(other, "Dan" & vbTab & "Lima" & vbLf & "Eve" & vbTab & "Kyiv" & vbLf)
        UI.Run(Sub()
                   Using dialogs As New Dialogs
                       Dim main As frmMain = UI.Design("< Portrait >")
                       Try
                           Dim wizard As dlgDynamicTextWizard = FlyerCreator.My.MyProject.Forms.dlgDynamicTextWizard
                           Dim recipients As frmMailMergeRecipients = FlyerCreator.My.MyProject.Forms.frmMailMergeRecipients
                           dialogs.Answer = Sub(d)
                                                If d Is wizard Then
                                                    UI.Raise(wizard, "btnBrowseOrChoose_Click")
                                                    Assert.Equal({"F1", "F2"}, wizard.lstBoxMergeFields.Items.Cast(Of String))
                                                    ' Every recipient is merged, and its tick shows it.
                                                    Assert.Equal(True, recipients.GrdMailMergeRecipients.Rows(1).Cells(0).FormattedValue)
                                                    ' The header line and Bob are left out.
                                                    recipients.GrdMailMergeRecipients.Rows(0).Cells(0).Value = 0
                                                    recipients.GrdMailMergeRecipients.Rows(2).Cells(0).Value = 0
                                                    UI.Raise(recipients, "OK_Button_Click")
                                                    wizard.lstBoxMergeFields.SelectedItem = "F2"
                                                    UI.Raise(wizard, "OK_Button_Click")
                                                ElseIf d.Text = wizard.DlgOpenDataFile.Title Then
                                                    wizard.DlgOpenDataFile.FileName = source
                                                    d.DialogResult = DialogResult.OK
                                                End If
                                            End Sub
                           main.AddNewToolStripMenuItem.DropDownItems(1).PerformClick()
                           Assert.True(Items(main, "Database Field").Length = 1, String.Join(vbLf, dialogs.Seen))
                           Dim item As Control = Items(main, "Database Field").Single()
                           Assert.Equal({"<<F2>>", source & "|" & program.Home & "|F2"}, {item.Tag(6), item.Tag(14)})

                           ' A database field on the page refuses a ticket number.
                           main.TSbtnPlugins.DropDownItems(0).PerformClick()
                           Assert.Equal("MessageBoxForm: " & String.Format(LanguageKeyWords.msgIfDBAndNeedTicket, Environment.NewLine), dialogs.Seen.Last())
                           Assert.Empty(Items(main, "Ticket Number"))

                           UI.Raise(main, "btnNext_Click")
                           Assert.Equal({"Ann", "Cy"}, dtRecipientsCopy.Rows.Cast(Of DataRow).Select(Function(r) r(0)))
                           Assert.Equal({"Ticket0.Jpg", "Ticket1.Jpg"}, Copies().Take(2))
                           UI.Raise(main, "btnBack_Click")
                           Assert.Equal("<<F2>>", item.Tag(6))

                           ' Another list on a later visit comes in a recipients window of its own, every row ticked.
                           dialogs.Answer = Sub(d)
                                                If d Is wizard Then
                                                    UI.Raise(wizard, "btnBrowseOrChoose_Click")
                                                    recipients = FlyerCreator.My.MyProject.Forms.frmMailMergeRecipients
                                                    Assert.Equal(3, recipients.GrdMailMergeRecipients.Columns.Count)
                                                    Assert.All(recipients.GrdMailMergeRecipients.Rows.Cast(Of DataGridViewRow), Sub(r) Assert.Equal(True, r.Cells(0).FormattedValue))
                                                    UI.Raise(recipients, "OK_Button_Click")
                                                    UI.Raise(wizard, "OK_Button_Click")
                                                ElseIf d.Text = wizard.DlgOpenDataFile.Title Then
                                                    wizard.DlgOpenDataFile.FileName = other
                                                    d.DialogResult = DialogResult.OK
                                                End If
                                            End Sub
                           main.AddNewToolStripMenuItem.DropDownItems(1).PerformClick()
                           Assert.True(Items(main, "Database Field").Length = 1, String.Join(vbLf, dialogs.Seen))
                           UI.Raise(main, "btnNext_Click")
                           Assert.Equal({"Dan", "Eve"}, dtRecipientsCopy.Rows.Cast(Of DataRow).Select(Function(r) r(0)))
                       Finally
                           UI.BackToStart()
                       End Try
                   End Using
               End Sub)
    End Sub
    <Fact>
    Public Sub APluginLineOfATextKindBecomesATextItem()
        Dim plugin As String = Path.Combine(Application.StartupPath, "Plugins", "slogan.sh")
        File.WriteAllText(plugin, "#!/bin/sh" & vbLf & "echo ""Text|Add Slogan|Big Sale|$1""" & vbLf)
        Process.Start("chmod", "+x """ & plugin & """").WaitForExit()
        Try
            UI.Run(Sub()
                       Dim main As frmMain = UI.Design("< Portrait >")
                       Try
                           UI.Raise(main, "PluginSelect", New ToolStripMenuItem("Add Slogan") With {.Tag = "Add Slogan", .AccessibleDescription = "slogan.sh"})
                           Dim item As Control = Items(main, "Add Slogan").Single()
                           Assert.StartsWith("label", item.Name)
                           Assert.Equal({"Big Sale", "Text|Add Slogan|Big Sale||||300|False|English" & vbLf}, {item.Tag(6), item.Tag(14)})
                       Finally
                           UI.BackToStart()
                       End Try
                   End Sub)
        Finally
            File.Delete(plugin)
        End Try
    End Sub

    <Fact>
    Public Sub AnOldTemplateOnTheCommandLineIsConvertedAndLoaded()
        ' An old template: a zip of 1.xml (dsAlbumPage) with a background and one picture, and their files.
        Dim home As String = Directory.CreateDirectory(Path.Combine(program.Home, "old")).FullName
        Dim old As String = Path.Combine(home, "Old Party.fly")
        Using zip As New Compression.ZipArchive(File.Create(old), Compression.ZipArchiveMode.Create)
            Using xml As New StreamWriter(zip.CreateEntry("1.xml").Open())
                xml.Write("<dsAlbumPage xmlns=""http://tempuri.org/dsAlbumPage.xsd"">" &
                          "<tblAlbumPage><objName>BGImage</objName><objImagePath>bg.png</objImagePath><objTemplateSize>8.5X11</objTemplateSize><objTemplateZoomFactor>1</objTemplateZoomFactor></tblAlbumPage>" &
                          "<tblAlbumPage><objName>pictureBox1</objName><objImagePath>p1.png</objImagePath><objXLoc>10</objXLoc><objYLoc>20</objYLoc><objWidth>40</objWidth><objHeight>30</objHeight><objAngle>0</objAngle><objOutline>0</objOutline><objOutlineColor>Black</objOutlineColor><objShadow>0</objShadow><objShadowColor>Black</objShadowColor><objShadowDirection>1</objShadowDirection></tblAlbumPage></dsAlbumPage>")
            End Using
            For Each picture In {"bg.png", "p1.png"}
                Using bmp As New Bitmap(40, 30), png As Stream = zip.CreateEntry(picture).Open()
                    bmp.Save(png, Imaging.ImageFormat.Png)
                End Using
            Next
        End Using
        ' The converter runs beside the program, so the program runs from its own folder here.
        Using display As New OwnDisplay()
            Dim running As Process = Nothing
            Try
                ' The translate prompt is answered Yes until the converted file is there (the program
                ' is started again should its display not take it yet).
                Dim converted As String = Path.Combine(home, "Old Party_v3.fly")
                Dim loaded As String = Path.Combine(home, "Easy Flyer Creator", "CurrentFlyer", "p1.png")
                For attempt = 1 To 60
                    If File.Exists(converted) Then Exit For
                    If running Is Nothing OrElse running.HasExited Then running = display.StartProgram(Path.Combine(program.Built, "FlyerCreator.exe"), home, """" & old & """")
                    display.Xdotool("search --onlyvisible --name ^Yes$ mousemove --window %1 5 5 click 1")
                    Threading.Thread.Sleep(1000)
                Next
                For attempt = 1 To 30
                    If File.Exists(loaded) Then Exit For
                    Threading.Thread.Sleep(1000)
                Next
                Dim page As New DataSet
                page.ReadXml(converted)
                Assert.Equal("pictureBox1", page.Tables("Image").Rows(0)("ControlName"))
                Assert.True(File.Exists(loaded))
            Finally
                If running IsNot Nothing AndAlso Not running.HasExited Then running.Kill()
            End Try
        End Using
    End Sub

    ''' <summary>xdotool on the test's display, for a companion the program waits on.</summary>
    Private Shared Sub Xdo(ByVal arguments As String)
        Using tool As Process = Process.Start(New ProcessStartInfo("xdotool", arguments) With {.UseShellExecute = False})
            If Not tool.WaitForExit(60000) Then tool.Kill()
        End Using
    End Sub

    ''' <summary>
    ''' Adds an item with the plugin at this Plugins menu index (typing text into it first, if any),
    ''' checks its line and picture, then re-runs it by a double-click and checks the picture replaced.
    ''' </summary>
    Private Sub RoundTrip(ByVal main As frmMain, ByVal index As Integer, ByVal kind As String, ByVal line As String, ByVal text As String)
        Dim driver As Task = Task.Run(Sub()
                                          If text <> "" Then Xdo("search --sync --onlyvisible --name ^Text$ mousemove --window %1 110 9 click 1 sleep 0.5 type " & text)
                                          If text <> "" Then Xdo("key Tab sleep 1")
                                          Xdo("search --sync --onlyvisible --name ^Apply$ sleep 1 mousemove --window %1 10 10 click 1 mousemove 0 0")
                                      End Sub)
        main.TSbtnPlugins.DropDownItems(index).PerformClick()
        driver.Wait()
        Dim item As PictureBoxEx = Items(main, kind).Single()
        Dim picture As String = item.ImageLocation
        Assert.Matches(line, item.Tag(14))
        Assert.Equal(Path.Combine(program.WorkingPath, "CurrentFlyer", item.Tag(14).Split("|"c)(2)), picture.Replace("\", "/"))

        ' Edit: the plugin gets the line back, shows it, and Apply gives a new picture.
        Threading.Thread.Sleep(1000)
        driver = Task.Run(Sub() Xdo("search --sync --onlyvisible --name ^Apply$ sleep 1 mousemove --window %1 10 10 click 1 mousemove 0 0"))
        main.DynaDblClick(item, EventArgs.Empty)
        driver.Wait()
        Assert.NotEqual(picture, item.ImageLocation)
        Assert.True(File.Exists(item.ImageLocation))
        Assert.False(File.Exists(picture))
    End Sub

    <Fact>
    Public Sub ThePluginsLineBecomesAPictureItemAndADoubleClickRerunsIt()
        UI.Run(Sub()
                   Using dialogs As New Dialogs
                       Dim main As frmMain = UI.Design("< Portrait >")
                       Try
                           RoundTrip(main, 3, "Add Barcode", "^Picture\|Add Barcode\|Barcode[0-9_]+\.png\|300\|False\|English\|simpleBarcodes\|12345\|", "12345")
                           RoundTrip(main, 2, "Add Maps", "^Picture\|Add Maps\|Map_[0-9_]+\.jpg\|300\|True\|English\|", "")
                           Assert.Empty(dialogs.Seen)
                       Finally
                           UI.BackToStart()
                       End Try
                   End Using
               End Sub)
    End Sub

    ''' <summary>Picks the stand-in camera, captures a still and sends it.</summary>
    Private Shared Sub TakeStill()
        Xdo("search --sync --onlyvisible --name ""^Video Source :$"" mousemove --window %1 150 5 click 1 sleep 1 key Down Return sleep 1")
        Xdo("search --onlyvisible --name ^Capture$ mousemove --window %1 20 20 click 1 sleep 2")
        Xdo("search --onlyvisible --name ^Send$ mousemove --window %1 20 20 click 1 mousemove 0 0")
    End Sub

    <Fact>
    Public Sub TheCamerasStillIsAddedAndReplacesAPicture()
        UI.Run(Sub()
                   Using dialogs As New Dialogs
                       Dim main As frmMain = UI.Design("< Portrait >")
                       Try
                           Dim driver As Task = Task.Run(AddressOf TakeStill)
                           UI.Raise(main, "btnAddImageFromCamera_Click")
                           Assert.True(dialogs.Seen.Count = 0, String.Join(vbLf, dialogs.Seen))
                           driver.Wait()
                           Dim still As PictureBoxEx = Items(main, "Picture").Single(Function(c) c.Tag(12) = "camera")
                           Assert.Equal(New Size(640, 480), Image.FromFile(still.ImageLocation.Replace("\", "/")).Size)

                           ' A .png picture takes the still in its own file, another kind from a .png beside it.
                           Dim jpeg As String = Path.Combine(program.Home, "photo.jpg")
                           Using photo As New Bitmap(50, 40)
                               photo.Save(jpeg, Imaging.ImageFormat.Jpeg)
                           End Using
                           main.AddPicture(jpeg, False)
                           Dim pictures = Items(main, "Picture").Where(Function(c) c IsNot still).GroupBy(Function(c) CType(c, PictureBoxEx).ImageLocation.EndsWith(".png")).Select(Function(g) CType(g.First(), PictureBoxEx)).ToArray()
                           Assert.Equal(2, pictures.Length)
                           For Each picture As PictureBoxEx In pictures
                               main.DynaClick(picture, EventArgs.Empty)
                               driver = Task.Run(AddressOf TakeStill)
                               main.AddImageFromcamera.PerformClick()
                               driver.Wait()
                               Assert.Equal(New Size(640, 480), picture.Image.Size)
                               Assert.True(File.Exists(picture.ImageLocation.Replace("\", "/")))
                           Next
                           Assert.Empty(dialogs.Seen)
                       Finally
                           UI.BackToStart()
                       End Try
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub AVideoDroppedOnThePageAddsThePlayersFrame()
        Dim clip As String = Path.Combine(program.Home, "clip.avi")
        Process.Start(New ProcessStartInfo("ffmpeg", "-loglevel error -f lavfi -i testsrc=duration=5:size=320x240:rate=10 """ & clip & """") With {.UseShellExecute = False}).WaitForExit()
        UI.Run(Sub()
                   Using dialogs As New Dialogs
                       Dim main As frmMain = UI.Design("< Portrait >")
                       Try
                           Dim driver As Task = Task.Run(Sub()
                                                             Xdo("search --sync --onlyvisible --name ""^Video Player"" sleep 1.5")
                                                             Xdo("search --onlyvisible --name ^Pause$ mousemove --window %1 5 5 click 1 sleep 0.5")
                                                             Xdo("search --onlyvisible --name ^Capture$ mousemove --window %1 5 5 click 1 mousemove 0 0")
                                                         End Sub)
                           UI.Raise(main, "PicPrintShotcut_DragDrop", main.PicPrintShotcut, New DragEventArgs(New DataObject(DataFormats.FileDrop, {clip}), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy))
                           Assert.True(dialogs.Seen.Count = 0, String.Join(vbLf, dialogs.Seen))
                           driver.Wait()
                           Dim frame As PictureBoxEx = Items(main, "Picture").Single(Function(c) c.Tag(12) = "Player")
                           Assert.Equal(New Size(640, 480), Image.FromFile(frame.ImageLocation.Replace("\", "/")).Size)
                           Assert.Empty(dialogs.Seen)
                       Finally
                           UI.BackToStart()
                       End Try
                   End Using
               End Sub)
    End Sub

End Class
