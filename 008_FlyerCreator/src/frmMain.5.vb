' Drives the main form's three-step wizard (layout, data, preview) by hiding all three group
' panels and showing only the one the requested move leads to. ShowGroup moves forward or back
' from the group named in CurrGroup. Moving forward resets the design canvas and loads a template,
' or builds the merged image and print preview. Moving back restores editable placeholder text or
' returns to the template list. The forward move into preview calls InitializePrintPreview, which
' turns the flyer's size into the ticket size, start position and spacing that GenerateTickets and
' the print document then use, and a failed load or merge calls ShowGroup again to step back.
Imports System.IO
Imports System.Security.Permissions
Imports Microsoft.Win32
Imports Microsoft.VisualBasic.ApplicationServices
Imports System.Data
Imports Microsoft
Imports Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Devices
Imports System.Drawing.Printing
Imports System.Drawing.Text
Imports System.Runtime.InteropServices
Imports System.Text.RegularExpressions
Imports System.Net.Mail
Imports System.Drawing.Imaging
Imports System.Security.Cryptography
Imports System.Drawing
Imports System.Windows.Forms
Imports iTextSharp

Partial Public Class frmMain
  Inherits System.Windows.Forms.Form


#Region "Group Show Code"

#Region "Function ShowGroup"
  ''' <summary>
  ''' CurrGroup is the group being left, not the one to show; GoToNextGroup picks the direction, and
  ''' sender and e are passed on only to btnSave_Click and cboControls_SelectedIndexChanged.
  ''' </summary>
  Private Sub ShowGroup(ByVal CurrGroup As String, ByVal GoToNextGroup As Boolean, Optional sender As Object = Nothing, Optional ByVal e As System.EventArgs = Nothing)
    If ChangeOccurred Then
      ' Unsaved edits are offered for saving only when stepping back out of the data step while
      ' btnRegister is hidden; moving forward never prompts.
      If Not GoToNextGroup And CurrGroup = "grpData" Then
        If Not btnRegister.Visible Then
          Dim rslt As Windows.Forms.DialogResult = MessageBox.Show(LanguageKeyWords.UpdateChangesConfirmation, _
                                                           "Easy Flyer Creator", _
                                                            MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
          ' Yes regenerates and saves before leaving, No discards by clearing the flag, and Cancel
          ' returns before any panel is hidden, so the user stays on the data step.
          If rslt = Windows.Forms.DialogResult.Yes Then
            GenerateFlyer()
            btnSave_Click(sender, e)
            ChangeOccurred = False
          ElseIf rslt = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
          ElseIf rslt = Windows.Forms.DialogResult.No Then
            ChangeOccurred = False
          End If
        End If
      End If
    End If
    ' Every group is hidden and every step label greyed first, so exactly one group and one label
    ' end up visible and highlighted by the branch below.
    grpLayout.Visible = False
    grpData.Visible = False
    grpPreview.Visible = False
    lblSelectLayout.ForeColor = Color.Silver
    lblEnterData.ForeColor = Color.Silver
    lblPreview.ForeColor = Color.Silver
    If GoToNextGroup Then
      If CurrGroup = "grpLayout" Then
        ' Layout to data: the canvas, control list, copy buffer and label and picture counters are
        ' all reset before the new template is loaded into them.
        Cursor.Current = Cursors.WaitCursor
        lblLoading.Visible = True
        picProgressLoading.Visible = True
        currentGroup = "grpData"
        grpData.Visible = True
        lblEnterData.ForeColor = Color.RoyalBlue
        ToolStripCmbFlyerZoom.SelectedItem = "Auto Fit"
        strControlsList = New List(Of String)
        PicPrintShotcut.Controls.Clear()
        cboControls.Items.Clear()
        btnNext.Enabled = False
        bReDrawCalled = False
        bPicPaintLoaded = False
        PicPrintShotcut.AllowDrop = True
        PicPrintShotcut.Image = Nothing
        CopyedControl = Nothing
        bPasted = False
        lblCount = 0
        picCount = 0
        Dim strSelectedFlyer As String
        ' A non-empty strCommand replaces the list selection for one load and is cleared after the
        ' load, whether it succeeds or fails. Otherwise a template must be selected.
        If strCommand.Length > 0 Then
          strSelectedFlyer = strCommand
          strSelectedFlyerName = Path.GetFileNameWithoutExtension(strSelectedFlyer)
          lblCurrentFlyerName.Text = "[ " & strSelectedFlyerName & " ]"
        Else
          strSelectedFlyer = lvTemplatesNew.SelectedItems(0).FileName
        End If
        ' The chosen template path is persisted, and the per-user config file's path is recorded
        ' under HKCU\Sys as "UserConfig".
        My.Settings.TemplatePath = strSelectedFlyer
        My.Settings.Save()
        Dim config As System.Configuration.Configuration = System.Configuration.ConfigurationManager.OpenExeConfiguration(System.Configuration.ConfigurationUserLevel.PerUserRoamingAndLocal)
        Dim key As Microsoft.Win32.RegistryKey = Registry.CurrentUser.CreateSubKey("Sys")
        key.SetValue("UserConfig", config.FilePath)
        key.Close()
        lvTemplatesNew.Items.Clear()
        lvTemplatesNew.Items.ImageListView.ClearThumbnailCache()
        Try
          ' The CurrentFlyer working folder is emptied and recreated for the new load. When the
          ' error text says access to the path was denied, the folder is removed with
          ' DeleteDirectory and recreated only if that returned True. Other errors are swallowed.
          If Directory.Exists(FlyerWorkingPath & "\CurrentFlyer") Then
            Dim strFilename As String
            For Each strFiles As String In Directory.GetFiles(FlyerWorkingPath & "\CurrentFlyer")
              strFilename = strFiles
              My.Computer.FileSystem.DeleteFile(strFilename)
            Next
          End If
          Directory.CreateDirectory(FlyerWorkingPath & "\CurrentFlyer")
        Catch ex As Exception
          If ex.Message.ToLower.Contains("access to the path") Then
            Dim bln = DeleteDirectory(FlyerWorkingPath & "\CurrentFlyer")
            If bln Then
              Directory.CreateDirectory(FlyerWorkingPath & "\CurrentFlyer")
            End If
          End If
        End Try
        ' On a failed load, currentGroup is already "grpData", so the recursive call with
        ' GoToNextGroup False takes the back branch and returns the user to the template list.
        If LoadFlyer(strSelectedFlyer) = False Then
          strCommand = ""
          btnNext.Enabled = True
          btnBack.Enabled = True
          lblLoading.Visible = False
          picProgressLoading.Visible = False
          Cursor.Current = Cursors.Default
          ShowGroup(currentGroup, False, Nothing, Nothing)
          Exit Sub
        End If
        PicPrintShotcut.Refresh()

        ChangeOccurred = False
        strCommand = ""
        ' With a fixed zoom the panel's scroll range is set to the canvas size and scrolled to its
        ' centre. For example, a 2000x1500 canvas in a 1000x800 client area scrolls to (500, 350).
        If ToolStripCmbFlyerZoom.SelectedItem.ToString.StartsWith("Auto") = False Then
          pnlInnerEnterData.AutoScrollMinSize = New System.Drawing.Size(PicPrintShotcut.Width, PicPrintShotcut.Height)
          pnlInnerEnterData.AutoScrollPosition = New Point((pnlInnerEnterData.AutoScrollMinSize.Width / 2) - (pnlInnerEnterData.ClientRectangle.Width / 2), (pnlInnerEnterData.AutoScrollMinSize.Height / 2) - (pnlInnerEnterData.ClientSize.Height / 2))
        End If
        ' With no controls on the canvas the editing groups are disabled. Otherwise the entry
        ' chosen in cboControls must exist in strControlsList, and an entry starting with "label"
        ' disables the image options.
        If PicPrintShotcut.Controls.Count < 1 Then
          btnImageOption.Enabled = False
          GrpImgEnhance.Enabled = False
          GrpText.Enabled = False
        Else
          If strControlsList(cboControls.SelectedIndex).StartsWith("label") Then
            btnImageOption.Enabled = False
          Else
            btnImageOption.Enabled = True
            ' The image editor button stays disabled when the stored OS name contains "2000".
            If strOSName.Contains("2000") = False Then
              btnIEditor.Enabled = True
            Else
              btnIEditor.Enabled = False
            End If
          End If
          GrpImgEnhance.Enabled = True
          GrpText.Enabled = True
        End If
        lblCount = lblCount + 1
        picCount = picCount + 1
        btnNext.Enabled = True
        btnBack.Enabled = True
        NextToolStripMenuItem.Enabled = True
        BackToolStripMenuItem.Enabled = True
        ' A visible btnRegister is the signal used throughout to keep print, save, e-mail and
        ' upload unavailable.
        If btnRegister.Visible Then
          RegisterToolStripMenuItem.Visible = True
          CheckUpdatesToolStripMenuItem.Enabled = False
          btnPrint.Enabled = False
          btnSave.Enabled = False
          btnEmail.Enabled = False
          btnUpload.Enabled = False
          PrintToolStripMenuItem.Enabled = False
          SaveToolStripMenuItem.Enabled = False
          EmailToolStripMenuItem.Enabled = False
          UploadToolStripMenuItem.Enabled = False
        Else
          RegisterToolStripMenuItem.Visible = False
          CheckUpdatesToolStripMenuItem.Enabled = True
          btnPrint.Enabled = True
          btnSave.Enabled = True
          btnEmail.Enabled = True
          btnUpload.Enabled = True
          PrintToolStripMenuItem.Enabled = True
          SaveToolStripMenuItem.Enabled = True
          EmailToolStripMenuItem.Enabled = True
          UploadToolStripMenuItem.Enabled = True
        End If
        If CurPicturebox Is Nothing Then
          CopyMenu.Enabled = False
          DeleteMainToolStripMenuItem.Enabled = False
        Else
          CopyMenu.Enabled = True
          DeleteMainToolStripMenuItem.Enabled = True
        End If
        If CopyedControl Is Nothing Then
          PasteMenu.Enabled = False
        Else
          PasteMenu.Enabled = True
        End If
      ElseIf CurrGroup = "grpData" Then
        ' Data to preview: the merged flyer image is written to a freshly recreated Print folder,
        ' and the preview is laid out from it.
        Cursor.Current = Cursors.WaitCursor
        lblLoading.Visible = True
        picProgressLoading.Visible = True
        currentGroup = "grpPreview"

        grpPreview.Visible = True
        lblPreview.ForeColor = Color.RoyalBlue
        btnNext.Enabled = False
        btnBack.Enabled = False
        ToolStripCmbZoom.SelectedIndex = 5
        TempStoreImage = Nothing
        blnTicketsGenerated = False
        ' When no printer is installed the preview is not built at all; only the no-printer label
        ' is shown, and the output buttons are still set below.
        If FillInstalledPrintersComboBox() = False Then
          lblNoPrinter.Visible = True
        Else

          Try
            If Directory.Exists(FlyerWorkingPath & "\Print") Then
              Directory.Delete(FlyerWorkingPath & "\Print", True)
            End If
            Directory.CreateDirectory(FlyerWorkingPath & "\Print")
          Catch ex As Exception
          End Try
          ' On a failed merge, currentGroup is already "grpPreview", so the recursive call takes
          ' the back branch to the data step.
          If MergeTemplate(FlyerWorkingPath & "\Print\Flyer.Jpg") = False Then
            lblLoading.Visible = False
            picProgressLoading.Visible = False
            Cursor.Current = Cursors.Default
            ShowGroup(currentGroup, False, Nothing, Nothing)
            Exit Sub
          End If
          TStxtLeftMargin.Text = "0"
          TStxtTopMargin.Text = "0"
          blnDynamicCtrlFound = False
          Dim o As Control
          ' The first control tagged (Tag index 13) as "Ticket Number" or "Database Field" decides
          ' the copy count. Ticket numbers use the dialog's copy count, and database fields use
          ' one copy per recipient row.
          For Each o In PicPrintShotcut.Controls
            If o.Tag(13) = "Ticket Number" Or o.Tag(13) = "Database Field" Then
              blnDynamicCtrlFound = True
              If o.Tag(13) = "Ticket Number" Then
                TotalTicketsToPrint = Convert.ToInt32(dlgTicketNumber.NumberOfCopiesNumericUpDown.Value)
              ElseIf o.Tag(13) = "Database Field" Then
                TotalTicketsToPrint = dtRecipientsCopy.Rows.Count
              End If
              Exit For
            End If
          Next
          o = Nothing
          GC.Collect()
          ' A count of zero makes the flyer print as a single static document.
          If TotalTicketsToPrint = 0 Then blnDynamicCtrlFound = False
          ' This evaluates to 0.25, so both margin boxes show a quarter inch.
          TStxtLeftMargin.Text = ((0.25 * 100) / 100)
          TStxtTopMargin.Text = ((0.25 * 100) / 100)
          ' TempStoreImage was cleared above and must have been set by MergeTemplate. Its taller
          ' side picks the orientation, and a square image leaves the previous orientation
          ' unchanged.
          If TempStoreImage.Height > TempStoreImage.Width Then
            docToPrint.DefaultPageSettings.Landscape = False
            TSbtnLandscape.Checked = False
            TSbtnPortrait.Checked = True

          ElseIf TempStoreImage.Width > TempStoreImage.Height Then
            docToPrint.DefaultPageSettings.Landscape = True
            TSbtnLandscape.Checked = True
            TSbtnPortrait.Checked = False
          End If
          lDpi = CmbUpdatePageDpi.Text
          lOldDpi = lDpi
          ' Pixel size divided by DPI gives inches, and times 100 gives the hundredths of an inch
          ' used by PrintDocument. For example, 1100 px at 100 DPI gives 1100, or 11 inches.
          FlyerHeight = (TempStoreImage.Height / lDpi) * 100
          FlyerWidth = (TempStoreImage.Width / lDpi) * 100

          TsbtnCenteredAll.Checked = False
          InitializePrintPreview()
          ' These are copied after InitializePrintPreview because that call may have swapped
          ' OrigPageWidth and OrigPageHeight for landscape.
          TempOrigPageWidth = OrigPageWidth
          TempOrigPageHeight = OrigPageHeight

          ' Dynamic content prints many tickets per page with page navigation, so centring is
          ' turned off and tickets are generated into a freshly recreated PrintTickets folder.
          If blnDynamicCtrlFound Then
            blnLoadingPreviewFirstTime = True

            ToolStripcmbDocumentStyleOnPage.SelectedIndex = 1
            TsbtnCenteredAll.Enabled = False
            ToolStripbtnBackPage.Enabled = True
            ToolStripbtnNextPage.Enabled = True
            SingleDocInOnePage = False
            Try
              If Directory.Exists(FlyerWorkingPath & "\PrintTickets") Then
                Directory.Delete(FlyerWorkingPath & "\PrintTickets", True)
              End If
              System.Windows.Forms.Application.DoEvents()
              Directory.CreateDirectory(FlyerWorkingPath & "\PrintTickets")
            Catch ex As Exception
            End Try
            ' Errors from the delete-and-recreate block are swallowed, so creation is retried here
            ' if the folder is still missing.
            If Not Directory.Exists(FlyerWorkingPath & "\PrintTickets") Then
              Directory.CreateDirectory(FlyerWorkingPath & "\PrintTickets")
            End If
            GenerateTickets(TotalTicketsToPrint, RuningTicketToPrint, TicketLeft, TicketTop, RuningWidth, RuningHeight)
            blnTicketsGenerated = True
          Else
            SingleDocInOnePage = True
            ToolStripcmbDocumentStyleOnPage.SelectedIndex = 0
            TsbtnCenteredAll.Enabled = True
            ToolStripbtnBackPage.Enabled = False
            ToolStripbtnNextPage.Enabled = False
          End If
          lblNoPrinter.Visible = False
          PrintPreviewControl1.Document = docToPrint
          PrintPreviewControl1.AutoZoom = True
          blnLoadingPreviewFirstTime = False
          PrintPreviewControl1.StartPage = 0

        End If

        btnBack.Enabled = True
        NextToolStripMenuItem.Enabled = False
        BackToolStripMenuItem.Enabled = True
        CopyMenu.Enabled = False
        PasteMenu.Enabled = False
        DeleteMainToolStripMenuItem.Enabled = False
        ' Output actions are unlocked only when the license check on AppLicNumber returns True and
        ' My.Settings.CD is 0. Otherwise DeleteFlyer runs and the register option is shown.
        If Conlictos.DecryptLicenseNumber(My.Settings.AppLicNumber) And My.Settings.CD = 0 Then
          btnPrint.Enabled = True
          btnSave.Enabled = True
          btnEmail.Enabled = True
          btnUpload.Enabled = True
          ToolStripButton2.Enabled = True
          PrintToolStripMenuItem.Enabled = True
          SaveToolStripMenuItem.Enabled = True
          EmailToolStripMenuItem.Enabled = True
          UploadToolStripMenuItem.Enabled = True
          btnRegister.Visible = False
          RegisterToolStripMenuItem.Visible = False
          CheckUpdatesToolStripMenuItem.Enabled = True
        Else
          DeleteFlyer()
          btnPrint.Enabled = False
          btnSave.Enabled = False
          btnEmail.Enabled = False
          btnUpload.Enabled = False
          ToolStripButton2.Enabled = False
          PrintToolStripMenuItem.Enabled = False
          SaveToolStripMenuItem.Enabled = False
          EmailToolStripMenuItem.Enabled = False
          UploadToolStripMenuItem.Enabled = False
          btnRegister.Visible = True
          RegisterToolStripMenuItem.Visible = True
          CheckUpdatesToolStripMenuItem.Enabled = False
        End If
      End If
      Cursor.Current = Cursors.Default
      lblLoading.Visible = False
      picProgressLoading.Visible = False
    Else
      If CurrGroup = "grpPreview" Then
        ' Preview back to data: the preview document is detached and each canvas control whose
        ' name starts with "l" gets its placeholder text back.
        Cursor.Current = Cursors.WaitCursor
        lblLoading.Visible = True
        picProgressLoading.Visible = True

        currentGroup = "grpData"
        grpData.Visible = True
        lblEnterData.ForeColor = Color.RoyalBlue
        PrintPreviewControl1.Document = Nothing
        PrintPreviewControl1.InvalidatePreview()
        btnNext.Enabled = False

        For Each o As Control In PicPrintShotcut.Controls
          If o.Name.ToLower.StartsWith("l") Then
            Dim pbTemp As New PictureBoxEx
            pbTemp = o
            CurrentSelectedControl = o
            CurPicturebox = pbTemp
            Dim tgList() As String = o.Tag
            ' Tag index 14 holds a "|"-separated list of details: parts 0 and 2 are a prefix and
            ' suffix, part 1's length sets the zero padding, and part 3 is the number. For
            ' example, details "No.|0000|-A|7" give "No.0007-A". For a database field, part 2
            ' becomes "<<name>>".
            Dim strControlDtl() As String = tgList(14).Split("|")
            If strControlDtl.Length > 0 Then

              If o.Tag(13) = "Ticket Number" Then
                Dim strIntDynamicStr As String
                Dim strFormatedStr As String
                strFormatedStr = ""
                strIntDynamicStr = ""
                For iTicketCounter As Integer = 0 To strControlDtl(1).Length - 1
                  strIntDynamicStr = strIntDynamicStr & "0"
                Next
                strFormatedStr = Format(CDbl(strControlDtl(3)), strIntDynamicStr)
                tgList(6) = strControlDtl(0) & strFormatedStr & strControlDtl(2)
              ElseIf o.Tag(13) = "Database Field" Then
                tgList(6) = "<<" & strControlDtl(2) & ">>"
              End If
            End If
            strControlDtl = Nothing
            ' After the label is reapplied it is selected and its text-effects image redrawn.
            ' Every canvas child is cast to PictureBoxEx to clear its border, so the last
            ' processed label ends up framed and current.
            SetControlValues(tgList, "label")
            CurPicturebox.Select()

            Dim CurrentControl As PictureBoxEx
            CurrentControl = o
            Call DrawTextEffectsImage(o.Name, CurrentControl)
            For Each o1 As Control In PicPrintShotcut.Controls
              Dim p As PictureBoxEx = o1
              p.BorderStyle = BorderStyle.None
            Next
            pbTemp.BorderStyle = BorderStyle.FixedSingle

          End If
        Next
        ' This runs once after the loop so the editing panels match the selected control.
        cboControls_SelectedIndexChanged(sender, e)
        btnNext.Enabled = True
        btnBack.Enabled = True
        NextToolStripMenuItem.Enabled = True
        BackToolStripMenuItem.Enabled = True
        If btnRegister.Visible Then
          RegisterToolStripMenuItem.Visible = True
          CheckUpdatesToolStripMenuItem.Enabled = False
          btnPrint.Enabled = False
          btnSave.Enabled = False
          btnEmail.Enabled = False
          btnUpload.Enabled = False
          PrintToolStripMenuItem.Enabled = False
          SaveToolStripMenuItem.Enabled = False
          EmailToolStripMenuItem.Enabled = False
          UploadToolStripMenuItem.Enabled = False
        Else
          RegisterToolStripMenuItem.Visible = False
          CheckUpdatesToolStripMenuItem.Enabled = True
          btnPrint.Enabled = True
          btnSave.Enabled = True
          btnEmail.Enabled = True
          btnUpload.Enabled = True
          PrintToolStripMenuItem.Enabled = True
          SaveToolStripMenuItem.Enabled = True
          EmailToolStripMenuItem.Enabled = True
          UploadToolStripMenuItem.Enabled = True
        End If
        If btnRegister.Visible Then
          RegisterToolStripMenuItem.Visible = True
          CheckUpdatesToolStripMenuItem.Enabled = False

        Else
          RegisterToolStripMenuItem.Visible = False
          CheckUpdatesToolStripMenuItem.Enabled = True

        End If
        If CurPicturebox Is Nothing Then
          CopyMenu.Enabled = False
          DeleteMainToolStripMenuItem.Enabled = False
        Else
          CopyMenu.Enabled = True
          DeleteMainToolStripMenuItem.Enabled = True
        End If
        If CopyedControl Is Nothing Then
          PasteMenu.Enabled = False
        Else
          PasteMenu.Enabled = True
        End If
      ElseIf CurrGroup = "grpData" Then
        Cursor.Current = Cursors.WaitCursor
        lblLoading.Visible = True
        picProgressLoading.Visible = True
        ' Data to layout: the canvas is emptied and the template list refilled from the selected
        ' category folder under the template location.
        currentGroup = "grpLayout"
        grpLayout.Visible = True
        lblSelectLayout.ForeColor = Color.RoyalBlue
        PicPrintShotcut.Image = Nothing
        PicPrintShotcut.Controls.Clear()
        cboControls.Items.Clear()
        strControlsList = Nothing

        CopyedControl = Nothing
        bPasted = False
        lblCount = 0
        picCount = 0
        btnNext.Enabled = False
        bReDrawCalled = False
        FillListView(lvTemplatesNew, CmbTemplateLocation.Text & "\" & lstTemplateCategory.SelectedItem)
        btnNext.Enabled = True
        btnBack.Enabled = False
        NextToolStripMenuItem.Enabled = True
        BackToolStripMenuItem.Enabled = False
        btnPrint.Enabled = False
        btnSave.Enabled = False
        btnEmail.Enabled = False
        btnUpload.Enabled = False
        PrintToolStripMenuItem.Enabled = False
        SaveToolStripMenuItem.Enabled = False
        EmailToolStripMenuItem.Enabled = False
        UploadToolStripMenuItem.Enabled = False
        If btnRegister.Visible Then
          RegisterToolStripMenuItem.Visible = True
          CheckUpdatesToolStripMenuItem.Enabled = False
        Else
          RegisterToolStripMenuItem.Visible = False
          CheckUpdatesToolStripMenuItem.Enabled = True
        End If

        CopyMenu.Enabled = False
        PasteMenu.Enabled = False
        DeleteMainToolStripMenuItem.Enabled = False
      End If
      Cursor.Current = Cursors.Default
      lblLoading.Visible = False
      picProgressLoading.Visible = False
    End If
  End Sub
#End Region

#Region "Function InitializePrintPreview"
  ''' <summary>
  ''' Validates the margins, sizes each ticket to fit the usable page area, and sets the start
  ''' position and spacing that GenerateTickets uses, all in hundredths of an inch. It returns False
  ''' only for missing or invalid margins.
  ''' </summary>
  Private Function InitializePrintPreview() As Boolean
    PrintPreviewControl1.Document = Nothing
    ' Mono's preview keeps the pages it computed until told to drop them, and reuses the status
    ' dialog controller it left on the document, whose dialog is gone.
    PrintPreviewControl1.InvalidatePreview()
    docToPrint.PrintController = New StandardPrintController
    ' Margins must be numeric and at most one inch each, because they are entered in inches.
    If IsNumeric(TStxtLeftMargin.Text) = True And IsNumeric(TStxtTopMargin.Text) = True Then
      If TStxtLeftMargin.Text > 1 Or TStxtTopMargin.Text > 1 Then
        MessageBox.Show("Invalid Margins")
        Return False
      End If
    Else
      MessageBox.Show("Invalid Margins")
      Return False
    End If


    Dim UsableHeight As Integer
    Dim UsableWidth As Integer
    Dim UsableLeft As Integer
    Dim UsableTop As Integer
    Dim temp As Integer
    Dim temp1 As Double

    TotalPrintPage = 0
    CurrentPrintPage = 0
    ' The Margins constructor takes left, right, top and bottom, so left and top come from the
    ' boxes (0.25 gives 25) while right and bottom are fixed at 25.
    docToPrint.DefaultPageSettings.Margins = New Margins(TStxtLeftMargin.Text * 100, 25, TStxtTopMargin.Text * 100, 25)
    With docToPrint.DefaultPageSettings
      ' PaperSize is always given in portrait dimensions, which is why the usable sizes are
      ' swapped for landscape below.
      UsableHeight = .PaperSize.Height - .Margins.Top - .Margins.Bottom
      UsableWidth = .PaperSize.Width - .Margins.Left - .Margins.Right
      UsableLeft = .Margins.Left
      UsableTop = .Margins.Top
    End With

    ' When the orientation has just been changed elsewhere, the ticket size computed there is kept
    ' and the flag is cleared for the next call.
    If blnPageOrientationChanged = False Then

      If docToPrint.DefaultPageSettings.Landscape Then
        temp = UsableHeight
        UsableHeight = UsableWidth
        UsableWidth = temp
        ' OrigPageWidth and OrigPageHeight are swapped in the shared fields, so each call in
        ' landscape flips them again.
        temp1 = OrigPageWidth
        OrigPageWidth = OrigPageHeight
        OrigPageHeight = temp1
      End If
      If docToPrint.DefaultPageSettings.Landscape Then
        ' In landscape the flyer's height runs along the paper's width. An oversize flyer is
        ' shrunk by subtracting the same overflow from both sides, and if the width still exceeds
        ' the page, the width is fitted instead.
        If (FlyerHeight + 50) >= docToPrint.DefaultPageSettings.PaperSize.Width Then
          TicketHeight = UsableHeight
          TicketWidth = FlyerWidth - (FlyerHeight - UsableHeight)
          If TicketWidth > OrigPageWidth Then
            TicketWidth = UsableWidth
            TicketHeight = FlyerHeight - (FlyerWidth - UsableWidth)
          End If
        Else
          TicketHeight = FlyerHeight
          TicketWidth = FlyerWidth
        End If
      Else
        ' In portrait the width is checked, with 50 added. For example, with a FlyerWidth of 900
        ' on paper 850 wide with 25 margins (usable width 800), the ticket becomes 800 wide and
        ' FlyerHeight minus 100 high.
        If (FlyerWidth + 50) >= docToPrint.DefaultPageSettings.PaperSize.Width Then
          TicketWidth = UsableWidth
          TicketHeight = FlyerHeight - (FlyerWidth - UsableWidth)
          If TicketHeight > OrigPageHeight Then
            TicketHeight = UsableHeight
            TicketWidth = FlyerWidth - (FlyerHeight - UsableHeight)
          End If
        Else

          TicketHeight = FlyerHeight
          TicketWidth = FlyerWidth
        End If
      End If
    Else
      blnPageOrientationChanged = False
    End If

    ' The running size starts at the ticket size and is what GenerateTickets is handed for placing
    ' tickets.
    RuningHeight = TicketHeight
    RuningWidth = TicketWidth
    ' Centring applies only to a single document per page. For example, a page width of 850 and a
    ' ticket width of 600 give a left offset of 125.
    If TsbtnCenteredAll.Checked = True And SingleDocInOnePage = True Then
      TicketLeft = (OrigPageWidth - TicketWidth) / 2
      TicketTop = (OrigPageHeight - TicketHeight) / 2
    Else
      TicketLeft = UsableLeft
      TicketTop = UsableTop
    End If
    ' The gap between tickets equals the margins, so a 0.25 margin gives 25 hundredths of an inch.
    TicketHorizontalSpacing = TStxtLeftMargin.Text * 100
    TicketVerticalSpacing = TStxtTopMargin.Text * 100
    RuningTicketToPrint = 0
    System.Windows.Forms.Application.DoEvents()

    Return True
  End Function

#End Region

#End Region

End Class
