' Part of the main window: it tiles ticket images across a page grid, lets the borderless window
' be dragged from its labels and pictures, opens help, emails the generated flyer, browses
' template folders, and steps through the wizard groups. The string currentGroup is the shared
' state that drives most of it. It picks the help topic, decides whether the flyer is generated
' before an email or upload, and decides whether Next needs a template selection. Category entries
' in angle brackets, such as "< Show All >", are added by FillListBox, appended to the folder path
' on selection and then parsed by FillListView. Files under FlyerWorkingPath link the steps:
' Print\Flyer.Jpg is attached by SendEmail and removed by DeleteFlyer, and PrintTickets holds the
' numbered ticket images.
Imports System.Collections.ObjectModel
Imports System.IO

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "WINAPI"

    'Used when moving the form without title bar

#End Region

#Region "Flyer"

#End Region

#Region "GenerateTickets"

    ''' <summary>
    ''' Places tickets left to right and then top to bottom, and passes each one's number and
    ''' PrintTickets image path to MergeTemplateWithTickets. RunningTicketWidth and
    ''' RunningTicketHeight are the right and bottom edges of the next slot, not its size. All
    ''' arguments are ByVal, so the caller's values stay unchanged. Example: page width 1000,
    ''' TicketWidth 300, spacing 20 and start left 20 give right edges 320, 640 and 960; the next
    ''' edge, 1280, ends the row at three tickets.
    ''' </summary>
    Private Sub GenerateTickets(ByVal TotalTickets As Integer, ByVal RunningTicketNo As Integer, ByVal RunningTicketLeft As Integer, ByVal RunningTicketTop As Integer, ByVal RunningTicketWidth As Integer, ByVal RunningTicketHeight As Integer)

        'Keep looping for the ticket till total number of tickets applicable
        Do While RunningTicketNo < TotalTickets

            'Keep looping for the vertical rows
            Do While RunningTicketHeight <= OrigPageHeight

                'Keep looping for the horizontal columns first
                Do While RunningTicketWidth <= OrigPageWidth

                    ' Stops mid-row once the last ticket is placed, so the remaining slots in the
                    ' row stay empty.
                    If TotalTickets = RunningTicketNo Then Exit Do

                    MergeTemplateWithTickets(FlyerWorkingPath & "\PrintTickets\Ticket" & RunningTicketNo & ".Jpg", RunningTicketNo)

                    RunningTicketNo = RunningTicketNo + 1

                    ' Left moves by one ticket plus the gap, and the right edge is then rebuilt
                    ' from that new left for the next fit test.
                    RunningTicketLeft = RunningTicketLeft + TicketWidth + TicketHorizontalSpacing
                    RunningTicketWidth = RunningTicketLeft + TicketWidth

                Loop

                'check 
                ' 1. if the calculation of ticket is already executed
                ' 2. if the ticket falls outside of the window
                If RunningTicketNo = 0 Then
                    ' If not even the first ticket fit across the page, no ticket was placed and
                    ' moving down would never help, so the row loop is abandoned.
                    If RunningTicketWidth >= OrigPageWidth Then Exit Do
                End If

                If TotalTickets = RunningTicketNo Then Exit Do

                ' Moves down one row, and the bottom edge is rebuilt from the new top for the next
                ' vertical fit test.
                RunningTicketTop = RunningTicketTop + TicketHeight + TicketVerticalSpacing
                RunningTicketHeight = RunningTicketTop + TicketHeight

                ' Each new row restarts at a 2% left margin of the flyer width. The right edge is
                ' reset to TicketWidth rather than margin plus width.
                RunningTicketLeft = CInt(FlyerWidth * 2 / 100)
                RunningTicketWidth = TicketWidth

            Loop

            'some times ticket will be drawn outside of vertical column when the ticket is generated for the first time
            ' 1. if the calculation of ticket is already executed
            ' 2. if the ticket falls outside of the window
            If RunningTicketNo = 0 Then
                ' Without this exit, a ticket larger than the page would never raise
                ' RunningTicketNo, and the outer loop would repeat forever.
                If RunningTicketHeight >= OrigPageHeight Or RunningTicketWidth >= OrigPageWidth Then Exit Sub
            End If

            ' The page is full but tickets remain, so the position resets to the 2% top and left
            ' margins and the grid is filled again from the top-left.
            RunningTicketTop = CInt(FlyerHeight * 2 / 100)
            RunningTicketLeft = CInt(FlyerWidth * 2 / 100)
            RunningTicketWidth = TicketWidth
            RunningTicketHeight = TicketHeight

        Loop

    End Sub

#End Region

    Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click

        ' Passing False to ShowGroup moves backward from the current group, the opposite of
        ' btnNext_Click.
        ShowGroup(currentGroup, False, sender, e)

    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        Try
            ' The help file is named after the current language setting. Each wizard group opens a
            ' different keyword-index topic, and any other group opens nothing.
            If currentGroup = "grpLayout" Then

                Help.ShowHelp(Me, Application.StartupPath & "\help\" & My.Settings.CurrLanguage & ".chm", HelpNavigator.KeywordIndex, "Select Template")

            ElseIf currentGroup = "grpData" Then

                Help.ShowHelp(Me, Application.StartupPath & "\help\" & My.Settings.CurrLanguage & ".chm", HelpNavigator.KeywordIndex, "Design")

            ElseIf currentGroup = "grpPreview" Then

                Help.ShowHelp(Me, Application.StartupPath & "\help\" & My.Settings.CurrLanguage & ".chm", HelpNavigator.KeywordIndex, "Preview")

            End If
        Catch
            ' Any failure to open the help file ends up here, such as a file missing for the
            ' chosen language.
            MessageBox.Show(LanguageKeyWords.msgUnableLocateHelpFile, "Easy Flyer Creator EFC314", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub PicLogo_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicLogo.MouseEnter

        ' Only the entry image swap happens here. This handler does not restore the previous
        ' image.
        PicLogo.Image = My.Resources.EFC3_Icon_32X32_Arrow

    End Sub

#Region "Upload"

    Private Sub btnUpload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpload.Click

        ' The flyer is regenerated first only while the data-entry group is showing; from other
        ' groups the FTP form opens directly.
        If currentGroup = "grpData" Then
            GenerateFlyer()
        End If

        frmFTP.Show()

    End Sub

#End Region

    Private Sub btnEmail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEmail.Click
        ' Same rule as upload: only the data-entry group regenerates the flyer before the mail
        ' item is built.
        If currentGroup = "grpData" Then
            GenerateFlyer()
        End If
        SendEmail()
    End Sub

    ''' <summary>
    ''' Builds a mail item through the Outlook interop library. Its HTML body shows the flyer inline
    ''' by content id, and the Print\Flyer.Jpg file is attached. The item is saved and displayed for
    ''' the user to review rather than sent.
    ''' </summary>
    Private Sub SendEmail()

        Try

            'Create a new instance of Outlook
            Dim outlook As New Microsoft.Office.Interop.Outlook.Application
            'Create a new instance of the NameSpace
            Dim outlookNamespace As Microsoft.Office.Interop.Outlook.NameSpace = outlook.GetNamespace("MAPI")
            Dim oMailItem As Microsoft.Office.Interop.Outlook.MailItem

            'Create a new email message
            oMailItem = outlook.CreateItem(Microsoft.Office.Interop.Outlook.OlItemType.olMailItem)

            With oMailItem

                .BodyFormat = Microsoft.Office.Interop.Outlook.OlBodyFormat.olFormatHTML

                .Subject = "Flyer"

                Dim ImageWidth As Integer = TempStoreImage.Width()
                Dim ImageHeight As Integer = TempStoreImage.Height

                ' Both sizes are Integers, but VB's "/" does floating-point division, so Ratio
                ' keeps its fraction. For example, 1000 by 700 gives 1.4286 and a scaled height of
                ' 560.
                Dim Ratio As Double = TempStoreImage.Width / TempStoreImage.Height

                ' Scale into an 800-pixel box while keeping the aspect ratio. Example: 1600x1200
                ' gives Ratio 1.333 and 800x600; 1200x1600 recomputes Ratio as 1.333 and gives
                ' 600x800. A square image over 800 takes the second branch and gives 800x800.
                If ImageWidth > 800 Or ImageHeight > 800 Then

                    If ImageHeight > ImageWidth Then
                        Ratio = TempStoreImage.Height / TempStoreImage.Width
                        ImageHeight = 800
                        ImageWidth = CInt(800 / Ratio)
                    Else
                        ImageWidth = 800
                        ImageHeight = CInt(800 / Ratio)
                    End If

                End If

                ' The displayed size comes from the scaling above, while the image itself is
                ' referenced by the cid name that matches the attached file.
                .HTMLBody = "<img src='cid:Flyer.jpg' width='" & ImageWidth & "' height='" & ImageHeight & "'>" & vbNewLine & vbNewLine & "Designed by Easy Flyer Creator."

                'Add a recipients
                .Recipients.Add("someone@somewhere.com")
                ' The optional attachment arguments are left empty, so their defaults apply, and
                ' the empty With block uses nothing from the returned attachment.
                With .Attachments.Add(FlyerWorkingPath & "\Print\Flyer.Jpg", , , )
                End With

                'Open the new mailitem for user verification
                .Save()
                ' Save comes before Display, so the item already exists as a saved draft when the
                ' window opens.
                .Display()
            End With

            'clean up after running
            outlook = Nothing
            outlookNamespace = Nothing
            oMailItem = Nothing

        Catch ex As Exception
            ' Errors whose message starts with "Operation aborted" are swallowed without any
            ' message.
            If ex.Message.StartsWith("Operation aborted") Then

            Else
                ' Error number 429 together with the COM class-factory message gets a plain
                ' "unable to start" message; every other error shows its own text.
                If Err.Number = 429 And ex.Message.ToLower.Contains("retrieving the com class factory for component with clsid") Then
                    MessageBox.Show("Unable to Start Email Client", "Easy Flyer Creator", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Else
                    MessageBox.Show(ex.Message, "Easy Flyer Creator EFC315", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            End If

        End Try

    End Sub

    Private Sub btnRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRegister.Click

        ' Modal: the main window waits until the registration dialog closes.
        frmRegistration.ShowDialog()

    End Sub


    ''' <summary>
    ''' Thin wrapper so callers set tooltips on the shared ToolTip1 without touching it directly.
    ''' </summary>
    Private Sub ToolTipText(ByVal ctrl As Control, ByVal strText As String)

        ToolTip1.SetToolTip(ctrl, strText)

    End Sub

    Private Sub frmMain_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseMove
        ' MouseButtons.Left is &H100000, so integer division gives 1 for left alone. Right gives 2
        ' and left with right gives 3, so only a pure left drag moves the window.
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = Control.ModifierKeys \ &H10000


        'HT_CAPTION = &H2
        'WM_NCLBUTTONDOWN = &HA1

        Dim r As Integer

        'If mouse is moved while holding the left down 
        If Button = 1 Then
            ' Releasing capture first lets Windows take over the mouse. The synthetic non-client
            ' button-down on the caption then starts the system's own window-move loop.
            ReleaseCapture()
            r = SendMessage(Handle.ToInt32, &HA1, &H2, 0&)

        End If


    End Sub

    ''' <summary>
    ''' The logo also acts as a drag handle, using the same capture release and caption message as
    ''' the form itself.
    ''' </summary>
    Private Sub picLogo_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PicLogo.MouseMove
        Dim Button As Short = e.Button \ &H100000
        Dim Shift As Short = Control.ModifierKeys \ &H10000


        'HT_CAPTION = &H2
        'WM_NCLBUTTONDOWN = &HA1

        Dim r As Integer

        'If mouse is moved while holding the left down 
        If Button = 1 Then
            ReleaseCapture()
            r = SendMessage(Handle.ToInt32, &HA1, &H2, 0&)

        End If


    End Sub

    ''' <summary>
    ''' Dragging the title label moves the whole window, not just the label.
    ''' </summary>
    Private Sub lblFormTitle_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblFormTitle.MouseMove
        Dim Button As Short = e.Button \ &H100000
        Dim Shift As Short = Control.ModifierKeys \ &H10000


        'HT_CAPTION = &H2
        'WM_NCLBUTTONDOWN = &HA1

        Dim r As Integer

        'If mouse is moved while holding the left down 
        If Button = 1 Then
            ReleaseCapture()
            r = SendMessage(Handle.ToInt32, &HA1, &H2, 0&)

        End If


    End Sub

    ''' <summary>
    ''' The bottom picture is another drag handle; Handle here is the form's, so the form moves.
    ''' </summary>
    Private Sub picBottom_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picBottom.MouseMove
        Dim Button As Short = e.Button \ &H100000
        Dim Shift As Short = Control.ModifierKeys \ &H10000


        'HT_CAPTION = &H2
        'WM_NCLBUTTONDOWN = &HA1

        Dim r As Integer

        'If mouse is moved while holding the left down 
        If Button = 1 Then
            ReleaseCapture()
            r = SendMessage(Handle.ToInt32, &HA1, &H2, 0&)

        End If


    End Sub

    ''' <summary>
    ''' Same drag handling, so grabbing this step label moves the window.
    ''' </summary>
    Private Sub lblSelectLayout_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblSelectLayout.MouseMove
        Dim Button As Short = e.Button \ &H100000
        Dim Shift As Short = Control.ModifierKeys \ &H10000


        'HT_CAPTION = &H2
        'WM_NCLBUTTONDOWN = &HA1

        Dim r As Integer

        'If mouse is moved while holding the left down 
        If Button = 1 Then
            ReleaseCapture()
            r = SendMessage(Handle.ToInt32, &HA1, &H2, 0&)

        End If


    End Sub

    ''' <summary>
    ''' Handle.ToInt32 targets the form's window even though the event comes from this label.
    ''' </summary>
    Private Sub lblEnterData_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblEnterData.MouseMove
        Dim Button As Short = e.Button \ &H100000
        Dim Shift As Short = Control.ModifierKeys \ &H10000


        'HT_CAPTION = &H2
        'WM_NCLBUTTONDOWN = &HA1

        Dim r As Integer

        'If mouse is moved while holding the left down 
        If Button = 1 Then
            ReleaseCapture()
            r = SendMessage(Handle.ToInt32, &HA1, &H2, 0&)

        End If


    End Sub

    ''' <summary>
    ''' Drag handling again; a right-button drag yields 2 and is ignored.
    ''' </summary>
    Private Sub lblPreview_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblPreview.MouseMove
        Dim Button As Short = e.Button \ &H100000
        Dim Shift As Short = Control.ModifierKeys \ &H10000


        'HT_CAPTION = &H2
        'WM_NCLBUTTONDOWN = &HA1

        Dim r As Integer

        'If mouse is moved while holding the left down 
        If Button = 1 Then
            ReleaseCapture()
            r = SendMessage(Handle.ToInt32, &HA1, &H2, 0&)

        End If


    End Sub

    ''' <summary>
    ''' The version label is also a drag handle for the borderless window.
    ''' </summary>
    Private Sub lblAppVersion_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblAppVersion.MouseMove
        Dim Button As Short = e.Button \ &H100000
        Dim Shift As Short = Control.ModifierKeys \ &H10000


        'HT_CAPTION = &H2
        'WM_NCLBUTTONDOWN = &HA1

        Dim r As Integer

        'If mouse is moved while holding the left down 
        If Button = 1 Then
            ReleaseCapture()
            r = SendMessage(Handle.ToInt32, &HA1, &H2, 0&)

        End If


    End Sub

    ''' <summary>
    ''' Last of the drag handles: the current flyer name label.
    ''' </summary>
    Private Sub lblCurrentFlyerName_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblCurrentFlyerName.MouseMove
        Dim Button As Short = e.Button \ &H100000
        Dim Shift As Short = Control.ModifierKeys \ &H10000


        'HT_CAPTION = &H2
        'WM_NCLBUTTONDOWN = &HA1

        Dim r As Integer

        'If mouse is moved while holding the left down 
        If Button = 1 Then
            ReleaseCapture()
            r = SendMessage(Handle.ToInt32, &HA1, &H2, 0&)

        End If


    End Sub

    Private Sub NextToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NextToolStripMenuItem.Click
        ' Routing through the button handler means the menu item gets the same template-selection
        ' check as the button.
        btnNext_Click(sender, e)

    End Sub

    Private Sub BackToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BackToolStripMenuItem.Click
        btnBack_Click(sender, e)

    End Sub

    Private Sub EmailToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EmailToolStripMenuItem.Click
        btnEmail_Click(sender, e)

    End Sub

    Private Sub UploadToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UploadToolStripMenuItem.Click
        btnUpload_Click(sender, e)

    End Sub

    Private Sub RegisterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RegisterToolStripMenuItem.Click
        btnRegister_Click(sender, e)

    End Sub

    Private Sub HelpToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpToolStripMenuItem.Click
        btnHelp_Click(sender, e)

    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        ' Exit reuses the close button's handler, so both paths close the same way.
        btnClose_Click(sender, e)
    End Sub

    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click

        ' Leaving the layout group requires a selected template. Without one, a message is shown
        ' and the group stays put.
        If currentGroup = "grpLayout" Then

            If lvTemplatesNew.SelectedItems.Count > 0 Then
                ShowGroup(currentGroup, True, Nothing, Nothing)
                Exit Sub
            Else
                MessageBox.Show(LanguageKeyWords.msgSelectTemplate, "Easy Flyer Creator", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub

            End If
        End If

        ' Every other group advances unconditionally.
        ShowGroup(currentGroup, True, Nothing, Nothing)

    End Sub

    Private Sub ToolStripCmbZoom_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripCmbZoom.SelectedIndexChanged

        Dim Zoom As String = ToolStripCmbZoom.Text

        Select Case Zoom

            Case "Auto Fit"
                ' "Auto Fit" hands sizing to the preview control instead of a fixed factor.
                PrintPreviewControl1.AutoZoom = True

            Case Else

                ' Empty text and a lone "." are skipped because neither converts to a number.
                If Zoom <> "" And Zoom <> "." Then

                    ' Drops the last character, so text such as "150%" becomes 150 and then a Zoom
                    ' of 1.5.
                    Zoom = Zoom.Substring(0, Zoom.Length - 1)

                    Dim d As Double
                    d = Convert.ToDouble(Zoom)
                    d = d / 100.0
                    PrintPreviewControl1.Zoom = d

                End If

        End Select

    End Sub

    Private Sub btnIEditor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIEditor.Click

        ' Delegates to the image-editor menu handler so both entry points behave alike.
        ImageEditorToolStripMenuItem_Click(sender, e)

    End Sub

#Region "ListView"

    ''' <summary>
    ''' Always begins with "&lt; Show All &gt;"; the template category list also gets the two
    ''' orientation entries. These bracketed entries are later appended to a path and recognised by
    ''' FillListView through the "&lt;" character.
    ''' </summary>
    Private Sub FillListBox(ByVal lstBox As ListBox, ByVal FolderPath As String)

        'Sub: this subroutine is used to populate the ListBox control with the list of all the sub directories

        'Inputs :

        'lstbox - The name of the ListBox control.
        'FolderPath - The physical location of the directory whose sub directories are listed

        Try


            'Clear the listbox
            lstBox.Items.Clear()

            'always show all

            lstBox.Items.Add("< Show All >")

            'add orientation for Template for Displaying in Template Preview
            If lstBox.Name = "lstTemplateCategory" Then

                lstBox.Items.Add("< LandScape >")
                lstBox.Items.Add("< Portrait >")

            End If

            'Skip the system folders
            Dim Folder As String
            ' Only the last path segment is kept, so the list shows bare folder names that later
            ' get joined back onto the chosen location.
            For Each Folder In My.Computer.FileSystem.GetDirectories(FolderPath)
                Folder = My.Computer.FileSystem.GetDirectoryInfo(Folder).Name

                ' Names are lower-cased before matching, so system and recycle folders are skipped
                ' whatever their case.
                If Not Folder.ToLower.Contains("recycle") And Not Folder.ToLower.StartsWith("program files") And Not Folder.ToLower.StartsWith("windows") _
           And Not Folder.ToLower.StartsWith("system volume") And Not Folder.ToLower.StartsWith("recovery") And Not Folder.ToLower.StartsWith("msocache") _
           And Not Folder.ToLower.StartsWith("perflogs") And Not Folder.ToLower.StartsWith("documents and settings") Then

                    lstBox.Items.Add(Folder)

                End If

            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Easy Flyer Creator EFC312", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

    End Sub

    Private Sub lstTemplateCategory_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstTemplateCategory.SelectedIndexChanged

        ' Joins the chosen location and list entry with a backslash. A bracketed entry yields a
        ' path ending in "\< Show All >" or similar, which FillListView cuts back at "<".
        FillListView(lvTemplatesNew, CmbTemplateLocation.Text & "\" & lstTemplateCategory.SelectedItem)


    End Sub

    ''' <summary>
    ''' Depth-first walk with an explicit stack that collects *.fly files. Subfolders pushed last
    ''' are visited first, so result order follows that stack order, not alphabetical order.
    ''' </summary>
    Public Shared Function GetFilesRecursive(ByVal initial As String) As List(Of String)

        Dim result As New List(Of String)
        Dim stack As New Stack(Of String)

        stack.Push(initial)

        Do While (stack.Count > 0)
            Dim dir As String = stack.Pop
            Try
                ' An exception on one folder, such as denied access, skips that folder and
                ' everything under it, but the walk goes on with the rest of the stack. An
                ' unreadable starting folder returns an empty list.
                result.AddRange(Directory.GetFiles(dir, "*.fly"))
                Dim directoryName As String
                For Each directoryName In Directory.GetDirectories(dir)
                    stack.Push(directoryName)
                Next

            Catch ex As Exception

            End Try

        Loop

        Return result

    End Function

    ''' <summary>
    ''' Shows the busy state, clears the items and thumbnail cache, and loads every .fly file under
    ''' the folder. If the built-in recursive search fails, it falls back to GetFilesRecursive. The
    ''' Finally block always restores the cursor and indicators and enables Next only when items
    ''' exist.
    ''' </summary>
    Sub FillListView(ByVal lv As Manina.Windows.Forms.ImageListView, ByVal FolderPath As String)

        'this fills the imagelistview using the EXTENSIONS DLL

        'this sub assumes that you are going to look for "fly" file extensions in the folder
        'and it will look in sub-directories (recursively) to also include files in subdirs

        Try

            Me.Cursor = Cursors.WaitCursor
            lblLoading.Visible = True
            picProgressLoading.Visible = True
            lv.Items.Clear()

            lv.Items.ImageListView.ClearThumbnailCache()

            Dim Files As ReadOnlyCollection(Of String)
            Try
                ' Text from "<" onward is a list-entry tag, not part of the path, so the search
                ' starts at the folder before it.
                If FolderPath.Contains("<") Then
                    Files = My.Computer.FileSystem.GetFiles(FolderPath.Substring(0, FolderPath.IndexOf("<")), FileIO.SearchOption.SearchAllSubDirectories, {"*.fly"}) 'landscape and portrait
                Else
                    Files = My.Computer.FileSystem.GetFiles(FolderPath, FileIO.SearchOption.SearchAllSubDirectories, {"*.fly"})
                End If

            Catch ex As Exception
                ' Any exception from the one-shot recursive search, such as one unreadable
                ' subfolder, falls through to the fallback walk below.
                Files = Nothing
            End Try

            Dim newlist As List(Of String)
            Dim startfolder As String
            Dim imbylist As String()

            If Files Is Nothing Then

                If FolderPath.Contains("<") Then
                    startfolder = FolderPath.Substring(0, FolderPath.IndexOf("<")) 'landscape and portrait
                Else
                    startfolder = FolderPath
                End If


                newlist = GetFilesRecursive(startfolder)


                If newlist.Count > 0 Then
                    ' VB array bounds are upper indexes, so Count - 1 gives exactly Count slots
                    ' for the copy.
                    imbylist = New String(newlist.Count - 1) {}

                    newlist.CopyTo(imbylist, 0)

                    ' "Show All" is tested before the orientation tags. LandScape passes True and
                    ' Portrait passes False to the Boolean AddRange overload, and a plain folder
                    ' uses the one-argument overload.
                    If FolderPath.Contains("Show All") Then

                        lv.Items.AddRange(imbylist)

                    ElseIf FolderPath.Contains("LandScape") Then

                        lv.Items.AddRange(imbylist, True)

                    ElseIf FolderPath.Contains("Portrait") Then

                        lv.Items.AddRange(imbylist, False)

                    Else

                        lv.Items.AddRange(imbylist)

                    End If

                    imbylist = Nothing

                End If

                newlist = Nothing

            Else

                ' Same tag dispatch as the fallback branch, applied to the one-shot search result.
                If Files.Count > 0 Then

                    imbylist = New String(Files.Count - 1) {}

                    Files.CopyTo(imbylist, 0)

                    If FolderPath.Contains("Show All") Then

                        lv.Items.AddRange(imbylist)

                    ElseIf FolderPath.Contains("LandScape") Then

                        lv.Items.AddRange(imbylist, True)

                    ElseIf FolderPath.Contains("Portrait") Then

                        lv.Items.AddRange(imbylist, False)

                    Else

                        lv.Items.AddRange(imbylist)

                    End If

                    imbylist = Nothing

                End If

            End If

            Files = Nothing

        Catch ex As Exception

            ' These three messages are ignored silently, and every other failure is shown with its
            ' text.
            If ex.Message.StartsWith("Access to the path") Or ex.Message.StartsWith("InvalidArgument=Value of '-1' is not valid for 'index'") Or ex.Message.StartsWith("List that this enumerator is bound to has been modified. An enumerator can only be used if the list does not change.") Then

            Else

                MessageBox.Show(ex.Message, "Easy Flyer Creator EFC316", MessageBoxButtons.OK, MessageBoxIcon.Error)

            End If


        Finally

            If lv.Items.Count > 0 Then
                btnNext.Enabled = True
                ' Selecting the first item gives the layout step a default template, which is why
                ' Next is enabled with it.
                lv.Items(0).Selected = True
            Else
                btnNext.Enabled = False
            End If

            Me.Cursor = Cursors.Default

            lblLoading.Visible = False
            picProgressLoading.Visible = False

        End Try

    End Sub

#End Region

    ''' <summary>
    ''' Removes the generated flyer image that SendEmail attaches, if it exists; failures are
    ''' reported rather than thrown.
    ''' </summary>
    Private Sub DeleteFlyer()


        Try

            If My.Computer.FileSystem.FileExists(FlyerWorkingPath & "\Print\Flyer.Jpg") Then
                My.Computer.FileSystem.DeleteFile(FlyerWorkingPath & "\Print\Flyer.Jpg")
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Easy Flyer Creator EFC317", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Subscribed to EndPrint with an empty body, so finishing a print job does no work here.
    ''' </summary>
    Private Sub docToPrint_EndPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles docToPrint.EndPrint

    End Sub

End Class
