Imports System.Reflection
Imports NativeCodeHelpers

''' <summary>
''' Step 2 (Design): each job through frmMain's own handlers on a shipped template, back on step 1
''' after each test.
''' </summary>
<Collection("Program")>
Public Class DesignTests

    Private ReadOnly program As ProgramFolder

    Public Sub New(ByVal program As ProgramFolder)
        Me.program = program
    End Sub

    ''' <summary>
    ''' Opens a template from the thumbnails as Next does, runs the test step and goes Back.
    ''' </summary>
    Private Shared Sub Design(ByVal template As String, ByVal testStep As Action(Of frmMain))
        UI.Run(Sub()
                   Dim main As frmMain = UI.Start()
                   main.lstTemplateCategory.SelectedIndex = 0
                   For i As Integer = 0 To main.lvTemplatesNew.Items.Count - 1
                       main.lvTemplatesNew.Items(i).Selected = main.lvTemplatesNew.Items(i).Text = template & ".fly"
                   Next
                   Try
                       Assert.Empty(Watch(Sub() UI.Raise(main, "btnNext_Click")))
                       testStep(main)
                   Finally
                       If main.grpData.Visible Then Watch(Sub() UI.Raise(main, "btnBack_Click"))
                   End Try
               End Sub)
    End Sub

    ''' <summary>
    ''' Runs an action and returns the dialogs it opened; a file dialog is answered with file.
    ''' </summary>
    Private Shared Function Watch(ByVal action As Action, Optional ByVal file As String = Nothing, Optional ByVal color As Color = Nothing) As List(Of String)
        ' Mono shows every file dialog in one reused form, so each action gets its own watcher.
        Using dialogs As New Dialogs
            dialogs.Answer = Sub(d)
                                 If TypeOf d Is FlyerCreator.ColorPicker.cp Then
                                     CType(d, FlyerCreator.ColorPicker.cp).RGB = color
                                     d.DialogResult = DialogResult.OK
                                 ElseIf file IsNot Nothing And d.GetType().Name = "DialogForm" Then
                                     FlyerCreator.My.MyProject.Forms.frmMain.OpenFileDialog1.FileName = file
                                     d.DialogResult = DialogResult.OK
                                 End If
                             End Sub
            action()
            UI.Settle(100)
            Return dialogs.Seen
        End Using
    End Function

    Private Shared Function Item(ByVal main As frmMain, ByVal name As String) As PictureBoxEx
        Return CType(main.PicPrintShotcut.Controls(name), PictureBoxEx)
    End Function

    Private Shared Function Tag(ByVal main As frmMain, ByVal name As String) As String()
        Return CType(Item(main, name).Tag, String())
    End Function

    Private Shared Function Field(ByVal main As frmMain, ByVal name As String) As Object
        Return GetType(frmMain).GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(main)
    End Function

    Private Function Working() As String()
        Return Directory.GetFiles(Path.Combine(program.WorkingPath, "CurrentFlyer")).Select(Function(f) Path.GetFileName(f)).OrderBy(Function(f) f, StringComparer.Ordinal).ToArray()
    End Function

    Private Function NewPicture(ByVal name As String, ByVal format As Imaging.ImageFormat) As String
        Dim file As String = Path.Combine(program.Home, name)
        Using bmp As New Bitmap(120, 80)
            Using g As Graphics = Graphics.FromImage(bmp)
                g.Clear(Color.Blue)
                g.FillRectangle(Brushes.Red, 0, 0, 60, 80)
            End Using
            bmp.Save(file, format)
        End Using
        Return file
    End Function

    ''' <summary>
    ''' Drags a slider to value and lets go, as the user does.
    ''' </summary>
    Private Shared Sub Slide(ByVal main As frmMain, ByVal track As TrackBar, ByVal value As Integer)
        track.Value = value
        UI.Raise(main, track.Name & "_Scroll", track)
        Assert.Empty(Watch(Sub() UI.Raise(main, track.Name & "_MouseUp", track, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))))
    End Sub

    Private Shared Sub Near(ByVal expected As Double, ByVal actual As Double, ByVal tolerance As Double)
        Assert.InRange(actual, expected - tolerance, expected + tolerance)
    End Sub

    <Fact>
    Public Sub NextOpensTheTemplateIntoTheDesigner()
        Design("Sale Flyer", Sub(main)
                                 Assert.True(main.grpData.Visible)
                                 Assert.Equal("Letter", main.CmbUpdatePageSize.Text)
                                 Assert.True(main.rbtnPagePortrait.Checked)
                                 Assert.Equal("300", main.CmbUpdatePageDpi.Text)
                                 Assert.Equal(Color.FromArgb(255, 250, 205).ToArgb(), main.PicPrintShotcut.BackColor.ToArgb())
                                 Assert.Equal({"Big Sale", "Picture"}, main.cboControls.Items.Cast(Of String))
                                 Assert.Equal("Big Sale", Tag(main, "label1")(6))
                                 Assert.Equal("200,0,0", Tag(main, "label1")(11))
                                 Assert.Equal({"Picture2.png"}, Working())
                                 Assert.Equal(New Size(160, 120), Item(main, "pictureBox2").Image.Size)
                             End Sub)
    End Sub

    <Fact>
    Public Sub ItemsAreLayeredBySequenceNoAndACommandLineFlyOpens()
        ' SequenceNo 10 must come after 2 (a text sort would put it first); the first built is on top.
        Dim fly As String = Path.Combine(program.Home, "Layers.fly")
        File.WriteAllText(fly, File.ReadAllText(Path.Combine(ProgramFolder.Templates, "Portrait", "Sale Flyer.fly")).Replace("<SequenceNo>0<", "<SequenceNo>10<").Replace("<SequenceNo>1<", "<SequenceNo>2<"))
        UI.Run(Sub()
                   Dim main As frmMain = UI.Start()
                   GetType(frmMain).GetField("strCommand", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(main, fly)
                   Try
                       ' frmMain_Load opens a .fly given on the command line this way.
                       Assert.Empty(Watch(Sub() GetType(frmMain).GetMethod("ShowGroup", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(main, {"grpLayout", True, Nothing, Nothing})))
                       Assert.Equal("[ Layers ]", main.lblCurrentFlyerName.Text)
                       Assert.Equal({"pictureBox2", "label1"}, main.PicPrintShotcut.Controls.Cast(Of Control).Select(Function(c) c.Name))
                       Assert.Equal({"Picture", "Big Sale"}, main.cboControls.Items.Cast(Of String))
                       Assert.Equal("", Field(main, "strCommand"))
                   Finally
                       Watch(Sub() UI.Raise(main, "btnBack_Click"))
                   End Try

                   ' One that does not load leaves the next Next to the template chosen in the list.
                   GetType(frmMain).GetField("strCommand", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(main, Path.Combine(program.Home, "Missing.fly"))
                   Assert.NotEmpty(Watch(Sub() GetType(frmMain).GetMethod("ShowGroup", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(main, {"grpLayout", True, Nothing, Nothing})))
                   main.lstTemplateCategory.SelectedIndex = 0
                   For i As Integer = 0 To main.lvTemplatesNew.Items.Count - 1
                       main.lvTemplatesNew.Items(i).Selected = main.lvTemplatesNew.Items(i).Text = "Sale Flyer.fly"
                   Next
                   Try
                       Assert.Empty(Watch(Sub() UI.Raise(main, "btnNext_Click")))
                       Assert.Equal({"Big Sale", "Picture"}, main.cboControls.Items.Cast(Of String))
                   Finally
                       If main.grpData.Visible Then Watch(Sub() UI.Raise(main, "btnBack_Click"))
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub PagePropertiesResizeThePageAndResetRestoresThem()
        Design("Sale Flyer", Sub(main)
                                 Dim portrait As Size = main.PicPrintShotcut.Size
                                 Assert.Empty(Watch(Sub() main.CmbUpdatePageSize.SelectedItem = "A4"))
                                 Assert.Equal({"8.27", "11.69"}, {main.txtUpdatePageWidth.Text, main.txtUpdatePageHeight.Text})
                                 Assert.Empty(Watch(Sub() main.rbtnPageLandscape.Checked = True))
                                 Assert.Equal({"11.69", "8.27"}, {main.txtUpdatePageWidth.Text, main.txtUpdatePageHeight.Text})
                                 Assert.True(main.PicPrintShotcut.Width > main.PicPrintShotcut.Height)
                                 Assert.Empty(Watch(Sub() main.CmbUpdatePageScale.SelectedItem = "Pixels"))
                                 Assert.Equal("3507", main.txtUpdatePageWidth.Text)
                                 Assert.Empty(Watch(Sub() main.CmbUpdatePageDpi.SelectedItem = "150"))
                                 Assert.Equal(150, main.PicHorizentalRuler._DpiX)
                                 Assert.Equal("1753.5", main.txtUpdatePageWidth.Text)
                                 main.CmbUpdatePageScale.SelectedItem = "Inch"
                                 Assert.Empty(Watch(Sub() main.CmbUpdatePageSize.SelectedItem = "Custom Size"))
                                 Assert.True(main.txtUpdatePageWidth.Enabled)
                                 main.txtUpdatePageWidth.Text = "5"
                                 main.txtUpdatePageHeight.Text = "4"
                                 Assert.Empty(Watch(Sub() UI.Raise(main, "txtUpdatePageHeight_Validated")))
                                 Near(5.0 / 4.0, main.PicPrintShotcut.Width / main.PicPrintShotcut.Height, 0.01)
                                 ' A cleared box in centimetres is read as 0 when the user leaves it.
                                 main.CmbUpdatePageScale.SelectedItem = "CM"
                                 main.txtUpdatePageWidth.Text = ""
                                 Assert.Empty(Watch(Sub() UI.Raise(main, "txtUpdatePageWidth_Validated")))
                                 Assert.Equal({"cp: Color"}, Watch(Sub() UI.Raise(main, "btnUpdateFlyerBGColor_Click", main.btnUpdateFlyerBGColor), color:=Color.Gold))
                                 Assert.Equal(Color.Gold.ToArgb(), main.PicPrintShotcut.BackColor.ToArgb())

                                 Assert.Empty(Watch(Sub() UI.Raise(main, "btnResetPageDefault_Click")))
                                 Assert.Equal("Letter", main.CmbUpdatePageSize.Text)
                                 Assert.Equal("300", main.CmbUpdatePageDpi.Text)
                                 Assert.True(main.rbtnPagePortrait.Checked)
                                 Assert.Equal(portrait, main.PicPrintShotcut.Size)
                                 Assert.Equal(Color.FromArgb(255, 250, 205).ToArgb(), main.PicPrintShotcut.BackColor.ToArgb())
                             End Sub)
    End Sub

    <Fact>
    Public Sub AutoFitTakesTheLargestZoomThatFitsThePanel()
        Design("Party Banner", Sub(main)
                                   Dim zoom As Integer = main.lPageZoomFactor
                                   Dim panel As Size = main.pnlInnerEnterData.Size
                                   Assert.True(main.PicPrintShotcut.Width < panel.Width And main.PicPrintShotcut.Height < panel.Height)
                                   Assert.True(3300 * (zoom + 1) / 100 >= panel.Width Or 2550 * (zoom + 1) / 100 >= panel.Height)
                                   Near(3300 * zoom / 100, main.PicPrintShotcut.Width, 1)
                                   Near((panel.Width - main.PicPrintShotcut.Width) / 2, main.PicPrintShotcut.Left, 1)
                                   Assert.Equal(zoom / 100, main.PicHorizentalRuler.ZoomFactor)
                               End Sub)
    End Sub

    <Fact>
    Public Sub ZoomScalesThePageItsItemsAndTheRulers()
        Design("Sale Flyer", Sub(main)
                                 Dim fit As Integer = main.lPageZoomFactor
                                 Dim picture As Rectangle = Item(main, "pictureBox2").Bounds
                                 Assert.Empty(Watch(Sub() main.ToolStripCmbFlyerZoom.SelectedItem = "50"))
                                 ' A chosen zoom is applied one percent lower, as the code says.
                                 Assert.Equal(49, main.lPageZoomFactor)
                                 Near(2550 * 0.49, main.PicPrintShotcut.Width, 1)
                                 Near(picture.Width * 49 / fit, Item(main, "pictureBox2").Width, 2)
                                 Assert.Equal(0.5, main.PicHorizentalRuler.ZoomFactor)
                                 Assert.Equal(main.PicPrintShotcut.Width, main.PicHorizentalRuler.Width)
                                 ' Enter on the box's Auto Fit text changes nothing.
                                 main.ToolStripCmbFlyerZoom.Text = "Auto Fit"
                                 Assert.Empty(Watch(Sub() UI.Raise(main, "ToolStripCmbFlyerZoom_KeyDown", main.ToolStripCmbFlyerZoom, New KeyEventArgs(Keys.Enter))))
                                 main.ToolStripCmbFlyerZoom.Text = "25"
                                 Assert.Empty(Watch(Sub() UI.Raise(main, "ToolStripCmbFlyerZoom_KeyDown", main.ToolStripCmbFlyerZoom, New KeyEventArgs(Keys.Enter))))
                                 Assert.Equal(24, main.lPageZoomFactor)
                                 ' A page narrower but taller than the panel starts at the top of its scroll range, not above it.
                                 main.ToolStripCmbFlyerZoom.Text = "20"
                                 UI.Raise(main, "ToolStripCmbFlyerZoom_KeyDown", main.ToolStripCmbFlyerZoom, New KeyEventArgs(Keys.Enter))
                                 Assert.True(main.PicPrintShotcut.Width < main.pnlInnerEnterData.Width And main.PicPrintShotcut.Height > main.pnlInnerEnterData.Height)
                                 Assert.Equal(0, main.PicPrintShotcut.Top - main.pnlInnerEnterData.AutoScrollPosition.Y)
                                 main.ToolStripCmbFlyerZoom.SelectedItem = "200"
                                 main.pnlInnerEnterData.AutoScrollPosition = New Point(300, 0)
                                 UI.Raise(main, "pnlInnerEnterData_Scroll", main.pnlInnerEnterData, New ScrollEventArgs(ScrollEventType.ThumbPosition, 300, ScrollOrientation.HorizontalScroll))
                                 Assert.Equal(main.PicPrintShotcut.Left + main.PicVerticalRuler.Width, main.PicHorizentalRuler.Left)
                             End Sub)
    End Sub

    <Fact>
    Public Sub TextItemsTakeTheEditorsTextFontColourOutlineShadowRotationAndAlignment()
        Design("Event Flyer", Sub(main)
                                  Assert.Empty(Watch(Sub() UI.Raise(main, "btnAddtext_Click")))
                                  Assert.Equal("Text2", main.cboControls.Text)
                                  Assert.Equal({"Add Your Text", "Text", "Text2"}, {Tag(main, "label2")(6), Tag(main, "label2")(13), Tag(main, "label2")(12)})
                                  Dim added As Size = Item(main, "label2").Size
                                  Assert.Empty(Watch(Sub() main.txtUpdateText.Text = "Hi"))
                                  Assert.Equal("Hi", Tag(main, "label2")(6))
                                  Assert.True(Item(main, "label2").Width < added.Width)
                                  Dim font As String = main.cmbFontName.Items(main.cmbFontName.Items.Count - 1)
                                  Assert.Empty(Watch(Sub() main.cmbFontName.SelectedItem = font))
                                  Assert.Empty(Watch(Sub() main.cmbStyle.SelectedItem = "Italic"))
                                  Dim small As Size = Item(main, "label2").Size
                                  Assert.Empty(Watch(Sub() main.cboSize.SelectedItem = "48"))
                                  Assert.True(Item(main, "label2").Height > small.Height)
                                  Assert.Equal({"cp: Color"}, Watch(Sub() UI.Raise(main, "btnTextForeColor_Click", main.btnTextForeColor), color:=Color.FromArgb(10, 20, 30)))
                                  Assert.Empty(Watch(Sub() main.ChkTextOutline.Checked = True))
                                  main.txtTextShadow.Text = "5"
                                  Assert.Empty(Watch(Sub() UI.Raise(main, "txtTextShadow_KeyDown", main.txtTextShadow, New KeyEventArgs(Keys.Enter))))
                                  Assert.Empty(Watch(Sub() main.rdoTextTopLeft.Checked = True))
                                  main.txtTextRotate.Text = "90"
                                  Dim upright As Size = Item(main, "label2").Size
                                  Assert.Empty(Watch(Sub() UI.Raise(main, "txtTextRotate_KeyDown", main.txtTextRotate, New KeyEventArgs(Keys.Enter))))
                                  Assert.Empty(Watch(Sub() main.rdoRightAlign.Checked = True))
                                  Assert.Equal({"1", "5", "1", "90", "Hi", font, "Italic", "48", "Right", "10,20,30"}, {0, 2, 4, 5, 6, 7, 8, 9, 10, 11}.Select(Function(i) Tag(main, "label2")(i)))
                                  Assert.True(Item(main, "label2").Height > upright.Height)
                              End Sub)
    End Sub

    <Fact>
    Public Sub SelectingATextFillsTheEditorFromItsSavedValues()
        Design("Event Flyer", Sub(main)
                                  ' An empty shadow width reads as none.
                                  Tag(main, "label1")(2) = ""
                                  Assert.Empty(Watch(Sub() UI.Raise(main, "DynaClick", Item(main, "label1"))))
                                  Assert.Equal("Your Event Title", main.txtUpdateText.Text)
                                  ' A value the slider can't take is reported, and the text can still be edited.
                                  UI.Raise(main, "DynaClick", Item(main, "pictureBox2"))
                                  Tag(main, "label1")(5) = "999"
                                  Assert.Contains(Watch(Sub() UI.Raise(main, "DynaClick", Item(main, "label1"))), Function(m) m.Contains("'999'"))
                                  Assert.Empty(Watch(Sub() main.txtUpdateText.Text = "Hi"))
                                  Assert.Equal("Hi", Tag(main, "label1")(6))
                              End Sub)
    End Sub

    <Fact>
    Public Sub PicturesAreAddedFromAFileOrADropAndReplacedIntoTheWorkingFolder()
        Dim gif As String = NewPicture("logo.gif", Imaging.ImageFormat.Gif)
        Dim png As String = NewPicture("photo.png", Imaging.ImageFormat.Png)
        Design("Event Flyer", Sub(main)
                                  Dim zoom As Integer = main.lPageZoomFactor
                                  Assert.Equal({"DialogForm: Select Image File"}, Watch(Sub() UI.Raise(main, "btnImage_Click"), gif))
                                  Assert.Equal("logo", main.cboControls.Text)
                                  Assert.Equal({gif, "logo", "Picture", CInt(120 * zoom / 100) & "X" & CInt(80 * zoom / 100)}, {6, 12, 13, 15}.Select(Function(i) Tag(main, "pictureBox3")(i)))
                                  Near((main.PicPrintShotcut.Width - Item(main, "pictureBox3").Width) / 2, Item(main, "pictureBox3").Left, 1)
                                  Watch(Sub() UI.Raise(main, "btnImage_Click"), gif)
                                  Assert.Equal({"Picture2.png", "logo(1).gif", "logo.gif"}, Working())

                                  Dim drop As New DataObject(DataFormats.FileDrop, New String() {png})
                                  UI.Raise(main, "PicPrintShotcut_MouseMove", main.PicPrintShotcut, New MouseEventArgs(MouseButtons.None, 0, 30, 40, 0))
                                  Assert.Empty(Watch(Sub() UI.Raise(main, "PicPrintShotcut_DragDrop", main.PicPrintShotcut, New DragEventArgs(drop, 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy))))
                                  Assert.Equal(New Point(30, 40), Item(main, "pictureBox5").Location)
                                  Assert.Empty(Watch(Sub() UI.Raise(main, "DynaDragDrop", Item(main, "pictureBox3"), New DragEventArgs(drop, 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy))))
                                  Assert.Equal(Path.Combine(program.WorkingPath, "CurrentFlyer", "photo(1).png"), Path.GetFullPath(Item(main, "pictureBox3").ImageLocation))
                                  Assert.Equal({"Picture2.png", "logo(1).gif", "photo(1).png", "photo.png"}, Working())
                                  Assert.Equal({"DialogForm: Select Image File"}, Watch(Sub() UI.Raise(main, "DynaDblClick", Item(main, "pictureBox5")), gif))
                                  Assert.Equal(gif, Tag(main, "pictureBox5")(6))
                                  Assert.Equal({"Picture2.png", "logo(1).gif", "logo.gif", "photo(1).png"}, Working())
                                  Dim left As Color = CType(Item(main, "pictureBox5").Image, Bitmap).GetPixel(5, 5)
                                  Assert.True(left.R > 200 And left.B < 50, left.ToString())
                              End Sub)
    End Sub

    <Fact>
    Public Sub PictureSizeOutlineShadowAndRotationAndTheCompanionsFollow()
        Design("Sale Flyer", Sub(main)
                                 Dim pb As PictureBoxEx = Item(main, "pictureBox2")
                                 UI.Raise(main, "DynaClick", pb)
                                 main.txtImgWidth.Text = "200"
                                 main.txtImgHeight.Text = "150"
                                 Assert.Empty(Watch(Sub() UI.Raise(main, "txtImgWidth_KeyDown", main.txtImgWidth, New KeyEventArgs(Keys.Enter))))
                                 Assert.Equal(New Size(200, 150), pb.Size)
                                 Slide(main, main.TrackImgOutline, 4)
                                 Assert.Equal(New Rectangle(pb.Left - 4, pb.Top - 4, 208, 158), Item(main, "pictureBox2_Border").Bounds)
                                 Slide(main, main.TrackImgShadow, 6)
                                 Assert.Equal(New Rectangle(pb.Left + 6, pb.Top + 6, 200, 150), Item(main, "pictureBox2_Shade").Bounds)
                                 Assert.Equal({"4", "6"}, {Tag(main, "pictureBox2")(0), Tag(main, "pictureBox2")(2)})

                                 ' The companions follow a mouse drag and a corner resize of their picture.
                                 UI.Raise(main, "DynaMouse_Down", pb, New MouseEventArgs(MouseButtons.Left, 1, 50, 50, 0))
                                 UI.Raise(main, "Dynamic_MouseMove", pb, New MouseEventArgs(MouseButtons.Left, 0, 60, 45, 0))
                                 UI.Raise(main, "DynaMouse_UP", pb, New MouseEventArgs(MouseButtons.Left, 1, 60, 45, 0))
                                 UI.Raise(main, "DynaMouse_Down", pb, New MouseEventArgs(MouseButtons.Left, 1, 195, 145, 0))
                                 UI.Raise(main, "Dynamic_MouseMove", pb, New MouseEventArgs(MouseButtons.Left, 0, 100, 80, 0))
                                 UI.Raise(main, "DynaMouse_UP", pb, New MouseEventArgs(MouseButtons.Left, 1, 100, 80, 0))
                                 Assert.Equal(New Size(100, 80), pb.Size)
                                 Assert.Equal(New Rectangle(pb.Left + 6, pb.Top + 6, 100, 80), Item(main, "pictureBox2_Shade").Bounds)
                                 Assert.Equal(New Rectangle(pb.Left - 4, pb.Top - 4, 108, 88), Item(main, "pictureBox2_Border").Bounds)
                                 ' ... and a drag past the page's left edge, where the picture stops.
                                 UI.Raise(main, "DynaMouse_Down", pb, New MouseEventArgs(MouseButtons.Left, 1, 50, 40, 0))
                                 UI.Raise(main, "Dynamic_MouseMove", pb, New MouseEventArgs(MouseButtons.Left, 0, -2000, 40, 0))
                                 UI.Raise(main, "DynaMouse_UP", pb, New MouseEventArgs(MouseButtons.Left, 1, -2000, 40, 0))
                                 Assert.Equal(20 - pb.Width, pb.Left)
                                 Assert.Equal(New Rectangle(pb.Left + 6, pb.Top + 6, 100, 80), Item(main, "pictureBox2_Shade").Bounds)
                                 Assert.Equal(New Rectangle(pb.Left - 4, pb.Top - 4, 108, 88), Item(main, "pictureBox2_Border").Bounds)

                                 Dim upright As Bitmap = pb.Image
                                 Slide(main, main.TrackImgRotation, 45)
                                 Assert.Equal("45", Tag(main, "pictureBox2")(5))
                                 Assert.NotEqual(upright.Size, pb.Image.Size)
                                 Assert.Equal(0, CType(pb.Image, Bitmap).GetPixel(0, 0).A)
                             End Sub)
    End Sub

    <Fact>
    Public Sub ReloadAndSetOrRemoveTheBackground()
        Dim png As String = NewPicture("back.png", Imaging.ImageFormat.Png)
        Design("Sale Flyer", Sub(main)
                                 Watch(Sub() UI.Raise(main, "btnImage_Click"), png)
                                 Dim pb As PictureBoxEx = Item(main, "pictureBox3")
                                 pb.Image = New Bitmap(10, 10)
                                 Assert.Empty(Watch(Sub() UI.Raise(main, "ReloadImageToolStripMenuItem_Click")))
                                 Assert.Equal(Color.Red.ToArgb(), CType(pb.Image, Bitmap).GetPixel(5, 5).ToArgb())

                                 Assert.Empty(Watch(Sub() UI.Raise(main, "SetAsBackgroundToolStripMenuItem_Click")))
                                 Assert.Null(Item(main, "pictureBox3"))
                                 Assert.Equal({"Big Sale", "Picture"}, main.cboControls.Items.Cast(Of String))
                                 Assert.Equal(main.PicPrintShotcut.Size, main.PicPrintShotcut.Image.Size)
                                 Assert.Equal({"Picture2.png", "bgback.png"}, Working())
                                 Assert.Empty(Watch(Sub() UI.Raise(main, "RemoveBackgroundToolStripMenuItem_Click")))
                                 Assert.Null(main.PicPrintShotcut.Image)
                                 Assert.Equal({"Picture2.png"}, Working())
                             End Sub)
    End Sub

    <Fact>
    Public Sub AMaskFromMasksShapesThePictureAndRemoveMaskUndoesIt()
        Design("Party Banner", Sub(main)
                                   Dim pb As PictureBoxEx = Item(main, "pictureBox2")
                                   UI.Raise(main, "DynaClick", pb)
                                   Dim mask As String = Path.Combine(Application.StartupPath, "Masks", "Oval.jpg")
                                   Assert.Equal({"DialogForm: Apply Mask"}, Watch(Sub() UI.Raise(main, "btnMask_Click"), mask))
                                   Assert.Equal({"Oval.jpg", "Picture2.png"}, Working())
                                   Assert.Equal(Path.Combine(program.WorkingPath, "CurrentFlyer", "Oval.jpg"), Path.GetFullPath(Tag(main, "pictureBox2")(7)))
                                   Dim masked As Bitmap = pb.Image
                                   Assert.Equal(0, masked.GetPixel(0, 0).A)
                                   Assert.Equal(255, masked.GetPixel(masked.Width \ 2, masked.Height \ 2).A)
                                   Assert.Empty(Watch(Sub() UI.Raise(main, "RemoveMaskToolStripMenuItem_Click")))
                                   Assert.Equal("", Tag(main, "pictureBox2")(7))
                                   Assert.Equal({"Picture2.png"}, Working())
                                   Assert.Equal(255, CType(pb.Image, Bitmap).GetPixel(0, 0).A)
                               End Sub)
    End Sub

    <Fact>
    Public Sub SelectRenameMoveAndResizeFromTheKeyboard()
        Design("Event Flyer", Sub(main)
                                  Assert.Empty(Watch(Sub() main.cboControls.SelectedIndex = 0))
                                  Assert.True(main.GrpText.Visible)
                                  Assert.Equal("Your Event Title", main.txtUpdateText.Text)
                                  Dim pb As PictureBoxEx = Item(main, "pictureBox2")
                                  Assert.Empty(Watch(Sub() UI.Raise(main, "DynaClick", pb)))
                                  Assert.Equal("Picture", main.cboControls.Text)
                                  Assert.True(main.GrpImgEnhance.Visible)
                                  main.cboControls.Text = "Sky"
                                  Assert.Empty(Watch(Sub() UI.Raise(main, "cboControls_KeyDown", main.cboControls, New KeyEventArgs(Keys.Enter))))
                                  Assert.Equal({"Your Event Title", "Sky"}, main.cboControls.Items.Cast(Of String))
                                  Assert.Equal("Sky", Tag(main, "pictureBox2")(12))

                                  Dim before As Rectangle = pb.Bounds
                                  Assert.Empty(Watch(Sub() UI.Raise(main, "DynaPreviewKeyDown", pb, New PreviewKeyDownEventArgs(Keys.Control Or Keys.Right))))
                                  Assert.Empty(Watch(Sub() UI.Raise(main, "DynaPreviewKeyDown", pb, New PreviewKeyDownEventArgs(Keys.Control Or Keys.Down))))
                                  Assert.Equal(New Point(before.X + 1, before.Y + 1), pb.Location)
                                  Assert.Empty(Watch(Sub() UI.Raise(main, "DynaPreviewKeyDown", pb, New PreviewKeyDownEventArgs(Keys.Control Or Keys.Oemplus))))
                                  Assert.Equal(before.Height + 20, pb.Height)
                                  Assert.Equal(pb.Width & "X" & pb.Height, Tag(main, "pictureBox2")(15))
                                  Assert.Empty(Watch(Sub() UI.Raise(main, "DynaPreviewKeyDown", pb, New PreviewKeyDownEventArgs(Keys.Control Or Keys.OemMinus))))
                                  Assert.StartsWith(pb.Width & "X", pb.AccessibleName)
                                  Assert.Empty(Watch(Sub() UI.Raise(main, "DynaPreviewKeyDown", pb, New PreviewKeyDownEventArgs(Keys.Alt Or Keys.Right))))
                                  Assert.Equal("10", Tag(main, "pictureBox2")(5))
                                  Assert.Empty(Watch(Sub() UI.Raise(main, "DynaPreviewKeyDown", pb, New PreviewKeyDownEventArgs(Keys.Delete))))
                                  Assert.Null(Item(main, "pictureBox2"))
                                  Assert.Equal({"Your Event Title"}, main.cboControls.Items.Cast(Of String))
                                  Assert.Empty(Working())
                              End Sub)
    End Sub

    <Fact>
    Public Sub EveryDesignControlIsInReachInTheWindowAtItsStartSize()
        Design("Event Flyer", Sub(main)
                                  ' In reach: the middle of each shown control and toolbar button lies in the client area.
                                  Dim outside = Function() UI.Descendants(main.grpData).Where(Function(c) c.Visible).Select(Function(c) (c.Name, c.PointToScreen(New Point(c.Width \ 2, c.Height \ 2)))) _
                                                    .Concat(main.ToolStrip2.Items.Cast(Of ToolStripItem).Select(Function(i) (i.Name, main.ToolStrip2.PointToScreen(New Point(i.Bounds.X + i.Width \ 2, i.Bounds.Y + i.Height \ 2))))) _
                                                    .Where(Function(c) Not main.ClientRectangle.Contains(main.PointToClient(c.Item2))).Select(Function(c) c.Item1)
                                  UI.Raise(main, "btnEditPageProperties_Click")
                                  Assert.Empty(outside())
                                  UI.Raise(main, "DynaClick", Item(main, "label1"))
                                  Assert.Empty(outside())
                              End Sub)
    End Sub

    <Fact>
    Public Sub TheSelectedItemTakesTheKeysDelDeletesIt()
        Design("Event Flyer", Sub(main)
                                  UI.Raise(main, "DynaClick", Item(main, "pictureBox2"))
                                  ' A key goes to the control that holds the focus, through its PreviewKeyDown as the
                                  ' message loop hands it on.
                                  Dim focused As Control = Assert.Single(UI.Descendants(main).Where(Function(c) c.Focused))
                                  Dim key As Message = Message.Create(focused.Handle, &H100, New IntPtr(Keys.Delete), IntPtr.Zero)
                                  Assert.Empty(Watch(Sub() focused.PreProcessControlMessage(key)))
                                  Assert.Null(Item(main, "pictureBox2"))
                              End Sub)
    End Sub

    <Fact>
    Public Sub CopyPasteLayerOrderDeleteAndTheRightClickMenu()
        Design("Event Flyer", Sub(main)
                                  UI.Raise(main, "DynaClick", Item(main, "label1"))
                                  Assert.Empty(Watch(Sub() UI.Raise(main, "DynaMouse_Down", Item(main, "label1"), New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0))))
                                  Assert.False(main.ApplyMaskToolStripMenuItem.Available)
                                  main.RClickMenu.Close()
                                  Dim pb As PictureBoxEx = Item(main, "pictureBox2")
                                  UI.Raise(main, "DynaClick", pb)
                                  Slide(main, main.TrackImgShadow, 5)
                                  Assert.Empty(Watch(Sub() UI.Raise(main, "DynaMouse_Down", pb, New MouseEventArgs(MouseButtons.Right, 1, 10, 10, 0))))
                                  Assert.True(main.RClickMenu.Visible)
                                  Assert.True(main.ApplyMaskToolStripMenuItem.Available And main.SetAsBackgroundToolStripMenuItem.Available)
                                  Assert.False(main.PasteToolStripMenuItem.Enabled)
                                  main.RClickMenu.Close()
                                  Assert.Empty(Watch(Sub() UI.Raise(main, "CopyToolStripMenuItem_Click")))
                                  ' The paste is what was copied; the source keeps its name and later edits.
                                  Slide(main, main.TrackImgShadow, 8)
                                  UI.Raise(main, "PicPrintShotcut_MouseMove", main.PicPrintShotcut, New MouseEventArgs(MouseButtons.None, 0, 20, 30, 0))
                                  Assert.Empty(Watch(Sub() UI.Raise(main, "PasteToolStripMenuItem_Click")))
                                  Assert.Equal(New Point(20, 30), Item(main, "pictureBox3").Location)
                                  Assert.Equal({"Picture_Copy1", "5"}, {Tag(main, "pictureBox3")(12), Tag(main, "pictureBox3")(2)})
                                  Assert.Equal({"Picture", "8"}, {Tag(main, "pictureBox2")(12), Tag(main, "pictureBox2")(2)})
                                  Assert.NotNull(Item(main, "pictureBox3_Shade"))
                                  Assert.Equal(2, Working().Length)

                                  Dim order = Function() main.PicPrintShotcut.Controls.Cast(Of Control).Select(Function(c) c.Name).ToArray()
                                  Assert.Empty(Watch(Sub() UI.Raise(main, "MoveForwardToolStripMenuItem_Click")))
                                  Assert.Equal({"pictureBox3", "pictureBox3_Shade"}, order().Skip(order().Length - 2))
                                  Assert.Empty(Watch(Sub() UI.Raise(main, "MoveToFrontToolStripMenuItem_Click")))
                                  Assert.Equal({"pictureBox3", "pictureBox3_Shade"}, order().Take(2))

                                  Assert.Empty(Watch(Sub() UI.Raise(main, "DynaMouse_Down", pb, New MouseEventArgs(MouseButtons.Right, 1, 10, 10, 0))))
                                  Assert.True(main.PasteToolStripMenuItem.Enabled)
                                  main.RClickMenu.Close()
                                  Assert.Empty(Watch(Sub() UI.Raise(main, "DynaClick", Item(main, "pictureBox3"))))
                                  Assert.Empty(Watch(Sub() UI.Raise(main, "btnRemove_Click")))
                                  Assert.Equal({"label1", "pictureBox2", "pictureBox2_Shade"}, order().OrderBy(Function(n) n, StringComparer.Ordinal))
                                  Assert.Equal({"Picture2.png"}, Working())
                                  ' With nothing left on the page, the menu's Copy copies nothing.
                                  For Each name In {"label1", "pictureBox2"}
                                      UI.Raise(main, "DynaClick", Item(main, name))
                                      Watch(Sub() UI.Raise(main, "btnRemove_Click"))
                                  Next
                                  Assert.Empty(Watch(Sub() UI.Raise(main, "CopyMenu_Click")))
                                  Assert.False(main.PasteMenu.Enabled)
                                  ' A new text leaves the page with a layer to go Back from.
                                  Watch(Sub() UI.Raise(main, "btnAddtext_Click"))
                              End Sub)
    End Sub

    <Fact>
    Public Sub APinchResizesAPictureWithItsCompanionsAndStepsATextSize()
        Design("Sale Flyer", Sub(main)
                                 Dim pb As PictureBoxEx = Item(main, "pictureBox2")
                                 UI.Raise(main, "DynaClick", pb)
                                 Slide(main, main.TrackImgOutline, 3)
                                 Slide(main, main.TrackImgShadow, 5)
                                 UI.Raise(main, "DynaClick", pb)
                                 Dim before As Size = pb.Size
                                 ' Touch points come in hundredths of a pixel; the second finger moves apart.
                                 Dim touch = Sub(target As Control, id As Integer, x As Integer) Assert.True(TouchHandler.Deliver(target, {New TouchInput With {.InputType = TouchInputType.Down, .TouchId = id, .X = x}}))
                                 Assert.Empty(Watch(Sub()
                                                        touch(pb, 1, 20000)
                                                        touch(pb, 2, 40000)
                                                        touch(pb, 2, 90000)
                                                    End Sub))
                                 Assert.True(pb.Width > before.Width)
                                 Assert.Equal(before.Width / before.Height, pb.Width / pb.Height, 1)
                                 Assert.Equal(pb.Size, Item(main, "pictureBox2_Shade").Size)
                                 Assert.Equal(New Size(pb.Width + 6, pb.Height + 6), Item(main, "pictureBox2_Border").Size)

                                 Dim label As PictureBoxEx = Item(main, "label1")
                                 UI.Raise(main, "DynaClick", label)
                                 Dim size As Integer = CInt(CDbl(Tag(main, "label1")(9)))
                                 Assert.Empty(Watch(Sub()
                                                        touch(label, 1, 20000)
                                                        touch(label, 2, 40000)
                                                        touch(label, 2, 95000)
                                                    End Sub))
                                 Assert.Equal(CStr(size + 1), Tag(main, "label1")(9))
                             End Sub)
    End Sub

    <Fact>
    Public Sub BackClearsThePageWithoutAskingAnUnregisteredUser()
        UI.Run(Sub()
                   Dim main As frmMain = UI.Start()
                   main.lstTemplateCategory.SelectedIndex = 0
                   Watch(Sub() UI.Raise(main, "btnNext_Click"))
                   Watch(Sub() UI.Raise(main, "btnAddtext_Click"))
                   Assert.Empty(Watch(Sub() UI.Raise(main, "btnBack_Click")))
                   Assert.True(main.grpLayout.Visible And Not main.grpData.Visible)
                   Assert.Equal(0, main.PicPrintShotcut.Controls.Count)
                   Assert.Empty(main.cboControls.Items)
                   Assert.NotEqual(0, main.lvTemplatesNew.Items.Count)
                   Assert.True(main.btnNext.Enabled)
               End Sub)
    End Sub

End Class
