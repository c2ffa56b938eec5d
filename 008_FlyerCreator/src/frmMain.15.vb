' Handles the layout panel PicPrintShotcut's drag-and-drop, keyboard editing, deletion and image
' rotation for the PictureBoxEx items placed on it. A dropped image file replaces or adds a
' picture, and a dropped video goes through an external player whose saved frame becomes the
' picture. Arrow, plus, minus and delete keys move, resize, rotate or remove the focused item.
' Every handler finds controls by name, and an item's optional companions share its name plus
' "_Shade" or "_Border", so they are moved, resized and removed together. The handlers share state
' with the rest of the form: CurPicturebox, CurrentSelectedControl, ChangeOccurred, and the
' parallel strControlsList and cboControls lists.
Imports System.IO
Imports System.Environment

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Private Variables"
#End Region

    ''' <summary>
    '''Our Main drag'n'drop event. Here is where we drop the image on top of the picture box, after going through the whole drag and drop process on PicturePrintShotcut.
    '''It is here that we get to add a picture or replace a picture. 
    ''' </summary>
    Private Sub DynaDragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs)
        Try

            Dim picBoxName As String
            ' Only a PictureBoxEx sender yields a name; the type test compares the runtime type
            ' name as text.
            If sender.GetType().ToString().Contains("PictureBoxEx") Then
                picBoxName = CType(sender, PictureBoxEx).Name
            End If

            'Look for the picturebox control on the layout panel, and if it exist apply it to the CurPicturebox
            Dim ctrls As Control() = PicPrintShotcut.Controls.Find(picBoxName, True)
            If ctrls.Length > 0 Then
                CurPicturebox = CType(ctrls(0), PictureBoxEx)
            End If
            ctrls = Nothing
            'now we call the click event of the CurPicturebox in case of if we dropped the picture on a shade or border control
            DynaClick(CurPicturebox, e)
            ' Only the first dropped file is used, and its lowercased extension decides the path:
            ' the image list first, then the video list, and any other type is ignored.
            If SupportedImages.Contains(System.IO.Path.GetExtension(CType(e.Data.GetData(DataFormats.FileDrop), String()).GetValue(0).ToString.ToLower)) Then
                'Check if this PictureBox is not already replaced. Check if after the : there are more parameters. If there are, then was replaced once, and we want to add a new. 
                If (Not CurPicturebox.Name.StartsWith("l")) And (CurPicturebox.Tag(13) = "Picture" Or CurPicturebox.Tag(14) = "") Then
                    'We replace a picture because it has only one parameter
                    ReplacePicture(CType(e.Data.GetData(DataFormats.FileDrop), String()).GetValue(0).ToString)
                Else
                    'we add a new picture                    
                    AddPicture(CType(e.Data.GetData(DataFormats.FileDrop), String()).GetValue(0).ToString, False, "Picture", "")
                End If
            ElseIf SupportedVideos.Contains(System.IO.Path.GetExtension(CType(e.Data.GetData(DataFormats.FileDrop), String()).GetValue(0).ToString.ToLower)) Then
                'if it is a video, display our process screen creator.
                Try
                    ' The player executable is expected in a Player folder beside the application.
                    Dim plyPath As String = Application.StartupPath + "/Player/Player.exe"

                    ' One argument is passed: the quoted file path, the DPI value and the current
                    ' language setting, joined with "|".
                    Dim myPrc As Process = Process.Start(plyPath, """" & CType(e.Data.GetData(DataFormats.FileDrop), String()).GetValue(0).ToString & """" & "|" & lDpi & "|" & My.Settings.CurrLanguage)

                    ' Put this application to the background.
                    Me.WindowState = FormWindowState.Minimized

                    ' The form waits on the UI thread, so it does not respond until the player
                    ' process exits.
                    myPrc.WaitForExit()
                    myPrc.Close()
                    'Put this application at front of other applications.
                    Me.WindowState = FormWindowState.Normal

                    ' The player leaves its result as Player.png in its own folder; if that file
                    ' is there it replaces the current picture, and if not the picture is
                    ' unchanged.
                    If File.Exists(Application.StartupPath + "\Player\Player.png") Then
                        ReplacePicture(Application.StartupPath + "\Player\Player.png")
                    End If

                    'Put this application at front of other applications.
                    Me.WindowState = FormWindowState.Normal
                Catch ex As Exception

                End Try
            End If
            ' The panel is re-enabled here after the image or video path has finished.
            PicPrintShotcut.Enabled = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Easy Flyer Creator EFC325", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    '''Before we drop the picture, we get here first. Just for effect and nice touch.
    ''' </summary>
    Private Sub DynaDragEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs)
        Try
            ' Only file drops are accepted; any other data leaves the effect unchanged, so the
            ' drop is refused.
            If e.Data.GetDataPresent(DataFormats.FileDrop) Then
                e.Effect = DragDropEffects.Copy

                Dim picBoxName As String
                If sender.GetType().ToString().Contains("PictureBoxEx") Then
                    picBoxName = CType(sender, PictureBoxEx).Name
                End If

                Dim ctrls As Control() = PicPrintShotcut.Controls.Find(picBoxName, True)
                If ctrls.Length > 0 Then
                    Dim tmpControl As PictureBoxEx = CType(ctrls(0), PictureBoxEx)
                    ' The highlight uses the same test as DynaDragDrop: a non-text item whose
                    ' Tag(13) is "Picture" or whose Tag(14) is empty shows a 3D border, marking
                    ' that a drop will replace its picture.
                    If Not tmpControl.Name.StartsWith("l") Then
                        If tmpControl.Tag(13) = "Picture" Or tmpControl.Tag(14) = "" Then
                            tmpControl.BorderStyle = BorderStyle.Fixed3D
                        End If
                    End If

                End If
                ctrls = Nothing
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Easy Flyer Creator EFC326", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    '''When we leave a picturebox with a drop event, remove the 3D effect on it after drag enter event.
    ''' </summary>
    Private Sub DynaDragLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim ctrls As Control()
        Try
            Dim picBoxName As String
            If sender.GetType().ToString().Contains("PictureBoxEx") Then
                picBoxName = CType(sender, PictureBoxEx).Name
            End If

            ' Clears whatever border DynaDragEnter set, whether or not one was set.
            ctrls = PicPrintShotcut.Controls.Find(picBoxName, True)
            If ctrls.Length > 0 Then
                CType(ctrls(0), PictureBoxEx).BorderStyle = BorderStyle.None
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Easy Flyer Creator EFC327", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        ctrls = Nothing
    End Sub

    ''' <summary>
    '''This intercept the keystroke on keys and events.
    '''This will interccept users on picture to move it and change its size using the key board. on text boxes the same effect. 
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub DynaPreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs)
        Try
            Dim ctrlName As String
            If sender.GetType().ToString().Contains("PictureBoxEx") Then
                ctrlName = CType(sender, PictureBoxEx).Name

                ' Stripping the suffix makes a key press on a shade or border companion act on the
                ' main item.
                If ctrlName.Contains("_Shade") Then
                    ctrlName = ctrlName.Replace("_Shade", "")
                End If
                If ctrlName.Contains("_Border") Then
                    ctrlName = ctrlName.Replace("_Border", "")
                End If

            End If
            Dim ctrlMain As Control()
            ' The main item and both companions are looked up by name, so one key press changes
            ' all three in step.
            ctrlMain = PicPrintShotcut.Controls.Find(ctrlName, True)
            Dim ctrlShade As Control()
            ctrlShade = PicPrintShotcut.Controls.Find(ctrlName & "_Shade", True)
            Dim ctrlBorder As Control()
            ctrlBorder = PicPrintShotcut.Controls.Find(ctrlName & "_Border", True)

            Dim Sender2 As Control
            If ctrlMain.Length > 0 Then
                Sender2 = ctrlMain(0)
            End If

            'after the key is pressed, activate the event.
            If e.Control Then
                'up
                If e.KeyValue = 38 Or e.KeyValue = 104 Then
                    Sender2.Top = Sender2.Top - 1
                    If ctrlShade.Length > 0 Then ctrlShade(0).Top = ctrlShade(0).Top - 1
                    If ctrlBorder.Length > 0 Then ctrlBorder(0).Top = ctrlBorder(0).Top - 1
                End If
                'down
                If e.KeyValue = 40 Or e.KeyValue = 98 Then
                    Sender2.Top = Sender2.Top + 1
                    If ctrlShade.Length > 0 Then ctrlShade(0).Top = ctrlShade(0).Top + 1
                    If ctrlBorder.Length > 0 Then ctrlBorder(0).Top = ctrlBorder(0).Top + 1
                End If
                'left
                If e.KeyValue = 37 Or e.KeyValue = 100 Then
                    Sender2.Left = Sender2.Left - 1
                    If ctrlShade.Length > 0 Then ctrlShade(0).Left = ctrlShade(0).Left - 1
                    If ctrlBorder.Length > 0 Then ctrlBorder(0).Left = ctrlBorder(0).Left - 1
                End If
                'rigth
                If e.KeyValue = 39 Or e.KeyValue = 102 Then
                    Sender2.Left = Sender2.Left + 1
                    If ctrlShade.Length > 0 Then ctrlShade(0).Left = ctrlShade(0).Left + 1
                    If ctrlBorder.Length > 0 Then ctrlBorder(0).Left = ctrlBorder(0).Left + 1
                End If
                ' Names starting with "l" are text items; their position is shown in the text X/Y
                ' boxes, and every other item's in the image X/Y boxes.
                If Sender2.Name.StartsWith("l") Then
                    txtTextX.Text = Sender2.Left
                    txtTextY.Text = Sender2.Top
                Else
                    txtImgX.Text = Sender2.Left
                    txtImgY.Text = Sender2.Top
                End If
                ChangeOccurred = True
            End If

            ' Alt with Right or Left rotates by 10 degrees; items with "_Shape" in the name are
            ' not rotated.
            If e.Alt Then
                If Not Sender2.Name.Contains("_Shape") Then
                    If e.KeyValue = 39 Or e.KeyValue = 102 Then
                        If Sender2.Name.StartsWith("l") Then
                            ' Text rotation stays within -180 to 180: at 175, adding 10 gives 185,
                            ' so nothing changes.
                            If CDbl(txtTextRotate.Text) + 10 <= 180 Then
                                txtTextRotate.Text = CDbl(txtTextRotate.Text) + 10
                                TrackTextRotate.Value = txtTextRotate.Text
                                bUpdateText = True
                                ' bUpdateText is set only for the length of the EnhanceText call,
                                ' so the text is redrawn with the new angle.
                                EnhanceText("Text", "")
                                bUpdateText = False
                            End If
                        Else
                            ' Image rotation is stepped through the trackbar, and imgRotation then
                            ' redraws the picture at the trackbar's angle.
                            If CDbl(txtImgRotationWidth.Text) < 360 Then
                                TrackImgRotation.Value = CDbl(txtImgRotationWidth.Text) + 10
                                txtImgRotationWidth.Text = TrackImgRotation.Value
                                imgRotation()
                            End If
                        End If
                    ElseIf e.KeyValue = 37 Or e.KeyValue = 100 Then
                        If Sender2.Name.StartsWith("l") Then
                            If CDbl(txtTextRotate.Text) - 10 >= -180 Then
                                txtTextRotate.Text = CDbl(txtTextRotate.Text) - 10
                                TrackTextRotate.Value = txtTextRotate.Text
                                bUpdateText = True
                                EnhanceText("Text", "")
                                bUpdateText = False
                            End If
                        Else
                            If CDbl(txtImgRotationWidth.Text) > -360 Then
                                TrackImgRotation.Value = CDbl(txtImgRotationWidth.Text) - 10
                                txtImgRotationWidth.Text = TrackImgRotation.Value
                                imgRotation()
                            End If
                        End If

                    End If
                End If
            End If


            Dim useReplacePicture As Boolean = True
            ' For picture items with a Tag(14) parameter string, the fifth "|"-separated field set
            ' to "False" switches off keyboard resizing below.
            If Sender2.Name.StartsWith("p") AndAlso Sender2.Tag(14) <> "" Then
                Dim prop As String = Sender2.Tag(14)
                Dim Params As String() = prop.Split(New Char() {"|"c})
                If Params.Length > 0 Then
                    If Params(4) = "False" Then
                        useReplacePicture = False
                    Else
                        useReplacePicture = True
                    End If
                End If
                Params = Nothing
            End If

            ' The AccessibleName of CurPicturebox holds two numbers joined by "X". They are split
            ' into oLeft and oTop, changed by a resize, and written back to the focused item.
            Dim CoOr As String = CurPicturebox.AccessibleName
            Dim cSplits As String() = CoOr.Split(New Char() {"X"c})
            Dim oLeft As Integer
            Dim oTop As Integer
            If cSplits.Length > 0 Then
                oLeft = cSplits(0)
                oTop = cSplits(1)
            End If
            cSplits = Nothing

            'picturebox resize with
            If useReplacePicture = True Then
                Try
                    ' Ctrl with plus (main or numpad) or minus resizes non-text items by 20 pixels
                    ' on the shorter side and keeps the aspect ratio.
                    If e.Control Then
                        If (Not Sender2.Name.StartsWith("l")) And Not Sender2.Name.Contains("_Shape") Then
                            If e.KeyValue = 187 Or e.KeyValue = 107 Then ' '+' plus
                                Dim lWidth As Integer = Sender2.Width
                                Dim lHeight As Integer = Sender2.Height

                                ' Example for a wider item: 300x200 gives Percent2 1.5; the height
                                ' becomes 220 and the width 330.
                                If Sender2.Width > Sender2.Height Then
                                    Dim Percent2 As Double = Sender2.Width / Sender2.Height
                                    Sender2.Height = Sender2.Height + 20
                                    Sender2.Width = Sender2.Height * Percent2
                                    oTop = oTop + 20
                                    oLeft = Sender2.Width
                                    'Shade Effect
                                    If ctrlShade.Length > 0 Then
                                        ctrlShade(0).Height = ctrlShade(0).Height + 20
                                        ctrlShade(0).Width = ctrlShade(0).Height * Percent2
                                    End If
                                    'Border Effect
                                    If ctrlBorder.Length > 0 Then
                                        ctrlBorder(0).Height = ctrlBorder(0).Height + 20
                                        ctrlBorder(0).Width = ctrlBorder(0).Height * Percent2
                                    End If
                                Else
                                    ' Example for a taller or square item: 200x300 gives Percent
                                    ' 1.5; the width becomes 220 and the height 330.
                                    Dim Percent As Double = Sender2.Height / Sender2.Width
                                    Sender2.Width = Sender2.Width + 20
                                    Sender2.Height = Sender2.Width * Percent
                                    oLeft = oLeft + 20
                                    oTop = Sender2.Height
                                    'Shade Effect
                                    If ctrlShade.Length > 0 Then
                                        ctrlShade(0).Width = ctrlShade(0).Width + 20
                                        ctrlShade(0).Height = ctrlShade(0).Width * Percent
                                    End If
                                    'Border Effect
                                    If ctrlBorder.Length > 0 Then
                                        ctrlBorder(0).Width = ctrlBorder(0).Width + 20
                                        ctrlBorder(0).Height = ctrlBorder(0).Width * Percent
                                    End If
                                End If
                            ElseIf e.KeyValue = 189 Or e.KeyValue = 109 Then ' '-' minus
                                ' Shrinking happens only while both sides exceed 40. A 300x200
                                ' item becomes 270x180.
                                If Sender2.Width > 40 And Sender2.Height > 40 Then
                                    Dim lWidth As Integer = Sender2.Width
                                    Dim lHeight As Integer = Sender2.Height

                                    If Sender2.Width > Sender2.Height Then
                                        Dim Percent2 As Double = Sender2.Width / Sender2.Height
                                        Sender2.Height = Sender2.Height - 20
                                        Sender2.Width = Sender2.Height * Percent2
                                        oTop = oTop - 20
                                        oLeft = Sender2.Width
                                        'Shade Effect
                                        If ctrlShade.Length > 0 Then
                                            ctrlShade(0).Height = ctrlShade(0).Height - 20
                                            ctrlShade(0).Width = ctrlShade(0).Height * Percent2
                                        End If
                                        'Border Effect
                                        If ctrlBorder.Length > 0 Then
                                            ctrlBorder(0).Height = ctrlBorder(0).Height - 20
                                            ctrlBorder(0).Width = ctrlBorder(0).Height * Percent2
                                        End If
                                    Else
                                        Dim Percent As Double = Sender2.Height / Sender2.Width 'Rate on Width <> Height
                                        Sender2.Width = Sender2.Width - 20
                                        Sender2.Height = Sender2.Width * Percent
                                        oLeft = oLeft - 20
                                        oTop = Sender2.Height
                                        'Shade Effect
                                        If ctrlShade.Length > 0 Then
                                            ctrlShade(0).Width = ctrlShade(0).Width - 20
                                            ctrlShade(0).Height = ctrlShade(0).Width * Percent
                                        End If
                                        'Border Effect
                                        If ctrlBorder.Length > 0 Then
                                            ctrlBorder(0).Width = ctrlBorder(0).Width - 20
                                            ctrlBorder(0).Height = ctrlBorder(0).Width * Percent
                                        End If
                                    End If
                                End If
                            End If
                            ' The size boxes show the new size, and ChangeOccurred is set for
                            ' every non-text Ctrl key press that reaches this branch.
                            txtImgWidth.Text = Sender2.Width
                            txtImgHeight.Text = Sender2.Height
                            ChangeOccurred = True
                        Else
                            ' On text items, Ctrl with plus or minus changes the font size by 1.
                            ' The new value is applied only if it stays below 1000 or above 1;
                            ' otherwise the counter is put back.
                            If Sender2.Name.StartsWith("l") Then
                                If e.KeyValue = 187 Or e.KeyValue = 107 Then 'keypadplus
                                    intTextSizeVal = intTextSizeVal + 1
                                    ' Example: at 999, plus gives 1000, which fails the test, so
                                    ' the counter returns to 999.
                                    If intTextSizeVal < 1000 Then
                                        cboSize.Text = intTextSizeVal
                                        bUpdateText = True
                                        EnhanceText("Text", "")
                                        bUpdateText = False
                                        ' The counter is re-read from cboSize, so it follows
                                        ' whatever value the combo box ended up with.
                                        intTextSizeVal = CInt(cboSize.Text)
                                    Else
                                        intTextSizeVal = intTextSizeVal - 1
                                    End If
                                ElseIf e.KeyValue = 189 Or e.KeyValue = 109 Then 'minus
                                    intTextSizeVal = intTextSizeVal - 1
                                    If intTextSizeVal > 1 Then
                                        cboSize.Text = intTextSizeVal
                                        bUpdateText = True
                                        EnhanceText("Text", "")
                                        bUpdateText = False
                                        intTextSizeVal = CInt(cboSize.Text)
                                    Else
                                        intTextSizeVal = intTextSizeVal + 1
                                    End If
                                End If
                            End If
                        End If
                    End If
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "Easy Flyer Creator", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End If
            ' Delete, or the numpad decimal key, removes the selected item through the same
            ' handler as the context menu.
            If e.KeyValue = 46 Or e.KeyValue = 110 Then
                'delete
                DeleteToolStripMenuItem_Click(sender, e)
            End If

            ' Alt key presses only rotate, so the stored pair and size are not rewritten. Any
            ' other key writes oLeft/oTop back to AccessibleName and the current size to Tag(15)
            ' as "WidthXHeight".
            If Not e.Alt Then
                Sender2.AccessibleName = oLeft & "X" & oTop
                Sender2.Tag(15) = Sender2.Width & "X" & Sender2.Height
            End If

            ' Focus returns to the main item, so later key presses reach it again.
            Sender2.Select()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Easy Flyer Creator EFC329", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Delete button from Keyboard or by Context Menu. 
    ''' </summary>
    Private Sub DeleteToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles DeleteToolStripMenuItem.Click
        ' The flag is set before any check, so even a press with nothing selected marks the flyer
        ' as changed.
        ChangeOccurred = True
        Try
            GC.Collect()
            Application.DoEvents()

            If Not CurPicturebox Is Nothing Then
                'Unregister control
                Try
                    ' Unregister failures are ignored, so removal always continues.
                    CurPicturebox.Unregister()
                Catch ex As Exception
                End Try
                ' The control's name is looked up in strControlsList, and that index removes the
                ' entry from both strControlsList and cboControls, keeping the two lists in step.
                PicPrintShotcut.Controls.Remove(CurrentSelectedControl)
                Dim intLocation As Integer = strControlsList.IndexOf(CurrentSelectedControl.Name)
                strControlsList.RemoveAt(intLocation)
                cboControls.Items.RemoveAt(intLocation)
                Dim pPath As String
                If Not CurPicturebox.Name.StartsWith("l") Then 'Get workingpath     
                    ' Picture items also lose their copy under the working folder's CurrentFlyer
                    ' directory, matched by the file name of ImageLocation; text items have no
                    ' file.
                    pPath = FlyerWorkingPath & "\CurrentFlyer\" & My.Computer.FileSystem.GetFileInfo(CurPicturebox.ImageLocation).Name
                    If File.Exists(pPath) Then
                        Application.DoEvents()
                        GC.Collect()
                        ' A file still in use is left behind; the item is removed all the same.
                        Try
                            My.Computer.FileSystem.DeleteFile(pPath)
                        Catch ex As IOException
                        End Try
                    End If
                End If
                ' The companions are found by suffix and taken off the panel, so no shade or
                ' border is left behind.
                Dim ctrls As Control() = PicPrintShotcut.Controls.Find(CurPicturebox.Name & "_Shade", True)
                Dim ctrlBorder As Control() = PicPrintShotcut.Controls.Find(CurPicturebox.Name & "_Border", True)
                If ctrls.Length > 0 Then
                    Dim ShadeControl As PictureBoxEx = CType(ctrls(0), PictureBoxEx)
                    PicPrintShotcut.Controls.Remove(ShadeControl)
                    ShadeControl = Nothing
                End If

                If ctrlBorder.Length > 0 Then
                    Dim BorderControl As PictureBoxEx = CType(ctrlBorder(0), PictureBoxEx)
                    PicPrintShotcut.Controls.Remove(BorderControl)
                    BorderControl = Nothing
                End If
                ctrls = Nothing
                ctrlBorder = Nothing
                pPath = Nothing
                ' Both selection fields are cleared, so later handlers see no current item.
                CurrentSelectedControl = Nothing
                CurPicturebox = Nothing

                'Update index of the combobox to be the last value possible
                If PicPrintShotcut.Controls.Count > 0 Then
                    cboControls.SelectedIndex = cboControls.Items.Count - 1
                Else
                    'no controls left so no more deletes.
                    btnImageOption.Enabled = False
                    GrpImgEnhance.Enabled = False
                    GrpText.Enabled = False
                    lblCount = 0
                    picCount = 0
                End If
            Else
                MessageBox.Show(LanguageKeyWords.msgSelectItemToDelete, "Delete", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            GC.Collect()
            Application.DoEvents()
        Catch ex As Exception
            ' Errors whose message begins "The process cannot access the file" are not shown; any
            ' other error is shown.
            If ex.Message.StartsWith("The process cannot access the file") Then
            Else
                MessageBox.Show(ex.Message, "Easy Flyer Creator EFC328", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' This is the main way of rotating the Image. From when we change it on text box, or trackbar.
    ''' </summary>
    Private Sub imgRotation()
        If Not CurPicturebox Is Nothing Then
            ' The typed angle is accepted only between the trackbar's Minimum and Maximum
            ' inclusive; anything outside leaves the picture untouched.
            If CDbl(txtImgRotationWidth.Text) > TrackImgRotation.Minimum - 1 And CDbl(txtImgRotationWidth.Text) < TrackImgRotation.Maximum + 1 Then
                TrackImgRotation.Value = CInt(txtImgRotationWidth.Text)
                If Not CurPicturebox Is Nothing Then
                    FindParentCtrl()
                    If Not CurPicturebox.ImageLocation Is Nothing Then
                        If File.Exists(CurPicturebox.ImageLocation) Then
                            ' The picture is reloaded from its file each time, so ImageEffects
                            ' starts from the stored image instead of the one already on screen.
                            Dim fs As New IO.FileStream(CurPicturebox.ImageLocation, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.Read)
                            Dim bmp As New Bitmap(fs)
                            Dim img As Image = bmp
                            fs.Close()
                            If Not img Is Nothing Then
                                CurPicturebox.Image = ImageEffects(img)
                            End If
                            img = Nothing
                        End If
                    End If
                    TrackImgRotation.Value = CInt(txtImgRotationWidth.Text)
                    ' At zero rotation the size string in Tag(15) goes back into AccessibleName.
                    ' The border and shade effects are then rebuilt, but only if those companions
                    ' exist.
                    If TrackImgRotation.Value = 0 Then
                        CurPicturebox.AccessibleName = CurPicturebox.Tag(15)
                        If Me.Controls.Find(CurPicturebox.Name & "_Border", True).Length > 0 Then
                            ImageBorderEffect()
                        End If
                        If Me.Controls.Find(CurPicturebox.Name & "_Shade", True).Length > 0 Then
                            ImageShadowEffect(CurPicturebox.Image)
                        End If
                    End If
                Else
                    ' This message shows only if CurPicturebox becomes Nothing after the outer
                    ' check.
                    MessageBox.Show(LanguageKeyWords.msgNoItemSelected, "Easy Flyer Creator", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            End If
        End If
    End Sub

End Class
