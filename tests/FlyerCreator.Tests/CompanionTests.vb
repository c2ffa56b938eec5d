<Collection("Program")>
Public Class CompanionTests

    Private ReadOnly program As ProgramFolder

    Public Sub New(ByVal program As ProgramFolder)
        Me.program = program
    End Sub

    ''' <summary>Opens a shipped template in step 2 (Design), as Next does.</summary>
    Private Shared Function Design() As frmMain
        ' The pointer is kept off the page: Mono sends a removed item the moves queued for it.
        Cursor.Position = Point.Empty
        Dim main As frmMain = UI.Start()
        main.lstTemplateCategory.SelectedItem = "< Portrait >"
        UI.Raise(main, "btnNext_Click")
        Assert.True(main.grpData.Visible)
        Return main
    End Function

    ''' <summary>Back to step 1 from step 2 or 3.</summary>
    Private Shared Sub BackToStart(ByVal main As frmMain)
        Do Until main.grpLayout.Visible
            UI.Raise(main, "btnBack_Click")
        Loop
    End Sub

    Private Shared Function Items(ByVal main As frmMain, ByVal kind As String) As Control()
        Return main.PicPrintShotcut.Controls.Cast(Of Control).Where(Function(c) c.Tag(13) = kind).ToArray()
    End Function

    ''' <summary>xdotool on the test's display, for a companion the program waits on.</summary>
    Private Shared Sub Xdo(ByVal arguments As String)
        Using tool As Process = Process.Start(New ProcessStartInfo("xdotool", arguments) With {.UseShellExecute = False})
            If Not tool.WaitForExit(60000) Then tool.Kill()
        End Using
    End Sub

    <Fact>
    Public Sub ThePluginsLineBecomesAPictureItemAndADoubleClickRerunsIt()
        UI.Run(Sub()
                   Using dialogs As New Dialogs
                       Dim main As frmMain = Design()
                       Try
                           Dim driver As Task = Task.Run(Sub()
                                                             Xdo("search --sync --onlyvisible --name ^Text$ mousemove --window %1 110 9 click 1 sleep 0.5 type 12345")
                                                             Xdo("key Tab sleep 1 search --onlyvisible --name ^Apply$ mousemove --window %1 10 10 click 1 mousemove 0 0")
                                                         End Sub)
                           main.TSbtnPlugins.DropDownItems(3).PerformClick()
                           Assert.True(dialogs.Seen.Count = 0, String.Join(vbLf, dialogs.Seen))
                           driver.Wait()
                           Dim item As PictureBoxEx = Items(main, "Add Barcode").Single()
                           Dim picture As String = item.ImageLocation
                           Assert.Matches("^Picture\|Add Barcode\|Barcode[0-9_]+\.png\|300\|False\|English\|simpleBarcodes\|12345\|", item.Tag(14))
                           Assert.Equal(Path.Combine(program.WorkingPath, "CurrentFlyer", item.Tag(14).Split("|"c)(2)), picture.Replace("\", "/"))

                           ' Edit: the plugin gets the line back, shows it, and Apply gives a new picture.
                           Threading.Thread.Sleep(1000)
                           driver = Task.Run(Sub() Xdo("search --sync --onlyvisible --name ^Apply$ sleep 1 mousemove --window %1 10 10 click 1 mousemove 0 0"))
                           main.DynaDblClick(item, EventArgs.Empty)
                           driver.Wait()
                           Assert.NotEqual(picture, item.ImageLocation)
                           Assert.True(File.Exists(item.ImageLocation))
                           Assert.False(File.Exists(picture))
                           Assert.Empty(dialogs.Seen)
                       Finally
                           BackToStart(main)
                       End Try
                   End Using
               End Sub)
    End Sub

    ''' <summary>Picks the stand-in camera, captures a still and sends it.</summary>
    Private Shared Sub TakeStill()
        Xdo("search --sync --onlyvisible --name ""^Video Source :$"" mousemove --window %1 351 3 click 1 sleep 1 key Down Return sleep 1")
        Xdo("search --onlyvisible --name ^Capture$ mousemove --window %1 20 20 click 1 sleep 2")
        Xdo("search --onlyvisible --name ^Send$ mousemove --window %1 20 20 click 1 mousemove 0 0")
    End Sub

    <Fact>
    Public Sub TheCamerasStillIsAddedAndReplacesAPicture()
        UI.Run(Sub()
                   Using dialogs As New Dialogs
                       Dim main As frmMain = Design()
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
                           Next
                           Assert.Empty(dialogs.Seen)
                       Finally
                           BackToStart(main)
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
                       Dim main As frmMain = Design()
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
                           BackToStart(main)
                       End Try
                   End Using
               End Sub)
    End Sub

End Class
