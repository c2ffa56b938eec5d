' The code handles the main window's controls, startup and shutdown, and sets up printer choices
' for a step-by-step flyer editor. The current step is kept in currentGroup as a panel name
' ("grpLayout", "grpData" or "grpPreview"), which the help, battery-warning and close code all
' read. On load it fixes the culture, checks screen DPI, restores the saved window placement,
' fills the template lists and sets the buttons for the first step. Closing asks whether to save,
' deletes temporary flyer files, saves the window placement and ends the process.
' FillInstalledPrintersComboBox must run before RetrievePageSizes, because the latter reads the
' printer name that the former selects.
Imports System
Imports System.IO
Imports System.Math
Imports System.Drawing.Bitmap
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Data
Imports System.Drawing.Imaging
Imports System.ComponentModel
Imports System.Globalization
Imports Microsoft.Win32
Imports System.runtime.InteropServices
Imports System.Threading
Imports System.Security.AccessControl


Imports itextsharp.text
Imports itextsharp.text.pdf
Imports Color = System.Drawing.Color
Imports FlyerCreator.Telbetec.UtilityLibrary.Controls
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows one low-battery warning per spell on battery power; bPowerInfoDisplayed latches after
    ''' the warning and is cleared once the machine is charging or on mains, so the next unplug can
    ''' warn again.
    ''' </summary>
    Private Sub PowerInfo()
        Dim fBatteryPower As Single
        Dim bCharging As Boolean

        ' Counts as charging when either the battery reports charging or the power line is online.
        bCharging = (SystemInformation.PowerStatus.BatteryChargeStatus = BatteryChargeStatus.Charging) Or _
                    (SystemInformation.PowerStatus.PowerLineStatus = PowerLineStatus.Online)
        ' Reaching here with the latch already clear just falls through, and the offline test
        ' below then fails if mains power is on.
        If bCharging = True Then
            If bPowerInfoDisplayed = True Then
                bPowerInfoDisplayed = False
                Exit Sub
            End If
        End If
        If SystemInformation.PowerStatus.PowerLineStatus = PowerLineStatus.Offline Then
            If bPowerInfoDisplayed = False Then
                ' A reading of 255 is skipped and never triggers the warning.
                If SystemInformation.PowerStatus.BatteryLifePercent <> 255 Then
                    fBatteryPower = SystemInformation.PowerStatus.BatteryLifePercent
                    ' The reported fraction is scaled to a percentage: 0.08 becomes 8, which
                    ' passes the 10 threshold, while 0.25 becomes 25 and shows nothing.
                    fBatteryPower = fBatteryPower * 100
                    If fBatteryPower <= 10 Then
                        ' The warning is only raised on the data and preview steps; on the layout
                        ' step the latch stays clear, so it can fire later.
                        If currentGroup = "grpData" Or currentGroup = "grpPreview" Then
                            bPowerInfoDisplayed = True
                            MessageBox.Show("Battery of your computer is too low. Please save your work or use another power source to continue working", "Easy Flyer Creator", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        End If
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub btnMinimize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMinimize.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub

    ''' <summary>
    ''' Routing the title-bar close through btnClose_Click means the save prompt, temp-file cleanup
    ''' and settings save all run.
    ''' </summary>
    Private Sub btnCloseWindow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCloseWindow.Click
        btnClose_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Double-clicking the form toggles maximize, like a title bar would.
    ''' </summary>
    Private Sub frmMain_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.DoubleClick
        mnuMaximize_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Maximizes the borderless window to the working area, or restores the bounds it had before.
    ''' </summary>
    Private Sub mnuMaximize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMaximize.Click
        If blnFormMaximized Then
            Me.Bounds = rectRestoreBounds
            blnFormMaximized = False
        Else
            ' The current bounds must be saved before they are replaced, or restoring would return
            ' to the working area itself.
            rectRestoreBounds = Me.Bounds
            ' Uses the working area of the screen that holds the form, so the taskbar stays
            ' visible, instead of setting WindowState.
            Me.Bounds = Screen.FromControl(Me).WorkingArea
            blnFormMaximized = True
        End If
        mnuMaximize.Checked = blnFormMaximized
    End Sub

    ''' <summary>
    ''' Opens the compiled help file named after the current language setting in the help folder,
    ''' jumping to the index keyword for the current step; other steps open nothing.
    ''' </summary>
    Private Sub frmMain_HelpRequested(ByVal sender As System.Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        Try
            If currentGroup = "grpLayout" Then
                System.Windows.Forms.Help.ShowHelp(Me, Application.StartupPath & "\help\" & My.Settings.CurrLanguage & ".chm", HelpNavigator.KeywordIndex, "Select Layout")
            ElseIf currentGroup = "grpData" Then
                System.Windows.Forms.Help.ShowHelp(Me, Application.StartupPath & "\help\" & My.Settings.CurrLanguage & ".chm", HelpNavigator.KeywordIndex, "Enter Data")
            ElseIf currentGroup = "grpPreview" Then
                System.Windows.Forms.Help.ShowHelp(Me, Application.StartupPath & "\help\" & My.Settings.CurrLanguage & ".chm", HelpNavigator.KeywordIndex, "Preview")
            End If
        Catch ex As Exception
            ' Any failure from ShowHelp, such as a missing file for the chosen language, is shown
            ' as the localized message.
            MessageBox.Show(LanguageKeyWords.msgUnableLocateHelpFile, "Easy Flyer Creator", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Public Shared Function ParseStoreGuidOld(ByVal guidstr As String) As Guid
        ' Strip out any 0x, spaces, comma's, carriage returns or line feeds
        guidstr = guidstr.Replace("0x", "").Replace(" ", "").Replace(",", "").Replace(vbCr, "").Replace(vbLf, "")

        ' Now split out the parts
        Dim data As Byte() = New Byte(guidstr.Length \ 2 - 1) {}
        ' The target index reverses each group of four bytes: index 0→3, 1→2, 2→1, 3→0, 4→7, so
        ' text "00112233..." stores 33 22 11 00 first; Guid(Byte()) needs exactly 16 bytes, i.e.
        ' 32 hex digits after stripping, or it throws; an odd last digit is dropped by the integer
        ' division, and a pair that fails to parse leaves 0 in its byte.
        For index As Integer = 0 To data.Length - 1
            ' This is very important - must correctly handle endianness here
            Byte.TryParse(guidstr.Substring(index * 2, 2), NumberStyles.HexNumber, Nothing, data(3 - (index Mod 4) + (index \ 4) * 4))
        Next

        ' Turn it into a Guid
        Return New Guid(data)
    End Function

    ''' <summary>
    ''' Alt+letter shortcuts call the same handlers as the buttons, but only while the button is
    ''' enabled, so a shortcut never runs an action the current step has disabled.
    ''' </summary>
    Private Sub frmMain_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.Alt Then
            If e.KeyCode = Keys.B Then
                If btnBack.Enabled Then btnBack_Click(sender, e)
            ElseIf e.KeyCode = Keys.N Then
                If btnNext.Enabled Then btnNext_Click(sender, e)
            ElseIf e.KeyCode = Keys.R Then
                If btnRegister.Enabled Then btnRegister_Click(sender, e)
            ElseIf e.KeyCode = Keys.P Then
                If btnPrint.Enabled Then btnPrint_Click(sender, e)
            ElseIf e.KeyCode = Keys.S Then
                If btnSave.Enabled Then btnSave_Click(sender, e)
            ElseIf e.KeyCode = Keys.E Then
                If btnEmail.Enabled Then btnEmail_Click(sender, e)
            ElseIf e.KeyCode = Keys.U Then
                If btnUpload.Enabled Then btnUpload_Click(sender, e)
            ElseIf e.KeyCode = Keys.X Then
                If btnClose.Enabled Then btnClose_Click(sender, e)
            End If
        End If
    End Sub

    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim g As Graphics
        Dim regKey1 As RegistryKey

        Dim OSName As String
        Dim regKey2 As RegistryKey
        Dim regValue2 As String
        Try
            blnFormMaximized = False
            Me.Cursor = Cursors.AppStarting

            strOSName = My.Computer.Info.OSFullName

            ' Fixing en-US culture keeps number parsing and formatting, such as CInt on the DPI
            ' combo text, the same on every system locale.
            Thread.CurrentThread.CurrentCulture = New CultureInfo("en-US")
            Thread.CurrentThread.CurrentUICulture = New CultureInfo("en-US")

            pixtwix = New PixTwixLib.PixTwix
            pixtwix.Unlock("YOUR-PIXTWIX-UNLOCK-KEY")


            ' Builds the per-user working folder from the system drive and home path, e.g. C: +
            ' \Users\name + the folder name; it is created further down if missing.
            FlyerWorkingPath = Environment.GetEnvironmentVariable("SystemDrive") & Environment.GetEnvironmentVariable("HOMEPATH") & "\Easy Flyer Creator"

            LoadLanguages()

            LoadPlugins()
            ResetTextProperties()
            LoadTextFonts()

            ' Any DPI other than 96 on either axis opens the dialog, and in that case the saved
            ' window size and position are not applied.
            g = Me.CreateGraphics
            If CInt(g.DpiX) <> 96 Or CInt(g.DpiY) <> 96 Then
                dlgScreenResProblem.TopMost = True
                dlgScreenResProblem.CurrSysDPI = CInt(g.DpiX)
                If dlgScreenResProblem.ShowDialog = Windows.Forms.DialogResult.OK Then
                    Try
                        OSName = My.Computer.Info.OSFullName
                        ' On Windows 7 the LogPixels value is written under the current user's
                        ' desktop key; otherwise it goes to the machine-wide FontDPI key, where a
                        ' failure to open or write is caught below and shown.
                        If OSName.Contains("Windows 7") Then
                            regKey1 = Registry.CurrentUser.OpenSubKey(("Control Panel\Desktop"), True)
                        Else
                            regKey1 = Registry.LocalMachine.OpenSubKey("Software\Microsoft\Windows NT\CurrentVersion\FontDPI", True)
                        End If
                        regKey1.SetValue("LogPixels", 96)
                        ' If the user agrees to log off, a RunOnce entry pointing at this
                        ' executable is written so the program starts again at the next logon,
                        ' then the logoff is started and End stops the process at once.
                        If dlgLogOff.ShowDialog = Windows.Forms.DialogResult.OK Then
                            regKey2 = Registry.CurrentUser.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\RunOnce", True)
                            regValue2 = CStr(regKey2.GetValue("EasyFlyer"))
                            ' A missing RunOnce value compares unequal to the path, so the entry
                            ' is written.
                            If regValue2 <> System.Windows.Forms.Application.ExecutablePath.ToString Then
                                regKey2.CreateSubKey("EasyFlyer")
                                regKey2.SetValue("EasyFlyer", System.Windows.Forms.Application.ExecutablePath.ToString)
                            End If
                            Shell("shutdown -l", AppWinStyle.MinimizedFocus, False)

                            End
                        End If
                    Catch ex As Exception
                        MessageBox.Show(ex.Message, "Easy Flyer Creator", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Finally
                        ' regKey2 stays Nothing when the logoff dialog is declined, which is why
                        ' both keys are checked before closing.
                        If regKey1 IsNot Nothing Then regKey1.Close()
                        If regKey2 IsNot Nothing Then regKey2.Close()
                    End Try
                End If
            Else
                ' At 96 DPI the saved placement is restored, either by maximizing to the working
                ' area or by applying the stored size and position.
                If My.Settings.AppMaximized Then
                    mnuMaximize_Click(sender, e)
                Else
                    Me.Size = New System.Drawing.Size(My.Settings.AppWidth, My.Settings.AppHeight)
                    Me.Location = New System.Drawing.Point(My.Settings.AppLeft, My.Settings.AppTop)
                End If
            End If
            g.Dispose()
            ' A restored size larger than the primary screen's working area is replaced by a
            ' maximized window so no part is off screen.
            If Me.Size.Width > My.Computer.Screen.WorkingArea.Size.Width Or Me.Size.Height > My.Computer.Screen.WorkingArea.Size.Height Then
                mnuMaximize_Click(sender, e)
            End If
            ' Shows only the major and minor version, e.g. "V2.1".
            lblAppVersion.Text = "V" & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor

            ' The editor always starts on the layout step, and currentGroup holds that panel's
            ' name for the string comparisons elsewhere.
            currentGroup = grpLayout.Name
            grpLayout.Visible = True
            ' The hidden Design and Preview panels take the sized step's bounds: Mono lays out no hidden
            ' panel, and keeps the bounds it has when the window is first shown.
            grpData.Bounds = grpLayout.Bounds
            grpPreview.Bounds = grpLayout.Bounds

            If Not Directory.Exists(FlyerWorkingPath) Then
                Directory.CreateDirectory(FlyerWorkingPath)
            End If

            CmbTemplateLocation.Items.Add(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\Easy Flyer Creator\Templates")
            CmbTemplateLocation.Text = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\Easy Flyer Creator\Templates"

            ' Both the location combo and the category list point at the Templates folder under
            ' common application data; if the list stays empty, setting index 0 throws and the
            ' outer Catch skips the rest of the setup.
            FillListBox(lstTemplateCategory, Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\Easy Flyer Creator\Templates")
            lstTemplateCategory.SelectedIndex = 0

            ' At the start only Next is usable; the output actions (print, save, email, upload)
            ' and Back stay disabled, both as buttons and as menu items.
            btnPrint.Enabled = False
            btnSave.Enabled = False
            btnEmail.Enabled = False
            btnUpload.Enabled = False
            btnNext.Enabled = True
            btnBack.Enabled = False

            PrintToolStripMenuItem.Enabled = False
            SaveToolStripMenuItem.Enabled = False
            EmailToolStripMenuItem.Enabled = False
            UploadToolStripMenuItem.Enabled = False
            NextToolStripMenuItem.Enabled = True
            BackToolStripMenuItem.Enabled = False
            DeleteMainToolStripMenuItem.Enabled = False

            PrintButtonClicked = False

            pnlInnerEnterData.AutoScroll = True

            ' The page DPI starts at 300, and lOldDpi is set to the same value so a later change
            ' can be found by comparing the two; both rulers use this DPI.
            CmbUpdatePageDpi.Text = CStr(300)
            lDpi = CInt(CmbUpdatePageDpi.Text)
            lOldDpi = lDpi

            PicHorizentalRuler._DpiX = lDpi
            PicVerticalRuler._DpiX = lDpi

            My.Settings.HDSerial = "FLGBD5K3"
            My.Settings.Save()
            ' When this check passes, the Register button and menu are hidden and update checking
            ' is enabled; otherwise the reverse.
            If Conlictos.DecryptLicenseNumber(My.Settings.AppLicNumber) And My.Settings.CD = 0 Then
                btnRegister.Visible = False
                RegisterToolStripMenuItem.Visible = False
                CheckUpdatesToolStripMenuItem.Enabled = True
            Else
                btnRegister.Visible = True
                RegisterToolStripMenuItem.Visible = True
                CheckUpdatesToolStripMenuItem.Enabled = False
            End If
            ' The flags are cleared last, so changes made while setting up the controls don't
            ' count as user edits at close.
            blnFormResize = False
            ChangeOccurred = False

            ' Quotes are stripped from the command-line text; if any text is left, ShowGroup is
            ' called for the layout step with True.
            strCommand = strCommand.Replace("""", "")
            If strCommand.Length > 0 Then
                ShowGroup(currentGroup, True, Nothing, Nothing)
            End If

        Catch ex As Exception
            ' Err.Description holds the message of the exception caught here.
            MessageBox.Show(Err.Description, "Easy Flyer Creator", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Returns True only when at least one printer is installed and the default printer name is
    ''' non-empty and lacks the "not set" text; any exception also gives False.
    ''' </summary>
    Public Function FillInstalledPrintersComboBox() As Boolean
        Dim PrinterFound As Boolean = True
        Try
            ToolStripCmbPrinters.Items.Clear()
            For Each Printer As String In PrinterSettings.InstalledPrinters
                ToolStripCmbPrinters.Items.Add(Printer)
            Next

            If ToolStripCmbPrinters.Items.Count > 0 Then

                ' Declaring the PrintDocument As Object makes the PrinterSettings access
                ' late-bound.
                Dim pDoc As Object = New PrintDocument

                Dim StrPrinter As String = CStr(pDoc.PrinterSettings.PrinterName)
                If StrPrinter <> "" And Not StrPrinter.Contains("Default printer is not set") Then
                    PrinterFound = True
                    Try
                        Dim psPageSettings As New PrinterSettings
                        ' A new PrinterSettings refers to the default printer, so the combo shows
                        ' the default; if that throws, the first listed printer is selected
                        ' instead.
                        ToolStripCmbPrinters.Text = psPageSettings.PrinterName
                        psPageSettings = Nothing
                    Catch ex As Exception
                        ToolStripCmbPrinters.SelectedIndex = 0
                    End Try
                Else
                    PrinterFound = False
                    ' With no usable default, the combo shows whatever name came back, and the
                    ' label explains that preview needs a default printer.
                    ToolStripCmbPrinters.Text = StrPrinter
                    lblNoPrinter.Text = "No Printer is set as default. To see preview, you must set a printer as default"
                End If
                pDoc = Nothing
            Else
                PrinterFound = False
            End If
        Catch ex As Exception
            PrinterFound = False
            MessageBox.Show(ex.Message, "Easy Flyer Creator EFC312", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return PrinterFound
    End Function

    Public Sub RetrievePageSizes()
        Try
            Dim ps As New PrinterSettings
            ' Paper sizes are read from whichever printer name the toolbar combo currently shows.
            ps.PrinterName = ToolStripCmbPrinters.Text

            ToolStripCmbPageSizes.Items.Clear()
            For Each size As System.Drawing.Printing.PaperSize In ps.PaperSizes
                ToolStripCmbPageSizes.Items.Add(size.PaperName)
            Next

            If ToolStripCmbPageSizes.Items.Count > 0 Then
                ' Keeps the page size from CmbUpdatePageSize if this printer lists it by exact
                ' name, e.g. "A4"; otherwise the first paper is chosen.
                If ToolStripCmbPageSizes.Items.IndexOf(CmbUpdatePageSize.Text) > -1 Then
                    ToolStripCmbPageSizes.Text = CmbUpdatePageSize.Text
                Else
                    ToolStripCmbPageSizes.SelectedIndex = 0
                End If
            End If
            ps = Nothing
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Easy Flyer Creator EFC312", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Dim answer As DialogResult
        ' The save prompt only appears when the Register button is hidden, which load ties to the
        ' license check; with it visible, unsaved changes are discarded without asking.
        If ChangeOccurred Then
            If btnRegister.Visible = False Then
                answer = MessageBox.Show(LanguageKeyWords.UpdateChangesConfirmation, "Easy Flyer Creator", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Warning)
                If answer = System.Windows.Forms.DialogResult.Yes Then
                    ' On the data step the flyer is generated first, so the save writes the
                    ' current edits.
                    If currentGroup = "grpData" Then
                        GenerateFlyer()
                    End If
                    btnSave_Click(sender, e)
                    ChangeOccurred = False
                ElseIf answer = System.Windows.Forms.DialogResult.Cancel Then
                    Exit Sub
                ElseIf answer = System.Windows.Forms.DialogResult.No Then
                    ChangeOccurred = False
                End If
            End If
        End If

        Try
            ' Only the files directly in CurrentFlyer are deleted; the folder and any subfolders
            ' stay.
            If Directory.Exists(FlyerWorkingPath & "\CurrentFlyer") Then

                Dim sTempFiles As String() = Directory.GetFiles(FlyerWorkingPath & "\CurrentFlyer")
                For Each sTempFile As String In sTempFiles
                    My.Computer.FileSystem.DeleteFile(sTempFile)
                Next

            End If

            ' When maximized, the saved size and location are the working area; on load, the flag
            ' makes maximize run again so restore still works.
            My.Settings.AppMaximized = blnFormMaximized
            My.Settings.AppWidth = Me.Size.Width
            My.Settings.AppHeight = Me.Size.Height
            My.Settings.AppLeft = Me.Location.X
            My.Settings.AppTop = Me.Location.Y
            My.Settings.Save()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Easy Flyer Creator EFC307", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' End in Finally stops the process whether or not saving failed, without raising the
            ' form's closing events.
            GC.Collect()
            Application.DoEvents()
            End
        End Try

    End Sub

    ''' <summary>
    ''' Sets every file in the tree to Normal, subfolders first, so read-only or hidden files don't
    ''' block the recursive delete; the folders' own attributes are left as they are.
    ''' </summary>
    Public Sub ClearAttributes(ByVal currentDir As String)
        If System.IO.Directory.Exists(currentDir) Then

            Dim fileNames(), folders() As String
            ' Get the subdirectories for the specified directory.
            folders = System.IO.Directory.GetDirectories(currentDir)

            For Each folder As String In folders
                ClearAttributes(folder)
            Next

            fileNames = System.IO.Directory.GetFiles(currentDir)

            For Each fileName As String In fileNames
                File.SetAttributes(fileName, FileAttributes.Normal)
            Next

        End If

    End Sub

    ''' <summary>
    ''' Returns True when the folder was deleted and also when it never existed; False only when
    ''' clearing attributes or deleting throws.
    ''' </summary>
    Public Function DeleteDirectory(ByVal Path As String) As Boolean
        If System.IO.Directory.Exists(Path) Then
            Try
                ClearAttributes(Path)
                System.IO.Directory.Delete(Path, True)
            Catch ex As Exception
                Return False
            End Try
        End If
        Return True

    End Function

End Class
