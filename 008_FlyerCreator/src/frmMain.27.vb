' Handles part of the main flyer editor form: the custom page size and orientation fields, the
' print preview toolbar, the external camera program, adding and removing mail merge database
' fields, and dragging the window by its main panel. The page handlers share the pipe-separated
' string strFlyerTempValues, whose first two fields hold width and height in inches, and then call
' UpdateTemplateWithNewSettings. The bPageLoading flag is raised whenever code sets the
' orientation radio buttons itself, so their CheckedChanged handlers do not swap the stored sizes
' a second time. Preview changes adjust the OrigPageWidth and OrigPageHeight pair and its Temp
' copies before ReDrawTickets rebuilds docToPrint.
Imports System.IO
Imports Microsoft.Win32
Imports System.Data.OleDb
Imports System.Security.Permissions
Imports System.Drawing.Drawing2D
Imports PCSComUtils.Common.BL.Methods
Imports ImageListView
Imports System.Web.HttpUtility
Imports System.Web
Imports System.Drawing.Printing 'add the printer namespace
Imports System.Data.SqlClient
Imports System.Math
Imports PCSComUtils.Admin.BO
Imports PCSComUtils.Admin.DS
Imports PCSComUtils.Admin.BL
Imports System.Text.Encoding
Imports System.Media

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Private bTextValuesLoading As Boolean = False
    Private bImgCenterChecked As Boolean = False

    Private bPicPaintLoaded As Boolean = False
    Private bReDrawCalled As Boolean = False
    ''' <summary>
    ''' True while code, not the user, is filling the page fields or orientation radio buttons; the
    ''' validation and CheckedChanged handlers do nothing while it is set.
    ''' </summary>
    Private bPageLoading As Boolean = False
    Private bUpdateText As Boolean = False
    Private _mouseDown As Boolean = False
    Private bPasted As Boolean = False


#Region "Mail Merge Declarations"
    Friend txtText As New TextBox
#End Region

#Region "File Options"
    ''' <summary>
    ''' Holds the command line arguments the program was started with, read once when the form is
    ''' created.
    ''' </summary>
    Dim strCommand As String = Command()

#End Region
    Private _extender As New FileDialogExtender()

    Public Sub New()
        ' Sizes the form 100 pixels narrower and shorter than the screen's working area, which
        ' excludes the taskbar.
        Me.Size = New Size(My.Computer.Screen.WorkingArea.Size.Width - 100, My.Computer.Screen.WorkingArea.Size.Height - 100)
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Applies a new custom height only when the data group is active, the size combo reads "Custom
    ''' Size" and no code-driven load is running.
    ''' </summary>
    Private Sub txtUpdatePageHeight_Validated(sender As System.Object, e As System.EventArgs) Handles txtUpdatePageHeight.Validated

        If currentGroup = "grpData" And CmbUpdatePageSize.Text = "Custom Size" And bPageLoading = False Then
            Dim s() As String = strFlyerTempValues.Split("|")
            If s.Length > 0 Then
                ' Converts the typed values to inches before storing them: for example 21 CM
                ' becomes 21 / 2.54 ≈ 8.27, and 300 Pixels at an lDpi of 100 becomes 3; a unit not
                ' listed leaves the stored values as they were.
                Select Case CmbUpdatePageScale.Text
                    Case "Inch"
                        s(0) = Val(txtUpdatePageWidth.Text)
                        s(1) = Val(txtUpdatePageHeight.Text)
                    Case "CM"
                        s(0) = Val(txtUpdatePageWidth.Text) / 2.54
                        s(1) = Val(txtUpdatePageHeight.Text) / 2.54
                    Case "MM"
                        s(0) = Val(txtUpdatePageWidth.Text) / 25.4
                        s(1) = Val(txtUpdatePageHeight.Text) / 25.4
                    Case "Pixels"
                        s(0) = Val(txtUpdatePageWidth.Text) / lDpi
                        s(1) = Val(txtUpdatePageHeight.Text) / lDpi
                End Select
            End If

            ' Only the first two fields change; the rest of the string, such as DPI and colour, is
            ' joined back unchanged.
            strFlyerTempValues = String.Join("|", s)
            s = Nothing
            UpdateTemplateWithNewSettings()

            ' Raised so that setting the radio buttons below does not run SwitchValues, which
            ' would swap the width and height just stored.
            bPageLoading = True
            ' Taller than wide means portrait; if the two values are equal, both radio buttons
            ' keep their current state.
            If Val(txtUpdatePageHeight.Text) > Val(txtUpdatePageWidth.Text) Then
                rbtnPageLandscape.Checked = False
                rbtnPagePortrait.Checked = True
            ElseIf Val(txtUpdatePageWidth.Text) > Val(txtUpdatePageHeight.Text) Then
                rbtnPageLandscape.Checked = True
                rbtnPagePortrait.Checked = False
            End If
            bPageLoading = False

        End If
    End Sub

    Private Sub txtUpdatePageWidth_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtUpdatePageWidth.KeyPress
        ' TrapKey lets digits, backspace and code 46 through; since Keys.Delete is 46, the same
        ' code as '.', a decimal point passes TrapKey and the next check limits it to one per
        ' field.
        e.Handled = TrapKey(Asc(e.KeyChar))
        If CStr(e.KeyChar) = "." And txtUpdatePageWidth.Text.IndexOf(".") > -1 Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Returns True, meaning the key is swallowed, for any character outside digits 0 to 9 (codes
    ''' 48 to 57), backspace (8) and code 46.
    ''' </summary>
    Private Function TrapKey(ByVal KCode As String) As Boolean
        If (CDbl(KCode) >= CDbl(Keys.D0)) And (CDbl(KCode) <= CDbl(Keys.D9)) Or (CDbl(KCode) = CDbl(Keys.Back) Or CDbl(KCode) = CDbl(Keys.Delete)) Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Same as the height handler but for width; the orientation check is written width-first and
    ''' gives the same result.
    ''' </summary>
    Private Sub txtUpdatePageWidth_Validated(sender As System.Object, e As System.EventArgs) Handles txtUpdatePageWidth.Validated

        If currentGroup = "grpData" And CmbUpdatePageSize.Text = "Custom Size" And bPageLoading = False Then
            Dim s() As String = strFlyerTempValues.Split("|")
            If s.Length > 0 Then
                Select Case CmbUpdatePageScale.Text
                    Case "Inch"
                        s(0) = Val(txtUpdatePageWidth.Text)
                        s(1) = Val(txtUpdatePageHeight.Text)
                    Case "CM"
                        s(0) = Val(txtUpdatePageWidth.Text) / 2.54
                        s(1) = Val(txtUpdatePageHeight.Text) / 2.54
                    Case "MM"
                        s(0) = Val(txtUpdatePageWidth.Text) / 25.4
                        s(1) = Val(txtUpdatePageHeight.Text) / 25.4
                    Case "Pixels"
                        s(0) = Val(txtUpdatePageWidth.Text) / lDpi
                        s(1) = Val(txtUpdatePageHeight.Text) / lDpi
                End Select
            End If

            strFlyerTempValues = String.Join("|", s)
            s = Nothing
            UpdateTemplateWithNewSettings()

            bPageLoading = True
            ' Wider than tall means landscape; equal values leave the radio buttons as they are.
            If Val(txtUpdatePageWidth.Text) > Val(txtUpdatePageHeight.Text) Then
                rbtnPageLandscape.Checked = True
                rbtnPagePortrait.Checked = False
            ElseIf Val(txtUpdatePageHeight.Text) > Val(txtUpdatePageWidth.Text) Then
                rbtnPageLandscape.Checked = False
                rbtnPagePortrait.Checked = True
            End If
            bPageLoading = False

        End If
    End Sub

    ''' <summary>
    ''' Drag state and the start and end X positions of two ranges, used while the user is dragging.
    ''' </summary>
    Dim isDragging As Boolean = False
    Dim intStartX1 As Integer = 0
    Dim intEndX1 As Integer = 0
    Dim intStartX2 As Integer = 0
    Dim intEndX2 As Integer = 0
    ' Variables used to temp storage of start and end points during resize 
    Dim intOldStartX1 As Integer = 0
    Dim intOldEndX1 As Integer = 0
    Dim intOldStartX2 As Integer = 0
    Dim intOldEndX2 As Integer = 0


    Dim bPowerInfoDisplayed As Boolean = False
    Dim SingleDocInOnePage As Boolean = False

    ''' <summary>
    ''' Remembers whether the form was maximized and its normal bounds, so the window can be
    ''' restored to them.
    ''' </summary>
    Dim blnFormMaximized As Boolean = False                       'Remember form status'
    Dim rectRestoreBounds As System.Drawing.Rectangle

#Region "Printing"

    ''' <summary>
    ''' Comma-separated lists of lowercase, dot-prefixed file extensions that are treated as images
    ''' or as videos.
    ''' </summary>
    Private SupportedImages As String = ".jpg" & "," & ".gif" & "," & ".png" & "," & ".bmp" & "," & ".jpeg" & "," & ".tif" & "," & ".tiff"
    Private SupportedVideos As String = ".avi" & "," & ".qt" & "," & ".mov" & "," & ".mpg" & "," & ".mpeg" & "," & ".wmv"


    Private blnResizing As Boolean = False
    Private blnGeneratingNewTicket As Boolean = False

#Region "Print Preview"
    ''' <summary>
    ''' Page counter for the preview: CurrentPrintPage counts from 1 while the preview control's
    ''' StartPage counts from 0, and the navigation buttons keep the two in step.
    ''' </summary>
    Private TotalPrintPage As Integer = 0
    Private CurrentPrintPage As Integer = 0
    Private blnTicketsGenerated As Boolean = False
    Private blnPageOrientationChanged As Boolean = False
    ''' <summary>
    ''' False means the tickets are static, so the preview depends on TempStoreImage; True means
    ''' dynamic controls were found and the preview waits until tickets are generated.
    ''' </summary>
    Private blnDynamicCtrlFound As Boolean = False  'False: static tickets

    Private blnLoadingPreviewFirstTime As Boolean = False
#End Region
#End Region
    Private blnFormResize As Boolean = False


    Dim dtPrintingOptions As DataTable
    Dim dvPrintingOptions As DataView
    ''' <summary>
    ''' The standard print controller that renders pages to images for an on-screen preview rather
    ''' than sending them to a printer.
    ''' </summary>
    Private ppc As New PreviewPrintController()

    Private Sub ToolStripCmbPrinters_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles ToolStripCmbPrinters.SelectedIndexChanged
        ' A different printer may offer different paper sizes, so the size list is rebuilt.
        RetrievePageSizes()
    End Sub

    Private Sub ToolStripCmbPageSizes_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles ToolStripCmbPageSizes.SelectedIndexChanged
        ' Reads the paper sizes of the printer currently named in the printer combo and uses the
        ' first one whose name matches the chosen size.
        Dim ps As New PrinterSettings
        ps.PrinterName = ToolStripCmbPrinters.Text
        For Each paper As PaperSize In ps.PaperSizes
            If paper.PaperName = ToolStripCmbPageSizes.Text Then
                ' PaperSize works in hundredths of an inch, so the typed sizes are multiplied by
                ' 100: 8.5 by 11 becomes 850 by 1100; in landscape the height box supplies the
                ' width.
                If paper.PaperName.Contains("Custom Size") Then
                    If rbtnPageLandscape.Checked Then
                        OrigPageWidth = CDbl(txtUpdatePageHeight.Text) * 100
                        OrigPageHeight = CDbl(txtUpdatePageWidth.Text) * 100
                    Else
                        OrigPageWidth = CDbl(txtUpdatePageWidth.Text) * 100
                        OrigPageHeight = CDbl(txtUpdatePageHeight.Text) * 100
                    End If
                    docToPrint.DefaultPageSettings.PaperSize = New PaperSize(paper.PaperName, CInt(OrigPageWidth), CInt(OrigPageHeight))
                Else
                    docToPrint.DefaultPageSettings.PaperSize = paper
                    OrigPageWidth = paper.Width
                    OrigPageHeight = paper.Height
                End If
                ' The Temp copies mirror the original page size after every change here and in the
                ' orientation buttons.
                TempOrigPageWidth = OrigPageWidth
                TempOrigPageHeight = OrigPageHeight
                ' The preview is rebuilt only when there is something to show: a stored image for
                ' static tickets, or generated tickets for dynamic ones.
                If Not blnDynamicCtrlFound Then
                    If TempStoreImage IsNot Nothing Then
                        If InitializePrintPreview() Then
                            PrintPreviewControl1.Document = docToPrint
                            PrintPreviewControl1.AutoZoom = True
                            PrintPreviewControl1.StartPage = 0
                        End If
                    End If
                Else
                    If blnTicketsGenerated Then
                        If InitializePrintPreview() Then
                            PrintPreviewControl1.Document = docToPrint
                            PrintPreviewControl1.AutoZoom = True
                            PrintPreviewControl1.StartPage = 0
                        End If
                    End If
                End If
                Exit For
            End If
        Next
    End Sub

    Private Sub ToolStripbtnBackPage_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripbtnBackPage.Click
        ' Stops at page 1; the label shows the position as "current / total", for example 2 / 5.
        If CurrentPrintPage > 1 Then
            PrintPreviewControl1.StartPage -= 1
            CurrentPrintPage -= 1
            lblPrintPageCount.Text = LanguageKeyWords.strPageCountlbl & CurrentPrintPage & " / " & TotalPrintPage
        End If
    End Sub

    Private Sub ToolStripbtnNextPage_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripbtnNextPage.Click
        ' Stops at the last page, TotalPrintPage.
        If CurrentPrintPage < TotalPrintPage Then
            PrintPreviewControl1.StartPage += 1
            CurrentPrintPage += 1
            lblPrintPageCount.Text = LanguageKeyWords.strPageCountlbl & CurrentPrintPage & " / " & TotalPrintPage
        End If
    End Sub

    Private Sub ToolStripButtonCentered_Click(sender As System.Object, e As System.EventArgs) Handles TsbtnCenteredAll.Click
        TsbtnCenteredAll.Checked = Not TsbtnCenteredAll.Checked
        ReDrawTickets()
    End Sub

    ''' <summary>
    ''' Sets blnPageOrientationChanged on every rebuild, whatever caused it, then rebuilds
    ''' docToPrint and shows the preview from its first page, scaled to fit the control.
    ''' </summary>
    Private Sub ReDrawTickets()
        blnPageOrientationChanged = True
        If InitializePrintPreview() Then
            PrintPreviewControl1.Document = docToPrint
            PrintPreviewControl1.AutoZoom = True
            PrintPreviewControl1.StartPage = 0
        End If
    End Sub

    Private Sub ToolStriptxtHorizontalSpacingORLeftMargin_Leave(sender As System.Object, e As System.EventArgs) Handles TStxtLeftMargin.Leave
        ' Text that is not numeric is reset to 0.25 before the tickets are redrawn, so the layout
        ' never reads a blank or invalid margin.
        If Not IsNumeric(TStxtLeftMargin.Text) Then TStxtLeftMargin.Text = "0.25"
        ReDrawTickets()
    End Sub

    Private Sub ToolStriptxtVerticalSpacingORTopMargin_Leave(sender As System.Object, e As System.EventArgs) Handles TStxtTopMargin.Leave
        If Not IsNumeric(TStxtTopMargin.Text) Then TStxtTopMargin.Text = "0.25"
        ReDrawTickets()
    End Sub

    Private Sub TSbtnLandscape_Click(sender As System.Object, e As System.EventArgs) Handles TSbtnLandscape.Click
        ' Acts only when the page is not already landscape, so a second click does not swap width
        ' and height back again.
        If Not docToPrint.DefaultPageSettings.Landscape Then
            docToPrint.DefaultPageSettings.Landscape = True
            TSbtnLandscape.Checked = True
            TSbtnPortrait.Checked = False
            ' Swaps the stored page width and height so that they match the new orientation; for
            ' example 850 by 1100 becomes 1100 by 850.
            Dim dblTemp As Double = OrigPageWidth
            OrigPageWidth = OrigPageHeight
            OrigPageHeight = dblTemp
            TempOrigPageWidth = OrigPageWidth
            TempOrigPageHeight = OrigPageHeight
            ReDrawTickets()
        End If
    End Sub

    Private Sub TSbtnPortrait_Click(sender As System.Object, e As System.EventArgs) Handles TSbtnPortrait.Click
        ' Mirror image of the landscape button: acts only when the page is currently landscape.
        If docToPrint.DefaultPageSettings.Landscape Then
            docToPrint.DefaultPageSettings.Landscape = False
            TSbtnLandscape.Checked = False
            TSbtnPortrait.Checked = True
            Dim dblTemp As Double = OrigPageWidth
            OrigPageWidth = OrigPageHeight
            OrigPageHeight = dblTemp
            TempOrigPageWidth = OrigPageWidth
            TempOrigPageHeight = OrigPageHeight
            ReDrawTickets()
        End If
    End Sub

    Private Sub ToolStripCmbPrinters_MouseHover(sender As System.Object, e As System.EventArgs) Handles ToolStripCmbPrinters.MouseHover
        ToolStripCmbPrinters.ToolTipText = ToolStripCmbPrinters.Text
    End Sub

    Private Sub ToolStripCmbPageSizes_MouseHover(sender As System.Object, e As System.EventArgs) Handles ToolStripCmbPageSizes.MouseHover
        ToolStripCmbPageSizes.ToolTipText = ToolStripCmbPageSizes.Text
    End Sub

    Private Sub ToolStripcmbDocumentStyleOnPage_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles ToolStripcmbDocumentStyleOnPage.SelectedIndexChanged
        ' Ignored during the first preview load, when the combo is being filled by code.
        If Not blnLoadingPreviewFirstTime Then
            ' The texts must match the combo items exactly, spelling included; any other text
            ' leaves SingleDocInOnePage unchanged but still redraws.
            If ToolStripcmbDocumentStyleOnPage.Text = "Single Document on one page" Then
                SingleDocInOnePage = True
                ' Centering is offered only when one document fills each page.
                TsbtnCenteredAll.Enabled = True
            ElseIf ToolStripcmbDocumentStyleOnPage.Text = "Mulitple Document on one page" Then
                SingleDocInOnePage = False
                TsbtnCenteredAll.Enabled = False
            End If
            ReDrawTickets()
        End If
    End Sub

    Private Sub rbtnPageLandscape_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rbtnPageLandscape.CheckedChanged
        ' Runs only for a change made by the user and only for the button that became checked, so
        ' one orientation change swaps the sizes once instead of twice.
        If currentGroup = "grpData" And Not bPageLoading And rbtnPageLandscape.Checked Then
            SwitchValues()
            UpdateTemplateWithNewSettings()
        End If
    End Sub

    Private Sub rbtnPagePortrait_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rbtnPagePortrait.CheckedChanged
        If currentGroup = "grpData" And Not bPageLoading And rbtnPagePortrait.Checked Then
            SwitchValues()
            UpdateTemplateWithNewSettings()
        End If
    End Sub

    ''' <summary>
    ''' Swaps the first two fields of strFlyerTempValues, width and height, for example "8.5|11|..."
    ''' becomes "11|8.5|..."; the other fields stay in place.
    ''' </summary>
    Private Sub SwitchValues()
        Dim s() As String
        Dim strTemp As String
        s = strFlyerTempValues.Split("|")
        If s.Length > 0 Then
            strTemp = s(0)
            s(0) = s(1)
            s(1) = strTemp
        End If
        strFlyerTempValues = String.Join("|", s)
        s = Nothing
    End Sub

    Private Sub PicLogo_MouseLeave(sender As System.Object, e As System.EventArgs) Handles PicLogo.MouseLeave
        PicLogo.Image = My.Resources.EFC3_Icon_32X32
    End Sub

    Private Sub PicLogo_Click(sender As System.Object, e As System.EventArgs) Handles PicLogo.Click
        PicLogo.Focus()
        ' Opens the main menu under the logo, shifted left by half the logo's width.
        MainMenu.Show(PicLogo, CInt(PicLogo.Left - PicLogo.Width / 2), PicLogo.Height - 2)
    End Sub

    Private Sub TSlblMagnifierImage_Click(sender As System.Object, e As System.EventArgs) Handles TSlblMagnifierImage.Click
        ToolStripCmbFlyerZoom.DroppedDown = True
    End Sub

    Private Sub btnResetPageDefault_Click(sender As System.Object, e As System.EventArgs) Handles btnResetPageDefault.Click
        Try
            ' strFlyerDefaultValues has the same layout as strFlyerTempValues: width, height, DPI
            ' and background colour in the first four fields.
            Dim s() As String = strFlyerDefaultValues.Split("|")
            If s.Length > 0 Then
                TemplateWidth = CDbl(s(0))
                TemplateHeight = CDbl(s(1))
                strFlyerTempValues = strFlyerDefaultValues
                bPageLoading = True
                ' bPageLoading stays raised while the fields are refilled, so their change
                ' handlers do not write back into the values just restored.
                CmbUpdatePageSize.Text = GetPageNameFromSize(TemplateWidth, TemplateHeight)
                CmbUpdatePageDpi.Text = s(2)
                ' A known colour name such as "Red" is used directly; anything else is read as
                ' hexadecimal ARGB, so "FFFF0000" gives opaque red.
                btnUpdateFlyerBGColor.BackColor = If(Color.FromName(s(3)).IsKnownColor, Color.FromName(s(3)), Color.FromArgb(System.Convert.ToInt32(s(3), 16)))
                txtUpdatePageWidth.Text = CStr(TemplateWidth)
                txtUpdatePageHeight.Text = CStr(TemplateHeight)
                If CDbl(txtUpdatePageWidth.Text) > CDbl(txtUpdatePageHeight.Text) Then
                    rbtnPageLandscape.Checked = True
                    rbtnPagePortrait.Checked = False
                Else
                    rbtnPageLandscape.Checked = False
                    rbtnPagePortrait.Checked = True
                End If
                bPageLoading = False
                ' Runs after the flag is lowered, and then records the current DPI as the previous
                ' one.
                UpdateTemplateWithNewSettings()
                lOldDpi = lDpi
            End If
            s = Nothing
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Easy Flyer Creator EFC362", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub AddImageFromcamera_Click(sender As System.Object, e As System.EventArgs) Handles AddImageFromcamera.Click
        Dim strCameraPath As String = Application.StartupPath & "/camera/camera.exe"
        Dim proc As Process
        Dim strOldImage As String
        ' Sends the camera program the current image path with forward slashes, the DPI and the
        ' interface language, joined by "|", then waits below until it exits.
        proc = Process.Start(strCameraPath, CurPicturebox.ImageLocation.Replace("\", "/") & "|" & lDpi & "|" & My.Settings.CurrLanguage)
        WindowState = FormWindowState.Minimized
        ' Mono keeps the pointer grab of the click that got here: let go of it, so that the companion takes the mouse.
        Capture = True : Capture = False
        proc.WaitForExit()
        proc.Close()
        WindowState = FormWindowState.Normal
        ' The camera program may leave a PNG next to the image with the same base name; if one
        ' exists, the picture box switches to it, for example photo.jpg becomes photo.png.
        If File.Exists(Path.GetDirectoryName(CurPicturebox.ImageLocation) & "\" & Path.GetFileNameWithoutExtension(CurPicturebox.ImageLocation) & ".png") Then
            strOldImage = CurPicturebox.ImageLocation
            CurPicturebox.ImageLocation = Path.GetDirectoryName(CurPicturebox.ImageLocation) & "\" & Path.GetFileNameWithoutExtension(CurPicturebox.ImageLocation) & ".png"
            CurPicturebox.Load(CurPicturebox.ImageLocation.Replace("\", "/"))
            Try
                ' The old file is deleted only if it is not the same file, compared without case
                ' and with slashes made alike, so an image that was already photo.png is kept;
                ' errors while deleting are ignored.
                If Not String.Equals(strOldImage.Replace("\", "/"), CurPicturebox.ImageLocation.Replace("\", "/"), StringComparison.OrdinalIgnoreCase) Then
                    File.Delete(strOldImage)
                End If
            Catch ex As Exception
            End Try
        Else
            ' With no PNG produced, the image is reloaded from its existing path.
            CurPicturebox.Load(CurPicturebox.ImageLocation.Replace("\", "/"))
        End If
        ' Marks the document as changed and reapplies the image rotation to the loaded picture.
        ChangeOccurred = True
        imgRotation()
    End Sub

    Private Sub btnAddImageFromCamera_Click(sender As System.Object, e As System.EventArgs) Handles btnAddImageFromCamera.Click
        Try
            ' The argument starts with "|", so the image path field is empty and only the DPI and
            ' language are passed.
            Dim proc As Process = Process.Start(Application.StartupPath & "/camera/camera.exe", "|" & lDpi & "|" & My.Settings.CurrLanguage)
            WindowState = FormWindowState.Minimized
            ' Mono keeps the pointer grab of the click that got here: let go of it, so that the companion takes the mouse.
            Capture = True : Capture = False
            proc.WaitForExit()
            proc.Close()
            WindowState = FormWindowState.Normal
            ' The captured picture is added only if the camera program left camera.png in its
            ' folder; if it did not, nothing is added.
            If File.Exists(Application.StartupPath & "\camera\camera.png") Then AddPicture(Application.StartupPath & "\camera\camera.png", False, "Picture", "")
            WindowState = FormWindowState.Normal
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Easy Flyer Creator EFC363", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


#Region "Mail Merge"
#Region "Mailing Module"
    Dim MFMyService As New com.velnevan.www.Service
    ''' <summary>
    ''' Both arrays have 16 slots, indexes 0 to 15.
    ''' </summary>
    Dim arr(15) As String
    Dim CopyCtrlArr(15) As String 'Copy Paste Ctrl array
    Dim lblCount As Integer = 0
    Dim picCount As Integer = 0
    Dim CopyCount As Integer = 0
    Dim NewTextCtrl As Boolean = False
    Friend SubTypeParameters As String = ""
    Dim PluginEditMode As Boolean = False
#End Region
#End Region

    Private intIndex As Integer = 0
#Region "Database Field Image Swapping Functions"

#End Region

    Public Sub MailMergeDBField_Select(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Accepts only menu items; the item's text is the database column name.
        If TypeOf (sender) IsNot ToolStripMenuItem Then Exit Sub
        Dim oItem As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
        ' The text layer shows the column as a placeholder, for example <<Name>>.
        txtText.Text = "<<" & oItem.Text & ">>"

        ' Records the data source path, table name and column, joined by "|", as the parameters of
        ' the new field.
        SubTypeParameters = strDataSourcePath & "|" & strDataTableName & "|" & oItem.Text
        ' NewTextCtrl is True only for the duration of the EnhanceText call.
        NewTextCtrl = True
        EnhanceText("Database Field", SubTypeParameters)
        NewTextCtrl = False

        If GrpImgEnhance.Enabled = False Then
            GrpImgEnhance.Enabled = True
        End If

        If GrpText.Enabled = False Then
            GrpText.Enabled = True
        End If
        ' Selects the last entry in the layer combo.
        cboControls.SelectedIndex = cboControls.Items.Count - 1
    End Sub
    Public Sub DeleteAllOldMailMergeFields()
        Dim MailMergeFields As New List(Of String)
        Dim ctrl As Control

        Try
            ' Collects the names first and deletes afterwards, so the Controls collection is not
            ' changed while it is being enumerated; index 13 of each control's Tag holds its type.
            For Each ctrl In Me.PicPrintShotcut.Controls
                If ctrl.Tag(13) = "Database Field" Then
                    MailMergeFields.Add(ctrl.Name)
                End If
            Next
            ctrl = Nothing
            If MailMergeFields IsNot Nothing Or MailMergeFields.Count > 0 Then
                For i = 0 To MailMergeFields.Count - 1
                    ' Each deletion passes DynaClick a new PictureBoxEx that carries only the
                    ' stored name, then runs the delete command on whatever that call made
                    ' current.
                    Dim obj As New PictureBoxEx
                    obj.Name = MailMergeFields(i)
                    DynaClick(obj, Nothing)
                    DeleteToolStripMenuItem_Click(Nothing, Nothing)
                Next
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Easy Flyer Creator EFC364", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        MailMergeFields = Nothing
    End Sub

#Region "Add/Update/Copy Mail Merge Recipients"
    Public Sub EditRecipients()
        ' The recipient selection group in the wizard is disabled while the recipients form is
        ' open.
        dlgDynamicTextWizard.GrpSelectRecipients.Enabled = False
        frmMailMergeRecipients.Show()
    End Sub

#End Region

    Private Sub OnlineTemplatesToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles OnlineTemplatesToolStripMenuItem.Click
        Try
            Process.Start(LanguageKeyWords.strOnlineTemplateURL)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    Private Sub txtUpdatePageHeight_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtUpdatePageHeight.KeyPress

        e.Handled = TrapKey(Asc(e.KeyChar))
        If CStr(e.KeyChar) = "." And txtUpdatePageHeight.Text.IndexOf(".") > -1 Then
            e.Handled = True
        End If
    End Sub

    Private Sub pnlMainContainer_MouseMove(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles pnlMainContainer.MouseMove
        ' MouseButtons.Left is &H100000, so a left button gives 1; other buttons give other values
        ' and nothing happens.
        Dim mouseButton As Short = CShort(e.Button \ &H100000)
        Dim lngReturnValue As Integer
        Dim shiftState As Short = CShort(Control.ModifierKeys \ &H10000)
        If mouseButton = 1 Then
            ' Releases mouse capture and sends the Win32 message 161 (WM_NCLBUTTONDOWN) with 2
            ' (HTCAPTION), so Windows treats the press as a click on the title bar and the user
            ' can drag the form by this panel.
            ReleaseCapture()
            lngReturnValue = SendMessage(Me.Handle.ToInt32, 161, 2, 0)
        End If
    End Sub

    Private Sub pnlMainContainer_DoubleClick(sender As System.Object, e As System.EventArgs) Handles pnlMainContainer.DoubleClick
        ' A double click on the panel does the same as the maximize menu item.
        mnuMaximize_Click(sender, e)
    End Sub

    Private Sub cboControls_Leave(sender As System.Object, e As System.EventArgs) Handles cboControls.Leave
        ' A layer left with a blank name is either deleted or reselected, depending on the answer
        ' BlankLayerNameMessage returns.
        If cboControls.Text.Trim().Length = 0 Then
            If BlankLayerNameMessage() Then
                DeleteToolStripMenuItem_Click(sender, e)
            Else
                DynaClick(CurPicturebox, e)
            End If
        End If
    End Sub

    Private Sub ToolStrip2_MouseEnter(sender As System.Object, e As System.EventArgs) Handles ToolStrip2.MouseEnter
        ' Gives the toolbar focus as soon as the mouse enters it.
        ToolStrip2.Focus()
    End Sub

End Class
