' Mouse handlers for the elements placed on the flyer canvas PicPrintShotcut, and the routine that
' swaps an element's picture. A shade or border companion control is mapped back to its owning
' element by removing the "_Shade" or "_Border" suffix from its name. Mouse down either builds the
' context menu for that element or records the press point and resize corner, and mouse up clears
' the drag flags. Click selects an element, fills the property panels from its Tag string array
' and un-highlights the others. Double click opens the editor chosen by the element's subtype in
' Tag(13). Shared form state such as CurPicturebox, SubTypeParameters and PluginEditMode carries
' the selection and edit context between these handlers.
Imports System.IO

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    'Microsoft Windows messages to capture
#Region "Message APIs"

#End Region

#Region "Mouse Events"

    ''' <summary>
    ''' On right button, builds and shows the context menu for the pressed element: names starting
    ''' with "p" get the full picture item set and names starting with "l" get a reduced set. On
    ''' left button, stores the press point, the aspect ratio and any corner hit, which later
    ''' mouse-move code can read through _mouseDown, blnResizing and mousepos.
    ''' </summary>
    Public Sub DynaMouse_Down(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        Dim strName As String

        Dim ctrlfound() As Control
        Dim ctrl As Control


        If sender.GetType().ToString().Contains("PictureBoxEx") Then
            strName = CType(sender, PictureBoxEx).Name
            If strName.Contains("_Shade") Then
                strName = strName.Replace("_Shade", "")
            End If
            If strName.Contains("_Border") Then
                strName = strName.Replace("_Border", "")
            End If
        Else
            If sender.GetType().ToString().Contains("Label") Then
                strName = CType(sender, System.Windows.Forms.Label).Name
            End If
        End If

        ' The True argument makes Find search nested controls as well, and only the first match is
        ' used.
        ctrlfound = PicPrintShotcut.Controls.Find(strName, True)
        If ctrlfound.Length > 0 Then
            ctrl = ctrlfound(0)

        End If
        ctrlfound = Nothing

        If ctrl.Name = strName Then

            Try
                If e.Button = MouseButtons.Right Then
                    Dim CurPicBx As PictureBoxEx = CType(ctrl, PictureBoxEx)
                    CurPicBx.BorderStyle = BorderStyle.FixedSingle
                    CurPicturebox = CurPicBx
                    CurPicBx = Nothing
                    ' Item 1 is enabled only while CopyedControl holds something, and the same
                    ' rule is repeated in the label branch.
                    If ctrl.Name.StartsWith("p") Then
                        If CopyedControl Is Nothing Then
                            RClickMenu.Items.Item(1).Enabled = False
                        Else
                            RClickMenu.Items.Item(1).Enabled = True
                        End If
                        RClickMenu.Items.Item(6).Visible = True '-
                        RClickMenu.Items.Item(7).Visible = True 'email
                        ' When strOSName contains "2000", item 7 is shown but disabled.
                        If strOSName.Contains("2000") = False Then
                            RClickMenu.Items.Item(7).Enabled = True
                        Else
                            RClickMenu.Items.Item(7).Enabled = False
                        End If
                        RClickMenu.Items.Item(8).Visible = True ' open file location

                        RClickMenu.Items.Item(PBT_APMPOWERSTATUSCHANGE).Visible = True 'open
                        ' Plain pictures, or elements with no subtype parameters, can use the open
                        ' items. The file-location item also needs the file in Tag(6) to exist on
                        ' disk. Other subtypes get both items disabled.
                        If (ctrl.Tag(13) = "Picture") Or (ctrl.Tag(13) = "") Or (ctrl.Tag(14) = "") Then
                            If File.Exists(ctrl.Tag(6)) Then
                                RClickMenu.Items.Item(8).Enabled = True
                            Else
                                RClickMenu.Items.Item(8).Enabled = False
                            End If
                            RClickMenu.Items.Item(PBT_APMPOWERSTATUSCHANGE).Enabled = True 'open
                        Else
                            RClickMenu.Items.Item(8).Enabled = False
                            RClickMenu.Items.Item(PBT_APMPOWERSTATUSCHANGE).Enabled = False 'open
                        End If
                        RClickMenu.Items.Item(9).Visible = True ' \sep
                        RClickMenu.Items.Item(11).Visible = True '+
                        RClickMenu.Items.Item(SEE_MASK_INVOKELIST).Visible = True 'proterties
                        RClickMenu.Items.Item(13).Visible = True 'layers
                        ' The layers item is enabled only when Tag(7) is non-empty.
                        If ctrl.Tag(7) = "" Then
                            RClickMenu.Items.Item(13).Enabled = False
                        Else
                            RClickMenu.Items.Item(13).Enabled = True
                        End If
                        RClickMenu.Items.Item(14).Visible = True 'sep
                        RClickMenu.Items.Item(15).Visible = True 'layers

                    ElseIf ctrl.Name.StartsWith("l") Then
                        If CopyedControl Is Nothing Then
                            RClickMenu.Items.Item(1).Enabled = False
                        Else
                            RClickMenu.Items.Item(1).Enabled = True
                        End If
                        ' Label elements hide every item from index 6 through 15, including the
                        ' two items addressed by named constants, so only the upper items remain.
                        RClickMenu.Items.Item(6).Visible = False '-
                        RClickMenu.Items.Item(7).Visible = False 'email
                        RClickMenu.Items.Item(8).Visible = False ' open file location
                        RClickMenu.Items.Item(9).Visible = False ' \sep
                        RClickMenu.Items.Item(PBT_APMPOWERSTATUSCHANGE).Visible = False 'open
                        RClickMenu.Items.Item(11).Visible = False '+
                        RClickMenu.Items.Item(SEE_MASK_INVOKELIST).Visible = False 'proterties
                        RClickMenu.Items.Item(13).Visible = False 'layers
                        RClickMenu.Items.Item(14).Visible = False 'sep
                        RClickMenu.Items.Item(15).Visible = False 'layers
                    End If
                    ' The menu is shown at the press point relative to the control, and the same
                    ' point is kept in iMouseDownX and iMouseDownY.
                    iMouseDownX = e.X
                    iMouseDownY = e.Y
                    RClickMenu.Show(ctrl, New Point(e.X, e.Y))
                ElseIf e.Button = MouseButtons.Left Then

                    ' Resizing is allowed by default and switched off when the fifth
                    ' pipe-separated field of Tag(14) is exactly "False". For example,
                    ' "a|b|c|d|False" gives arr(4) = "False".
                    Dim enabled As Boolean = True
                    If ctrl.Name.StartsWith("p") Then
                        If ctrl.Tag(14) <> "" Then
                            Dim tmp As String = CStr(ctrl.Tag(14))
                            Dim arr() As String = tmp.Split("|")
                            If arr.Length > 0 Then
                                If arr(4) = "False" Then
                                    enabled = False
                                Else
                                    enabled = True
                                End If
                            End If
                            arr = Nothing
                        End If
                    End If


                    Me.iMouseDownX = e.X
                    Me.iMouseDownY = e.Y
                    Me._mouseDown = True
                    ' The ratio is always the longer side over the shorter side, so it is at least
                    ' 1. A 200x100 element gives 2, and a 200x300 element gives 1.5.
                    If ctrl.Width > ctrl.Height Then
                        ResizeRatioFactor = ctrl.Width / ctrl.Height
                    Else
                        ResizeRatioFactor = ctrl.Height / ctrl.Width
                    End If



                    ' Each corner has a 15-pixel hot zone. mousepos 1 is top-right, 2
                    ' bottom-right, 3 bottom-left and 4 top-left. On a 200x100 element, a press at
                    ' (190,5) gives 1 and a press at (100,50) clears blnResizing. Presses at x or
                    ' y equal to 0 do not count for the left or top zones.
                    If ctrl.Name.StartsWith("p") And enabled Then
                        If e.X >= ctrl.Width - 15 And e.Y > 0 And e.Y <= 15 Then
                            mousepos = 1
                            blnResizing = True
                        ElseIf e.X >= ctrl.Width - 15 And e.Y >= ctrl.Height - 15 Then
                            mousepos = 2
                            blnResizing = True
                        ElseIf e.X > 0 And e.X <= 15 And e.Y >= ctrl.Height - 15 Then
                            mousepos = 3
                            blnResizing = True
                        ElseIf e.X > 0 And e.X <= 15 And e.Y > 0 And e.Y <= 15 Then
                            mousepos = 4
                            blnResizing = True
                        Else
                            blnResizing = False
                        End If
                    End If

                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Easy Flyer Creator EFC321", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
        ctrl = Nothing
    End Sub

    ''' <summary>
    ''' Ends any drag or resize that started on mouse down.
    ''' </summary>
    Public Sub DynaMouse_UP(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        _mouseDown = False
        blnResizing = False
    End Sub

    ''' <summary>
    ''' Selects the clicked element and loads its values into the text or image panel. If the
    ''' current selection is a label whose text box is blank, BlankLayerMessage decides whether to
    ''' delete it or return focus to the text box, and the click stops there.
    ''' </summary>
    Public Sub DynaClick(ByVal sender As Object, ByVal e As System.EventArgs)
        If CurPicturebox IsNot Nothing Then
            If (txtUpdateText.Text.Trim.Length = 0) And (CurPicturebox.Name.StartsWith("l")) Then
                If BlankLayerMessage() Then
                    DeleteToolStripMenuItem_Click(sender, e)
                Else
                    txtUpdateText.Focus()
                End If
                Exit Sub
            End If
        End If

        Dim arrLabel(15) As String
        Dim strName As String
        Dim ctrl As Control

        Try
            If sender.GetType().ToString().Contains("PictureBoxEx") Then
                strName = CType(sender, PictureBoxEx).Name
                If strName.Contains("_Shade") Then
                    strName = strName.Replace("_Shade", "")
                End If
                If strName.Contains("_Border") Then
                    strName = strName.Replace("_Border", "")
                End If
            End If

            ' Only direct children of the canvas are walked here. The matching element is
            ' highlighted with a single border, and every other PictureBoxEx gets no border, so
            ' one element at most stays highlighted.
            For Each ctrl In Me.PicPrintShotcut.Controls
                If ctrl.Name = strName Then
                    ' cboControls is kept in step by the element's position in strControlsList.
                    cboControls.SelectedIndex = strControlsList.IndexOf(ctrl.Name)
                    Dim CurPicBx As New PictureBoxEx
                    CurPicBx = CType(ctrl, PictureBoxEx)
                    If ctrl.GetType.Name = "PictureBoxEx" Then
                        ' Names containing "label" are text elements and everything else is
                        ' treated as a picture. Each path shows its own group box and hides the
                        ' other one.
                        If ctrl.Name.Contains("label") Then
                            btnImageOption.Enabled = False
                            GrpImgEnhance.Visible = False
                            GrpText.Visible = True
                            CurrentSelectedControl = ctrl
                            CurPicturebox = CurPicBx
                            arrLabel = CType(ctrl.Tag, String())
                            SetControlValues(arrLabel, "label")

                            ' Free typing is allowed only for plain "Text" or untyped labels.
                            ' Generated subtypes keep txtUpdateText disabled.
                            If (arrLabel(13) = "Text") Or (arrLabel(13) = "") Then
                                txtUpdateText.Enabled = True
                            Else
                                txtUpdateText.Enabled = False
                            End If
                            CurPicBx.BorderStyle = BorderStyle.FixedSingle
                            txtTextX.Text = ctrl.Left
                            txtTextY.Text = ctrl.Top
                        Else

                            btnImageOption.Enabled = True
                            If strOSName.Contains("2000") = True Then
                                btnIEditor.Enabled = False
                            End If
                            ShadSelectedControl = ctrl
                            CurrentSelectedControl = ctrl
                            CurPicturebox = CurPicBx
                            arr = CType(ctrl.Tag, String())
                            GrpImgEnhance.Visible = True
                            GrpText.Visible = False
                            CurPicBx.BorderStyle = BorderStyle.FixedSingle
                            SetControlValues(arr, "Picture")
                            ' Browsing for a new file is enabled only for plain or untyped
                            ' pictures.
                            If (arr(13) = "Picture") Or (arr(13) = "") Then
                                btnImgBrowse.Enabled = True
                            Else
                                btnImgBrowse.Enabled = False
                            End If
                            txtImgX.Text = ctrl.Left
                            txtImgY.Text = ctrl.Top
                            txtImgWidth.Text = ctrl.Width
                            txtImgHeight.Text = ctrl.Height
                        End If


                        ' Touch input is unregistered before registering again, so the element is
                        ' registered for touch again on each click.
                        CurPicturebox.Select()
                        CurPicturebox.Unregister()
                        If Not CurPicturebox.Register() Then
                            MessageBox.Show("Failed to register for touch input")
                        End If
                    End If
                Else
                    If ctrl.GetType.Name = "PictureBoxEx" Then
                        Dim CurPicBx As New PictureBoxEx
                        CurPicBx = CType(ctrl, PictureBoxEx)
                        CurPicBx.BorderStyle = BorderStyle.None
                    End If
                End If
            Next

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Easy Flyer Creator EFC304", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            arrLabel = Nothing
            ' The canvas is redrawn even on error so the border changes become visible.
            Me.PicPrintShotcut.Refresh()
        End Try

    End Sub

    ''' <summary>
    ''' Opens the editor that fits the element's Tag(13) subtype. Plain pictures get a file dialog
    ''' and then ReplacePicture. "Text" labels get focus in the text box. "Database Field" and
    ''' "Ticket Number" reopen their dialogs in edit mode. Any other subtype re-runs the plugin menu
    ''' item whose Tag equals it.
    ''' </summary>
    Public Sub DynaDblClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim strName As String
        Dim ctrlfound() As Control
        Try

            If sender.GetType().ToString().Contains("PictureBoxEx") Then
                strName = CType(sender, PictureBoxEx).Name
            End If
            ctrlfound = PicPrintShotcut.Controls.Find(strName, True)
            If ctrlfound.Length > 0 Then
                CurPicturebox = CType(ctrlfound(0), PictureBoxEx)

            End If
            ctrlfound = Nothing

            If strName.Contains("label") = False Then


                If (CurPicturebox.Tag(13) = "Picture") Or (CurPicturebox.Tag(13) = "") Then
                    OpenFileDialog1.Title = "Select Image File"
                    OpenFileDialog1.Filter = "All Graphic Files|*.jpg;*.bmp;*.gif;*.png|JPEG Files|*.jpg|Gif Files|*.gif|Bmp Files|*.bmp|PNG Files|*.png"
                    OpenFileDialog1.FileName = ""
                    ' The dialog starts in the folder of the current image file when that file
                    ' exists, and otherwise in the Pictures folder under the startup path.
                    If (CurPicturebox.Tag(6) IsNot Nothing) Or (CurPicturebox.Tag(6) <> "") Then
                        If File.Exists(CurPicturebox.Tag(6)) Then
                            OpenFileDialog1.InitialDirectory = System.IO.Path.GetDirectoryName(CurPicturebox.Tag(6)) & "\"
                        Else
                            OpenFileDialog1.InitialDirectory = Application.StartupPath & "\Pictures"
                        End If
                    Else
                        OpenFileDialog1.InitialDirectory = Application.StartupPath & "\Pictures"
                    End If
                    _extender.DialogViewType = FileDialogExtender.DialogViewTypes.Thumbnails
                    _extender.Enabled = True
                    OpenFileDialog1.ShowDialog()

                    ' An empty FileName means nothing was chosen and the picture is left
                    ' unchanged.
                    If OpenFileDialog1.FileName <> "" Then
                        ReplacePicture(OpenFileDialog1.FileName)
                    End If

                Else
                    ' The plugin is reopened by clicking its own menu item after SubTypeParameters
                    ' and PluginEditMode are set, so the plugin receives the stored parameters.
                    For Each mnuitem As ToolStripMenuItem In TSbtnPlugins.DropDownItems
                        If CurPicturebox.Tag(13) = mnuitem.Tag Then
                            SubTypeParameters = CurPicturebox.Tag(14)
                            PluginEditMode = True
                            mnuitem.PerformClick()
                        End If
                    Next
                End If
                ' Re-enables the canvas, which ReplacePicture disables while it works.
                Me.PicPrintShotcut.Enabled = True
            Else
                If (CurPicturebox.Tag(13) = "Text") Or (CurPicturebox.Tag(13) = "") Then
                    Me.txtUpdateText.Select()
                ElseIf (CurPicturebox.Tag(13) = "Database Field") Then
                    dlgDynamicTextWizard.EditMode = True
                    SubTypeParameters = CurPicturebox.Tag(14)
                    ' The first two pipe-separated fields are the data source path and the table
                    ' name. For example, "src|tbl" sets strDataSourcePath to "src" and
                    ' strDataTableName to "tbl".
                    Dim arrparam() As String = SubTypeParameters.Split("|")
                    If arrparam.Length > 0 Then
                        strDataSourcePath = arrparam(0)
                        strDataTableName = arrparam(1)
                    End If
                    arrparam = Nothing

                    If dlgDynamicTextWizard.ShowDialog() = Windows.Forms.DialogResult.OK Then
                        ' bUpdateText is raised only for the duration of the EnhanceText call, and
                        ' the panels are re-enabled afterwards.
                        bUpdateText = True
                        EnhanceText("Database Field", SubTypeParameters)
                        bUpdateText = False
                        If Me.GrpImgEnhance.Enabled = False Then
                            Me.GrpImgEnhance.Enabled = True
                        End If
                        If Me.GrpText.Enabled = False Then
                            Me.GrpText.Enabled = True
                        End If
                    End If
                ElseIf (CurPicturebox.Tag(13) = "Ticket Number") Then
                    dlgTicketNumber.EditMode = True
                    SubTypeParameters = CurPicturebox.Tag(14)
                    If dlgTicketNumber.ShowDialog() = Windows.Forms.DialogResult.OK Then
                        bUpdateText = True
                        EnhanceText("Ticket Number", SubTypeParameters)
                        bUpdateText = False
                        If Me.GrpImgEnhance.Enabled = False Then
                            Me.GrpImgEnhance.Enabled = True
                        End If
                        If Me.GrpText.Enabled = False Then
                            Me.GrpText.Enabled = True
                        End If
                    End If
                Else
                    For Each mnuitem As ToolStripMenuItem In TSbtnPlugins.DropDownItems
                        If CurPicturebox.Tag(13) = mnuitem.Tag Then
                            SubTypeParameters = CurPicturebox.Tag(14)
                            PluginEditMode = True
                            mnuitem.PerformClick()
                        End If
                    Next

                End If

            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Easy Flyer Creator EFC323", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Loads a new image into CurPicturebox and records it in the element's Tag. In normal mode the
    ''' chosen file is first copied into the CurrentFlyer working folder. In plugin edit mode
    ''' NewPicName is a name already inside that folder, and the element is resized to the image.
    ''' The previous image file is deleted at the end.
    ''' </summary>
    Private Sub ReplacePicture(ByVal NewPicName As String)
        Try

            Dim strimgFilename As String
            Dim fs As FileStream
            Dim img As Image
            Dim bm As Bitmap
            Dim bm1 As Bitmap
            Dim fs1 As FileStream
            Dim strExtention As String

            ' Marks the flyer as changed. The canvas stays disabled until the Finally block
            ' re-enables it.
            ChangeOccurred = True
            Me.PicPrintShotcut.Enabled = False
            Dim strImgCarrierDestination As String = ""
            Dim strImgCarrierSource As String = ""
            strImgCarrierSource = NewPicName
            strImgCarrierDestination = NewPicName
            GC.Collect()
            ' The old location is captured before ImageLocation is overwritten, so that file can
            ' be deleted after the swap.
            Dim SaveFileLocation As String = CurPicturebox.ImageLocation
            If Not PluginEditMode Then


                strimgFilename = strImgCarrierSource
                ' CheckFileName supplies the name used for the working copy.
                Dim TmpImgFileStr As String = Me.CheckFileName(strimgFilename)
                strExtention = System.IO.Path.GetExtension(NewPicName)

                ' GIF files are rewritten rather than copied, so that pixels of the exact color
                ' 248,25,251 become transparent in the saved copy.
                If strExtention = ".gif" Then
                    Dim tempimage As New Bitmap(NewPicName)
                    Dim colorFirst As Drawing.Color = tempimage.GetPixel(1, 1)
                    Dim colorNew As System.Drawing.Color = Drawing.Color.FromArgb(248, 25, 251)
                    tempimage.MakeTransparent(colorNew)
                    tempimage.Save((Me.FlyerWorkingPath & "\CurrentFlyer\" & My.Computer.FileSystem.GetFileInfo(TmpImgFileStr).Name).Replace("\", "/"))

                Else
                    File.Copy(strImgCarrierDestination, Me.FlyerWorkingPath & "\CurrentFlyer\" & My.Computer.FileSystem.GetFileInfo(TmpImgFileStr).Name)
                End If
                strSelectedImage = Me.FlyerWorkingPath & "\CurrentFlyer\" & My.Computer.FileSystem.GetFileInfo(TmpImgFileStr).Name
                ' The working copy is opened read-only with read sharing and passed to BitmapCopy.
                ' The stream is closed right after.
                fs = New FileStream(strSelectedImage, FileMode.Open, FileAccess.Read, FileShare.Read)

                bm = BitmapCopy(fs)

                img = bm
                fs.Close()
                CurPicturebox.ImageLocation = strSelectedImage

            Else
                ' In plugin mode the destination is the working folder plus NewPicName, and no
                ' copy is made.
                strImgCarrierDestination = Me.FlyerWorkingPath & "\CurrentFlyer\" & NewPicName
                strSelectedImage = strImgCarrierDestination
                CurPicturebox.ImageLocation = strSelectedImage
            End If

            If PluginEditMode Then

                fs1 = New FileStream(strSelectedImage, FileMode.Open, FileAccess.Read, FileShare.Read)

                bm1 = BitmapCopy(fs1)
                img = bm1
                fs1.Close()
                ' Converts pixels to on-screen size through zoom percent and DPI relative to 300.
                ' For example, 600 px at zoom 50 and DPI 96 gives 600*50/100*96/300 = 96.
                CurPicturebox.Width = CInt(bm1.Width * lPageZoomFactor / 100 * lDpi / 300)
                CurPicturebox.Height = CInt(bm1.Height * lPageZoomFactor / 100 * lDpi / 300)

                CurPicturebox.AccessibleName = CStr(CurPicturebox.Width) & "X" & CStr(CurPicturebox.Height)
                ' Tag(15) and AccessibleName both store the size as "WIDTHXHEIGHT", for example
                ' "96X64".
                CurPicturebox.Tag(15) = CStr(CurPicturebox.Width) & "X" & CStr(CurPicturebox.Height)

            End If

            Dim arr(15) As String
            arr = CType(CurPicturebox.Tag, String())
            ' In normal mode strImgCarrierDestination still equals NewPicName. Tag(6) and
            ' txtImgLocation therefore record the file the user chose, while ImageLocation points
            ' at the working copy.
            arr(6) = (strImgCarrierDestination)
            arr(6) = strImgCarrierDestination
            txtImgLocation.Text = strImgCarrierDestination
            ' Subtype parameters are kept for generated elements and cleared for plain pictures.
            If CurPicturebox.Tag(13) <> "Picture" Then
                arr(14) = SubTypeParameters
            Else
                arr(14) = ""
            End If

            CurPicturebox.Tag = arr

            ' Because arr(6) was just set to the new path, the raw image is used only when that
            ' path is empty and arr(5) is 0. Otherwise the image passes through ImageEffects.
            If (arr(5) = 0) And (arr(6) = "") Then
                CurPicturebox.Image = img
            Else

                CurPicturebox.Image = ImageEffects(img)

                CurPicturebox.Refresh()
            End If

            arr = Nothing
            img = Nothing
            ' Unreferenced images are collected and pending messages processed before the previous
            ' file is deleted.
            GC.Collect()
            Application.DoEvents()
            If My.Computer.FileSystem.FileExists(SaveFileLocation) Then
                My.Computer.FileSystem.DeleteFile(SaveFileLocation)
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Easy Flyer Creator EFC324", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' The canvas is always re-enabled and the element re-selected, even after an error.
            Me.PicPrintShotcut.Enabled = True
            CurPicturebox.Select()
        End Try
    End Sub

#End Region

End Class
