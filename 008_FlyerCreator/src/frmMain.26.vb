' Page setup, zoom, rulers, template selection, file property sheets and external plugins for the
' main flyer form. The zoom, DPI and page-size handlers set lOldDpi and then run
' UpdateTemplateWithNewSettings, which fills TemplateWidth and TemplateHeight in inches, refreshes
' the dimension text boxes, rescales the page and recentres the scroll panel. LoadPlugins fills
' two menus from Plugins.xml, and each plugin entry keeps its executable name in
' AccessibleDescription. PluginSelect runs that executable with SubTypeParameters as its argument,
' waits for it to exit and turns its pipe-separated standard output into a new or replaced picture
' or text control.
Imports System.IO
Imports Manina.Windows.Forms
Imports System.Runtime.InteropServices

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only Enter applies a typed zoom. Input that is not a number is ignored. A value outside 10
    ''' to 200 is only clamped in the text (for example 250 becomes 200), and the page is not
    ''' rescaled until Enter is pressed again.
    ''' </summary>
    Private Sub ToolStripCmbFlyerZoom_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ToolStripCmbFlyerZoom.KeyDown
        If e.KeyCode = Keys.Enter Then
            Dim zoomValue As Double
            If Not Double.TryParse(ToolStripCmbFlyerZoom.Text, zoomValue) Then Exit Sub
            If zoomValue >= 10 And zoomValue <= 200 Then
                ' The current DPI is saved as the old DPI before rescaling, as every zoom and DPI
                ' path here does.
                lOldDpi = lDpi
                UpdateTemplateWithNewSettings()
            ElseIf zoomValue < 10 Then
                ToolStripCmbFlyerZoom.Text = CStr(10)
            ElseIf zoomValue > 200 Then
                ToolStripCmbFlyerZoom.Text = CStr(200)
            End If
        End If
    End Sub

    Private Sub ToolStripCmbFlyerZoom_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripCmbFlyerZoom.SelectedIndexChanged
        lOldDpi = lDpi
        UpdateTemplateWithNewSettings()
    End Sub

    ''' <summary>
    ''' Sets the page size in inches from the orientation and the page-size combo, then rebuilds the
    ''' view. If neither orientation button is checked, or the combo text matches no case, the
    ''' previous TemplateWidth and TemplateHeight stay in place.
    ''' </summary>
    Private Sub UpdateTemplateWithNewSettings()
        ChangeOccurred = True
        If rbtnPagePortrait.Checked = True Then
            Select Case CmbUpdatePageSize.Text
                Case "A4" 'A4 = 8.27 W × 11.69 H
                    TemplateWidth = 8.27
                    TemplateHeight = 11.69
                Case "Letter" ' Letter = 8.5 W × 11 H
                    TemplateWidth = 8.5
                    TemplateHeight = 11
                Case "Legal" 'Legal = 8.5 W × 14 H
                    TemplateWidth = 8.5
                    TemplateHeight = 14
                Case "A5" 'A5 = 5.83 W × 8.27 H
                    TemplateWidth = 5.83
                    TemplateHeight = 8.27
                Case "A3" 'A3 = 11.7 W × 16.5 H
                    TemplateWidth = 11.7
                    TemplateHeight = 16.5
                Case "A7" 'A7 = 2.9 W × 4.1 H
                    TemplateWidth = 2.9
                    TemplateHeight = 4.1
                Case "Custom Size"
                    ' A custom size comes from strFlyerTempValues as "width|height" in inches, so
                    ' "5|7" gives a 5 × 7 inch page.
                    Dim strData() As String = strFlyerTempValues.Split("|")
                    If strData.Length > 0 Then
                        TemplateWidth = CDbl(strData(0))
                        TemplateHeight = CDbl(strData(1))
                    End If
                    strData = Nothing
            End Select
        ElseIf rbtnPageLandscape.Checked = True Then
            Select Case CmbUpdatePageSize.Text
                Case "A4" '297 mm,  210 mm 
                    TemplateWidth = 11.69
                    TemplateHeight = 8.27
                Case "Letter" ' Letter = 11 W × 8.5 H
                    TemplateWidth = 11
                    TemplateHeight = 8.5
                Case "Legal" ' Legal = 14 W × 8.5 H
                    TemplateWidth = 14
                    TemplateHeight = 8.5
                Case "A5" 'A5 = 8.27 W × 5.83 H
                    TemplateWidth = 8.27
                    TemplateHeight = 5.83
                Case "A3" 'A3 = 16.5 W × 11.7 H
                    TemplateWidth = 16.5
                    TemplateHeight = 11.7
                Case "A7" 'A7 = 4.1 W × 2.9 H
                    TemplateWidth = 4.1
                    TemplateHeight = 2.9
                Case "Custom Size"
                    Dim strData() As String = strFlyerTempValues.Split("|")
                    If strData.Length > 0 Then
                        TemplateWidth = CDbl(strData(0))
                        TemplateHeight = CDbl(strData(1))
                    End If
                    strData = Nothing
            End Select
        End If

        ' The text boxes are refreshed before the zoom, from the new inch values and the current
        ' scale unit.
        UpdatePageDimentionsTB()

        ' The scroll area is reset to zero before SetPageAndCtrlZoom runs, so no old scroll offset
        ' is carried into the new layout.
        pnlInnerEnterData.AutoScrollMinSize = New Size(0, 0)
        pnlInnerEnterData.AutoScrollPosition = New Point(0, 0)
        SetPageAndCtrlZoom()

        ' With a fixed zoom, the scroll area takes the size of the page picture and the view is
        ' centred. For a 1000 × 1400 page in a 600 × 700 client area, the scroll position becomes
        ' (200, 350).
        If ToolStripCmbFlyerZoom.Text.StartsWith("Auto") = False Then
            pnlInnerEnterData.AutoScrollMinSize = New Size(Me.PicPrintShotcut.Width, Me.PicPrintShotcut.Height)
            pnlInnerEnterData.AutoScrollPosition = New Point(CInt((Me.pnlInnerEnterData.AutoScrollMinSize.Width / 2) - (Me.pnlInnerEnterData.ClientRectangle.Width / 2)), CInt((Me.pnlInnerEnterData.AutoScrollMinSize.Height / 2) - (Me.pnlInnerEnterData.ClientSize.Height / 2)))
            pnlInnerEnterData.AutoScrollOffset = New Point(0, -140)
        End If

        ' Rulers are lined up with the page after it moves, offset by the panel's own position on
        ' the form.
        Me.PicHorizentalRuler.Left = Me.PicPrintShotcut.Left + Me.pnlInnerEnterData.Left
        Me.PicVerticalRuler.Top = Me.PicPrintShotcut.Top + Me.pnlInnerEnterData.Top
    End Sub

    ''' <summary>
    ''' lDpi is updated and the rulers follow it at once. The template is rebuilt only while the
    ''' data group is shown and no page is loading; otherwise lOldDpi keeps the previous DPI until a
    ''' later rescale.
    ''' </summary>
    Private Sub CmbUpdatePageDpi_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbUpdatePageDpi.SelectedIndexChanged
        lOldDpi = lDpi
        lDpi = CInt(CmbUpdatePageDpi.Text)
        PicHorizentalRuler._DpiX = lDpi
        PicVerticalRuler._DpiX = lDpi
        If currentGroup = "grpData" And bPageLoading = False Then
            UpdateTemplateWithNewSettings()
            ' After the rebuild, the old and new DPI are the same again, so a later rescale does
            ' not apply this DPI change twice.
            lOldDpi = lDpi
        End If
    End Sub

    ''' <summary>
    ''' The width and height boxes can be edited only for "Custom Size"; every preset makes them
    ''' read-only before the rebuild.
    ''' </summary>
    Private Sub CmbUpdatePageSize_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbUpdatePageSize.SelectedIndexChanged
        If bPageLoading = False Then
            If currentGroup = "grpData" Then
                If Me.CmbUpdatePageSize.Text <> "Custom Size" Then
                    Me.txtUpdatePageHeight.Enabled = False
                    Me.txtUpdatePageWidth.Enabled = False
                Else
                    Me.txtUpdatePageHeight.Enabled = True
                    Me.txtUpdatePageWidth.Enabled = True
                End If
                UpdateTemplateWithNewSettings()
                Me.PicPrintShotcut.Refresh()
            End If
        End If
    End Sub

    Private Sub CmbUpdatePageScale_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbUpdatePageScale.SelectedIndexChanged
        If bPageLoading = False Then UpdatePageDimentionsTB()
    End Sub

    ''' <summary>
    ''' Turns the inch size into the chosen unit for display. For A4 portrait: CM gives 21.0058 ×
    ''' 29.6926, MM gives 210.058 × 296.926, and Pixels at 300 DPI gives 2481 × 3507. An unknown
    ''' unit text leaves the boxes unchanged.
    ''' </summary>
    Private Sub UpdatePageDimentionsTB()
        ChangeOccurred = True
        Select Case CmbUpdatePageScale.Text
            Case "Inch"
                Me.txtUpdatePageWidth.Text = CStr(TemplateWidth)
                Me.txtUpdatePageHeight.Text = CStr(TemplateHeight)
            Case "CM"
                Me.txtUpdatePageWidth.Text = CStr(2.54 * TemplateWidth)
                Me.txtUpdatePageHeight.Text = CStr(2.54 * TemplateHeight)
            Case "MM"
                Me.txtUpdatePageWidth.Text = CStr(25.4 * TemplateWidth)
                Me.txtUpdatePageHeight.Text = CStr(25.4 * TemplateHeight)
            Case "Pixels"
                Me.txtUpdatePageWidth.Text = CStr(lDpi * TemplateWidth)
                Me.txtUpdatePageHeight.Text = CStr(lDpi * TemplateHeight)
        End Select
    End Sub

    ''' <summary>
    ''' During a scroll, each ruler is placed from the page picture's position plus the thickness of
    ''' the other ruler, so it keeps pace with the page along the scrolled axis only.
    ''' </summary>
    Private Sub pnlInnerEnterData_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles pnlInnerEnterData.Scroll
        If e.ScrollOrientation = ScrollOrientation.HorizontalScroll Then
            PicHorizentalRuler.Left = Me.PicPrintShotcut.Left + Me.PicVerticalRuler.Width
        ElseIf e.ScrollOrientation = ScrollOrientation.VerticalScroll Then
            PicVerticalRuler.Top = Me.PicPrintShotcut.Top + Me.PicHorizentalRuler.Height
        End If
    End Sub

    ''' <summary>
    ''' A double-click acts like the Next button, opening the template that the click has just
    ''' selected.
    ''' </summary>
    Private Sub lvTemplatesNew_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvTemplatesNew.DoubleClick
        btnNext_Click(sender, e)
    End Sub

    ''' <summary>
    ''' The selected name drops the folder and extension, so an item "Sale.flyer" shows as "[ Sale
    ''' ]". SelectionChanged below does the same for keyboard selection.
    ''' </summary>
    Private Sub lvTemplatesNew_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs) Handles lvTemplatesNew.ItemClick
        strSelectedFlyerName = Path.GetFileNameWithoutExtension(e.Item.Text)
        Me.lblCurrentFlyerName.Text = "[ " & strSelectedFlyerName & " ]"
    End Sub

    Private Sub lvTemplatesNew_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs) Handles lvTemplatesNew.SelectionChanged
        If lvTemplatesNew.SelectedItems.Count > 0 Then
            strSelectedFlyerName = Path.GetFileNameWithoutExtension(lvTemplatesNew.SelectedItems(0).Text)
            Me.lblCurrentFlyerName.Text = "[ " & strSelectedFlyerName & " ]"
        End If
    End Sub

    ''' <summary>
    ''' A path typed in the image location box is preferred if that file exists; otherwise the
    ''' current picture's ImageLocation is used. Any exception shows a localized error instead of
    ''' crashing.
    ''' </summary>
    Private Sub ImagePropertyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImagePropertyToolStripMenuItem.Click
        Try
            If File.Exists(txtImgLocation.Text) Then
                ShowFilePropDialog(txtImgLocation.Text)
            Else
                ShowFilePropDialog(CurPicturebox.ImageLocation)
            End If
        Catch ex As Exception
            MessageBox.Show(LanguageKeyWords.ImagePropertyShowError, "Easy Flyer Creator", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the Windows shell property sheet for a file through ShellExecuteEx with the
    ''' "properties" verb. The structure's cbSize must hold its marshalled size for the call to
    ''' accept it.
    ''' </summary>
    Private Sub ShowFilePropDialog(ByVal strFilePath As String)
        Dim ExecuteInfo As New SHELLEXECUTEINFO()
        ExecuteInfo.cbSize = Marshal.SizeOf(ExecuteInfo)
        ExecuteInfo.fMask = 12
        ExecuteInfo.lpVerb = "properties"
        ExecuteInfo.lpFile = strFilePath
        ShellExecuteEx(ExecuteInfo)
    End Sub

    Private Sub PropertyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PropertyToolStripMenuItem.Click
        ImagePropertyToolStripMenuItem_Click(sender, e)
    End Sub

#Region "Plugin Coding"
    ''' <summary>
    ''' Rebuilds both plugin menus from scratch: first the two built-in entries (ticket number and
    ''' database field), then one entry per plugin. Both menus get identical items with the same
    ''' Click handlers. Any exception stops loading at that point, keeps the items added so far and
    ''' shows the message.
    ''' </summary>
    Private Sub LoadPlugins()
        Try
            TSbtnPlugins.DropDownItems.Clear()
            AddNewToolStripMenuItem.DropDownItems.Clear()
            Dim tbrItemTicket As ToolStripMenuItem = DirectCast(TSbtnPlugins.DropDownItems.Add(LanguageKeyWords.strTicketNumber), ToolStripMenuItem)
            tbrItemTicket.Image = My.Resources.create_ticket
            tbrItemTicket.AccessibleDescription = "Ticket Number"
            AddHandler tbrItemTicket.Click, AddressOf Me.btnAddTicketNumber_Click
            Dim mnuAddNewTicket As ToolStripMenuItem = DirectCast(AddNewToolStripMenuItem.DropDownItems.Add(LanguageKeyWords.strTicketNumber), ToolStripMenuItem)
            mnuAddNewTicket.Image = My.Resources.create_ticket
            mnuAddNewTicket.AccessibleDescription = "Ticket Number"
            AddHandler mnuAddNewTicket.Click, AddressOf Me.btnAddTicketNumber_Click

            Dim tbrItemDBField As ToolStripMenuItem = DirectCast(TSbtnPlugins.DropDownItems.Add(LanguageKeyWords.strDBField), ToolStripMenuItem)
            tbrItemDBField.Image = My.Resources.table_add
            tbrItemDBField.AccessibleDescription = "Database Field (Mail Merge)"
            AddHandler tbrItemDBField.Click, AddressOf Me.btnDatabaseItem_Click
            Dim mnuAddNewDBField As ToolStripMenuItem = DirectCast(AddNewToolStripMenuItem.DropDownItems.Add(LanguageKeyWords.strDBField), ToolStripMenuItem)
            mnuAddNewDBField.Image = My.Resources.table_add
            mnuAddNewDBField.AccessibleDescription = "Database Field (Mail Merge)"
            AddHandler mnuAddNewDBField.Click, AddressOf Me.btnDatabaseItem_Click

            Dim pluginsDoc As New Xml.XmlDocument()
            ' Plugins.xml is read from the application's startup folder. With no resolver set,
            ' external resources such as a DTD are not fetched, and the reader is closed even if
            ' Load throws.
            Dim xmlRead As New Xml.XmlTextReader(Application.StartupPath & "\Plugins.xml")
            Try
                xmlRead.XmlResolver = Nothing
                pluginsDoc.Load(xmlRead)
            Finally
                xmlRead.Close()
            End Try
            Dim objPlugins As Xml.XmlNodeList = pluginsDoc.GetElementsByTagName("Languages")

            Dim xmlNd As Xml.XmlNode
            Dim plgName As String, plgFileName As String, plgToolBarItem As ToolStripMenuItem
            Dim plgAddNewItem As ToolStripMenuItem, plgIcon As IntPtr
            Dim lCurrentInst As IntPtr

            ' Each "Languages" element holds the plugin's display names by child position, and its
            ' next sibling holds the plugin's executable file name.
            For Each xmlNd In objPlugins
                Dim xmlNext As Xml.XmlNode = xmlNd.NextSibling

                ' The language code picks the child index: 0 for English, 1 Spanish, 2 German, 3
                ' French, and 4 for Arabic and any other code.
                Select Case LanguageKeyWords.LanguageCode
                    Case "us-EN"
                        If My.Settings.CurrLanguage <> "Arabic" Then
                            plgName = xmlNd.ChildNodes(0).InnerText
                        Else
                            plgName = xmlNd.ChildNodes(4).InnerText
                        End If
                    Case "ES"
                        plgName = xmlNd.ChildNodes(1).InnerText
                    Case "DE"
                        plgName = xmlNd.ChildNodes(2).InnerText
                    Case "FR"
                        plgName = xmlNd.ChildNodes(3).InnerText
                    Case Else
                        plgName = xmlNd.ChildNodes(4).InnerText
                End Select

                plgToolBarItem = DirectCast(TSbtnPlugins.DropDownItems.Add(plgName), ToolStripMenuItem)
                ' Tag always holds the first child's text, whatever language is on display.
                plgToolBarItem.Tag = xmlNd.ChildNodes(0).InnerText
                ' PluginSelect later launches this file name from the Plugins folder, so it has to
                ' match the executable there.
                plgToolBarItem.AccessibleDescription = xmlNext.InnerText
                AddHandler plgToolBarItem.Click, AddressOf Me.PluginSelect

                plgAddNewItem = DirectCast(AddNewToolStripMenuItem.DropDownItems.Add(plgName), ToolStripMenuItem)
                plgAddNewItem.Tag = xmlNd.ChildNodes(0).InnerText
                plgAddNewItem.AccessibleDescription = xmlNext.InnerText
                AddHandler plgAddNewItem.Click, AddressOf Me.PluginSelect
                lCurrentInst = Marshal.GetHINSTANCE(System.Reflection.Assembly.GetExecutingAssembly().GetModules()(0))
                Try
                    ' Index 0 asks for the first icon in the plugin executable. A zero handle
                    ' means no icon, and the item is left without an image.
                    plgIcon = ExtractIcon(lCurrentInst, Application.StartupPath & "\Plugins\" & xmlNext.InnerText, 0)
                Catch ex As Exception
                    ' Without shell32 (not on Windows) there is no icon, as for an exe that has none.
                    plgIcon = IntPtr.Zero
                End Try
                If Not plgIcon.Equals(IntPtr.Zero) Then
                    plgToolBarItem.Image = Bitmap.FromHicon(plgIcon)
                    plgAddNewItem.Image = Bitmap.FromHicon(plgIcon)
                    ' The icon handle is released only after both bitmaps have been made from it.
                    DestroyIcon(plgIcon)
                End If
            Next
            pluginsDoc = Nothing
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Easy Flyer Creator EFC309", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Runs the clicked plugin as a child process and applies its result. Parameters are
    ''' pipe-separated: in new mode the string is "|||dpi|False|language" (six fields); in edit mode
    ''' fields 3 and 5 of the existing string are refreshed with the current DPI and language.
    ''' </summary>
    Private Sub PluginSelect(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Not TypeOf sender Is ToolStripMenuItem Then Exit Sub
        Dim plugin As ToolStripMenuItem = DirectCast(sender, ToolStripMenuItem)
        Dim formState As FormWindowState = Me.WindowState
        Dim sOuput As String
        Dim procOutData As StreamReader = Nothing
        Dim procErrData As StreamReader = Nothing

        sOuput = ""
        Try
            If PluginEditMode = False Then
                SubTypeParameters = "|||" & lDpi & "|" & False & "|" & My.Settings.CurrLanguage
            Else
                Dim parameters As String = SubTypeParameters
                Dim splitParams() As String = parameters.Split("|")
                If splitParams.Length > 0 Then
                    splitParams(3) = CStr(lDpi)
                    splitParams(5) = My.Settings.CurrLanguage
                    SubTypeParameters = String.Join("|", splitParams)
                End If
                splitParams = Nothing
            End If
            ' The executable is the file named in the menu item's AccessibleDescription, and the
            ' whole parameter string is passed as one argument string.
            Dim processInfo As ProcessStartInfo = New System.Diagnostics.ProcessStartInfo(Application.StartupPath & "/Plugins/" & plugin.AccessibleDescription, SubTypeParameters)
            processInfo.ErrorDialog = False
            processInfo.UseShellExecute = False
            processInfo.RedirectStandardError = True
            processInfo.RedirectStandardInput = True
            processInfo.RedirectStandardOutput = True

            Dim polOutput As Process = New Process()
            polOutput.StartInfo = processInfo
            ' The form is minimized while the plugin runs and is put back to its earlier window
            ' state after the plugin exits.
            Dim polStarted As Boolean = polOutput.Start()
            Me.WindowState = FormWindowState.Minimized
            If polStarted Then
                procOutData = polOutput.StandardOutput
                procErrData = polOutput.StandardError
                ' The form waits here until the plugin exits; whatever the plugin writes to
                ' standard output is its result.
                ' Mono keeps the pointer grab of the click that got here: let go of it, so that the companion takes the mouse.
                Capture = True : Capture = False
                ' Standard error is drained in the background while standard output is read to the
                ' end, so neither pipe can fill and block the plugin before it exits.
                Dim errRead As Threading.Tasks.Task(Of String) = procErrData.ReadToEndAsync()
                sOuput = procOutData.ReadToEnd()
                polOutput.WaitForExit()
                errRead.Wait()
            End If
            polOutput.Close()
            polOutput.Dispose()
            Me.WindowState = formState

            ' Output is "kind|name|value|…": for "Picture", field 2 is a file in the CurrentFlyer
            ' working folder and field 1 is passed to AddPicture, so "Picture|X|img.png" adds
            ' img.png. Any other kind makes field 2 the text and field 1 the EnhanceText type. The
            ' raw output becomes the new SubTypeParameters.
            If sOuput <> "" Then
                Dim parameters As String() = sOuput.Split("|")
                If parameters.Length > 0 Then
                    SubTypeParameters = sOuput
                    If parameters(0) = "Picture" Then
                        Try
                            If PluginEditMode = False Then
                                Call AddPicture(FlyerWorkingPath & "\CurrentFlyer\" & parameters(2), False, parameters(1), sOuput)
                            Else
                                Call ReplacePicture(parameters(2))
                                PluginEditMode = False
                            End If
                        Catch ex As Exception
                            MessageBox.Show(ex.Message, "Easy Flyer Creator EFC360", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End Try
                    Else
                        ' NewTextCtrl or bUpdateText is set only around the EnhanceText call,
                        ' choosing between a new control and an update of the selected one.
                        If PluginEditMode = False Then
                            txtText.Text = parameters(2)
                            NewTextCtrl = True
                            Call EnhanceText(parameters(1), SubTypeParameters)
                            NewTextCtrl = False
                        Else
                            txtUpdateText.Text = parameters(2)
                            bUpdateText = True
                            Call EnhanceText(parameters(1), SubTypeParameters)
                            bUpdateText = False
                            PluginEditMode = False
                        End If
                        If GrpImgEnhance.Enabled = False Then GrpImgEnhance.Enabled = True
                        If GrpText.Enabled = False Then GrpText.Enabled = True
                    End If
                    parameters = Nothing
                End If
            Else
                ' Empty output means nothing is applied, and edit mode ends.
                PluginEditMode = False
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Easy Flyer Creator EFC361", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            If Not procOutData Is Nothing Then procOutData.Close()
            If Not procErrData Is Nothing Then procErrData.Close()
        End Try
    End Sub

    ''' <summary>
    ''' A ticket number and a database field cannot be used on the same flyer: field 13 of each
    ''' control's Tag marks its kind, and any database field blocks this command.
    ''' </summary>
    Private Sub btnAddTicketNumber_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        dlgTicketNumber.EditMode = False
        For Each c As Control In PicPrintShotcut.Controls
            If c.Tag(13) = "Database Field" Then ' Dynamic Data
                MessageBox.Show(String.Format(LanguageKeyWords.msgIfDBAndNeedTicket, Environment.NewLine), "Easy Flyer Creator", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        Next
        If (dlgTicketNumber.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            NewTextCtrl = True
            ' The dialog fills SubTypeParameters for EnhanceText. Afterwards the last entry in the
            ' controls list is selected.
            Call EnhanceText("Ticket Number", SubTypeParameters)
            NewTextCtrl = False
            If GrpImgEnhance.Enabled = False Then GrpImgEnhance.Enabled = True
            If GrpText.Enabled = False Then GrpText.Enabled = True
            cboControls.SelectedIndex = cboControls.Items.Count - 1
        End If
    End Sub

    ''' <summary>
    ''' Mirror of the ticket command: any existing ticket number control blocks adding a database
    ''' field.
    ''' </summary>
    Private Sub btnDatabaseItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        dlgDynamicTextWizard.EditMode = False
        For Each c As Control In PicPrintShotcut.Controls
            If c.Tag(13) = "Ticket Number" Then
                MessageBox.Show(String.Format(LanguageKeyWords.msgIfTicketAndNeedDB, Environment.NewLine), "Easy Flyer Creator", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        Next
        If (dlgDynamicTextWizard.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            NewTextCtrl = True
            Call EnhanceText("Database Field", SubTypeParameters)
            NewTextCtrl = False
            If GrpImgEnhance.Enabled = False Then GrpImgEnhance.Enabled = True
            If GrpText.Enabled = False Then GrpText.Enabled = True
            cboControls.SelectedIndex = cboControls.Items.Count - 1
        End If
    End Sub
#End Region


End Class
