' Lets the user pick a DirectShow video input device, watch its live feed, freeze one frame and
' save that frame as a PNG. Optional command-line arguments of the form "file|dpi|language" set
' the output path, the resolution written into the PNG and the language for the captions.
' Capturing is a handshake: the Capture button raises a flag, and the player's frame handler
' clones the next frame into the shared img field and clears the flag. Send saves img, prints a
' "Picture|Get Image|..." line to standard output and closes the form. The Resize handlers scale
' the still picture and the live player to fit their panels.
Imports AForge.Video
Imports AForge.Video.DirectShow

Public Class frmAddLiveImage
    ''' <summary>
    ''' Set by the Capture button and cleared by the frame handler once it has stored a frame, so
    ''' only one frame is kept per click.
    ''' </summary>
    Dim blnIsCapture As Boolean = False
    ''' <summary>
    ''' Holds the last captured frame; Send saves it and disposes it.
    ''' </summary>
    Dim img As Image
    Dim intImageWidht, intImageHeight As Integer
    Private videoDevices As FilterInfoCollection
    ''' <summary>
    ''' Raw command-line argument string, parsed on Load.
    ''' </summary>
    Dim strCommand As String = Command()
    ''' <summary>
    ''' Resolution written into the saved PNG; stays 300 unless the command line gives another
    ''' value.
    ''' </summary>
    Dim intDPI As Integer = 300
    Dim CurrentLanguage As String = "English"
    Dim FileName As String = ""
    Dim videoSource As New VideoCaptureDevice("")
    ''' <summary>
    ''' Size of pbMain at its natural image size, measured in the Resize handlers and used as the
    ''' 100% base for zooming.
    ''' </summary>
    Public Pic100PercentWidth As Integer
    Public Pic100PercentHeight As Integer
    ''' <summary>
    ''' Zoom percent that fits the picture inside pbmainPanel; CurrentPercent starts out equal to
    ''' it.
    ''' </summary>
    Public BestFitPercent As Integer
    Public CurrentPercent As Integer


    ' New frame received by the player
    Private Sub videoSourcePlayer_NewFrame(ByVal sender As Object, ByRef image As Bitmap) Handles videoSourcePlayer.NewFrame
        ' Runs once for each frame. It only does work while a capture is pending, and it clones
        ' the frame so the stored image is separate from the bitmap the player reuses.
        Try
            If blnIsCapture = True Then
                img = image.Clone
                blnIsCapture = False
                intImageWidht = image.Width
                intImageHeight = image.Height
            End If
        Catch ex As Exception

        End Try
        
    End Sub

    ' Enumerate video devices
    Private Sub proLoadVideoDevices()
        ' Fills the combo with the names of the devices, in the same order as videoDevices, so
        ' SelectedIndex can index that collection later.
        Try
            devicesCombo.Items.Clear()
            ' enumerate video devices
            videoDevices = New FilterInfoCollection(AForge.Video.DirectShow.FilterCategory.VideoInputDevice)
            ' Throwing here sends an empty device list to the Catch, which shows a placeholder and
            ' disables the combo and Live button.
            If videoDevices.Count = 0 Then
                Throw New ApplicationException()
            End If
            Dim device As FilterInfo
            For Each device In videoDevices
                devicesCombo.Items.Add(device.Name)
            Next
            ' If the text matches a listed name, the combo selects that item, which raises
            ' SelectedIndexChanged and starts the live feed for the device saved last time.
            If My.Settings.VideoDevice <> "" Then
                devicesCombo.Text = My.Settings.VideoDeviceName
            End If
        Catch
            devicesCombo.Items.Add("No local capture devices")
            devicesCombo.Enabled = False
            btnLive.Enabled = False
        End Try
    End Sub

    Public Sub proLiveVideo()
        Try
            ' Opens the stored device only if it has a source; the player is made visible whether
            ' or not it opened.
            If Not videoSourcePlayer.IsRunning Then
                If videoSource.Source <> "" Then
                    videoSource.DesiredFrameRate = 30
                    OpenVideoSource(videoSource)
                End If
                videoSourcePlayer.Visible = True
            End If
        Catch ex As Exception

        End Try
    End Sub

    ' Open video source
    Private Sub OpenVideoSource(ByVal source As AForge.Video.IVideoSource)
        ' set busy cursor
        Try
            ' Any exception is swallowed, and the Finally block always restores the cursor.
            Me.Cursor = Cursors.WaitCursor

            ' stop current video source
            videoSourcePlayer.SignalToStop()
            ' Waits for the running source to stop before a new one is attached, so two devices
            ' are never fed to the player at once.
            videoSourcePlayer.WaitForStop()

            ' start new video source
            videoSourcePlayer.VideoSource = source
            videoSourcePlayer.Start()
            ' Saves the moniker and display name of the selected device so the next Load can
            ' select it again. If nothing is selected, the indexer throws after Start has already
            ' run, and the settings are not saved.
            My.Settings.VideoDevice = videoDevices(devicesCombo.SelectedIndex).MonikerString
            My.Settings.VideoDeviceName = devicesCombo.Text
            My.Settings.Save()
        Catch ex As Exception

        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    Private Sub devicesCombo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles devicesCombo.SelectedIndexChanged
        ' Builds a capture device from the moniker at the same index in videoDevices and goes
        ' straight to live view through the Live button handler.
        videoSource = New VideoCaptureDevice(videoDevices(devicesCombo.SelectedIndex).MonikerString)
        If videoSource.Source <> "" Then
            btnLive_Click(Nothing, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Stops the player, then End ends the whole application, not just this form.
    ''' </summary>
    Private Sub frmAddLiveImage_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        videoSourcePlayer.Stop()
        videoSource = Nothing
        End
    End Sub

    ''' <summary>
    ''' Has no body, so invalidation does nothing extra.
    ''' </summary>
    Private Sub frmAddLiveImage_Invalidated(ByVal sender As System.Object, ByVal e As System.Windows.Forms.InvalidateEventArgs) Handles Me.Invalidated
    End Sub

    Private Sub frmAddLiveImage_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            proLoadVideoDevices()
            ' Strips quote marks so a quoted path argument parses cleanly.
            strCommand = strCommand.Replace(Chr(34), "")
            If strCommand.Length > 0 Then
                Try
                    ' With arguments present, any camera.png left from an earlier run is deleted
                    ' first; a failed delete is ignored.
                    FileName = Application.StartupPath & "\camera.png"
                    IO.File.Delete(FileName)
                Catch ex As Exception

                End Try

                ' Split always returns at least one element, so the length test always passes.
                ' With fewer than three parts, strData(1) or strData(2) throws, and the outer
                ' Catch then skips restoring the saved device at the end of Load. Example:
                ' "shot.png|200|English" gives FileName shot.png, a resolution of 200 and English
                ' captions.
                Dim strData() As String = strCommand.Split("|")
                If strData.Length > 0 Then
                    FileName = strData(0)
                    ' Implicit String-to-Integer conversion; a non-numeric value throws.
                    intDPI = strData(1)
                    CurrentLanguage = strData(2)
                    SetLanguage(strData(2))
                End If

            End If
            ' Selects the saved device again by name, which starts live video when the name
            ' matches a listed item.
            devicesCombo.Text = My.Settings.VideoDeviceName
        Catch ex As Exception

        End Try
        
    End Sub


    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Close()
    End Sub

    ''' <summary>
    ''' When live video is running, the still-picture panel is brought in front of the video panel
    ''' and Capture is disabled until Live is pressed again.
    ''' </summary>
    Private Sub btnCapture_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCapture.Click
        Try
            If videoSourcePlayer.IsRunning Then
                pnlVideo.SendToBack()
                pbmainPanel.BringToFront()
                btnCapture.Enabled = False
            End If
            blnIsCapture = True
            ' The UI thread blocks for one second so the frame handler can store a frame. If none
            ' arrives in that time, img stays as it was and the picture box is left unchanged.
            Threading.Thread.Sleep(1000)
            If Not img Is Nothing Then
                Application.DoEvents()
                btnSend.Enabled = True
                pbMain.Image = img

            End If


            Application.DoEvents()
        Catch ex As Exception

        End Try
        
    End Sub

    ''' <summary>
    ''' Does nothing until a frame has been captured.
    ''' </summary>
    Private Sub btnSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSend.Click
        Try
            If img IsNot Nothing Then
                ' With no output path from the command line, the file goes to camera.png next to
                ' the executable.
                If FileName = "" Then
                    FileName = Application.StartupPath & "\camera.png"
                End If
                ' Copies the frame into a new Bitmap so the resolution can be set on it before
                ' saving.
                Dim bmpNewPic As New Bitmap(img)
                bmpNewPic.SetResolution(intDPI, intDPI)
                bmpNewPic.Save(FileName.Replace("\", "/"), System.Drawing.Imaging.ImageFormat.Png)
                Dim strBack As String = intDPI & "|" & False & "|" & CurrentLanguage
                Console.WriteLine("Picture|Get Image|" & FileName & "|" & strBack)
                ' Releases both bitmaps before the form closes.
                img.Dispose()
                bmpNewPic.Dispose()
                GC.Collect()
                Close()
            End If

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Restarts the selected source and removes the default output file so no stale capture
    ''' remains.
    ''' </summary>
    Private Sub btnLive_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLive.Click
        Try
            OpenVideoSource(videoSource)
            If IO.File.Exists(Application.StartupPath & "\camera.png") = True Then
                IO.File.Delete(Application.StartupPath & "\camera.png")
            End If
            ' Shows the video panel in front of the still picture and disables Send, so a new
            ' frame must be captured before it can be sent.
            If videoSourcePlayer.IsRunning Then
                pnlVideo.BringToFront()
                pbmainPanel.SendToBack()
                btnCapture.Enabled = True
                btnSend.Enabled = False
            End If
        Catch ex As Exception

        End Try
     
    End Sub
    ''' <summary>
    ''' Reads Camera_Lang.xml into a DataSet and, for each row whose Language column matches, sets
    ''' every caption whose column is not null. Later matching rows override earlier ones, and a
    ''' missing file leaves the designer captions as they are.
    ''' </summary>
    Private Sub SetLanguage(ByVal CurrentLanguage As String)
        Dim dsLanguages As New DataSet("tblAppLanguages")
        If My.Computer.FileSystem.FileExists(Application.StartupPath & "\Camera_Lang.xml") Then
            dsLanguages.ReadXml(Application.StartupPath & "\Camera_Lang.xml")
            For Each row As DataRow In dsLanguages.Tables("tblAppLanguages").Rows
                If row.Item("Language") = CurrentLanguage Then
                    If row.Item("btnLive") IsNot DBNull.Value Then
                        Me.btnLive.Text = row.Item("btnLive")
                    End If
                    If row.Item("btnCapture") IsNot DBNull.Value Then
                        Me.btnCapture.Text = row.Item("btnCapture")
                    End If
                    If row.Item("btnSend") IsNot DBNull.Value Then
                        Me.btnSend.Text = row.Item("btnSend")
                    End If
                    If row.Item("lblVideoSource") IsNot DBNull.Value Then
                        Me.lblVideoSource.Text = row.Item("lblVideoSource")
                    End If
                    If row.Item("btnCancel") IsNot DBNull.Value Then
                        Me.btnCancel.Text = row.Item("btnCancel")
                    End If
                End If
            Next
        End If
        dsLanguages.Dispose()
        dsLanguages = Nothing
    End Sub
    Private Sub frmAddLiveImage_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' The splitter is reset to a fixed 69 pixels on each resize.
        Me.SplitContainer1.SplitterDistance = 69
        ' Set the AutoSize prop to True so we can get our 100% Width and Height
        pbMain.Visible = False
        ' AutoSize makes pbMain take the image's natural size, which becomes the 100% base read on
        ' the next lines.
        pbMain.SizeMode = PictureBoxSizeMode.AutoSize

        ' Obtain the 100% Width and Height of the PictureBox
        Pic100PercentWidth = pbMain.Width
        Pic100PercentHeight = pbMain.Height

        ' Calculate the best fit percentage
        BestFitPercent = GetBestFitPercent()
        CurrentPercent = BestFitPercent

        ' Now that we have the Percent and the current 100%, let’s resize it
        ' First, reset the AutoSize to False, then we can set the size to Zoom
        If pbMain.SizeMode = PictureBoxSizeMode.AutoSize Then pbMain.SizeMode = PictureBoxSizeMode.Zoom

        ' Set the Width and Height to the current percentage of the 100% size
        pbMain.Width = GetNewPercentWidth(CurrentPercent)
        pbMain.Height = GetNewPercentHeight(CurrentPercent)

        ' Center it to the Panel container ( this is optional and mostly a visual thing )
        pbMain.Left = (pbmainPanel.Width / 2) - (pbMain.Width / 2)
        pbMain.Top = (pbmainPanel.Height / 2) - (pbMain.Height / 2)
        Dim ImagePersentWidth, ImagePersentHeight, DrawPersent As Integer
        ' The player is scaled from its own current size by the smaller of the two fit percents,
        ' keeping a 10-pixel margin. Example: pnlVideo 650x490 and a 640x480 player give 100 on
        ' both axes, so the size stays the same.
        ImagePersentWidth = (((pnlVideo.Width - 10) * 100) / videoSourcePlayer.Width)
        ImagePersentHeight = (((pnlVideo.Height - 10) * 100) / videoSourcePlayer.Height)
        If ImagePersentWidth > ImagePersentHeight Then
            DrawPersent = ImagePersentHeight
        Else
            DrawPersent = ImagePersentWidth
        End If
        pnlVideo.AutoScrollMinSize = New Size(pnlVideo.Width, pnlVideo.Height)
        videoSourcePlayer.Width = (videoSourcePlayer.Width * DrawPersent) / 100
        videoSourcePlayer.Height = (videoSourcePlayer.Height * DrawPersent) / 100
        ' At 100% a player narrower than the panel is centered on both axes; otherwise scrolling
        ' is reset to the origin and the player is pinned to the top-left corner.
        If DrawPersent = 100 Then
            If videoSourcePlayer.Width < pnlVideo.Width Then
                videoSourcePlayer.Left = (pnlVideo.Width / 2) - (videoSourcePlayer.Width / 2)
                videoSourcePlayer.Top = (pnlVideo.Height / 2) - (videoSourcePlayer.Height / 2)
            Else
                pnlVideo.AutoScrollPosition = New Point(0, 0)
                videoSourcePlayer.Left = 0
                videoSourcePlayer.Top = 0
            End If
        Else
            ' When scaled to any other percent, each axis is centered only where the player is
            ' smaller than the panel on that axis.
            If videoSourcePlayer.Width < pnlVideo.Width Then
                videoSourcePlayer.Left = (pnlVideo.Width / 2) - (videoSourcePlayer.Width / 2)
            End If
            If videoSourcePlayer.Height < pnlVideo.Height Then
                videoSourcePlayer.Top = (pnlVideo.Height / 2) - (videoSourcePlayer.Height / 2)
            End If
        End If
        pbMain.Visible = True
    End Sub

    Private Sub frmAddLiveImage_ResizeEnd(ByVal sender As Object, ByVal e As EventArgs) Handles Me.ResizeEnd
        ' Applies the same layout as the Resize handler once the user finishes dragging the window
        ' edge.
        Me.SplitContainer1.SplitterDistance = 69
        ' Set the AutoSize prop to True so we can get our 100% Width and Height
        pbMain.Visible = False
        pbMain.SizeMode = PictureBoxSizeMode.AutoSize

        ' Obtain the 100% Width and Height of the PictureBox
        Pic100PercentWidth = pbMain.Width
        Pic100PercentHeight = pbMain.Height

        ' Calculate the best fit percentage
        BestFitPercent = GetBestFitPercent()
        CurrentPercent = BestFitPercent

        ' Now that we have the Percent and the current 100%, let’s resize it
        ' First, reset the AutoSize to False, then we can set the size to Zoom
        If pbMain.SizeMode = PictureBoxSizeMode.AutoSize Then pbMain.SizeMode = PictureBoxSizeMode.Zoom

        ' Set the Width and Height to the current percentage of the 100% size
        pbMain.Width = GetNewPercentWidth(CurrentPercent)
        pbMain.Height = GetNewPercentHeight(CurrentPercent)

        ' Center it to the Panel container ( this is optional and mostly a visual thing )
        pbMain.Left = (pbmainPanel.Width / 2) - (pbMain.Width / 2)
        pbMain.Top = (pbmainPanel.Height / 2) - (pbMain.Height / 2)
        Dim ImagePersentWidth, ImagePersentHeight, DrawPersent As Integer
        ImagePersentWidth = (((pnlVideo.Width - 10) * 100) / videoSourcePlayer.Width)
        ImagePersentHeight = (((pnlVideo.Height - 10) * 100) / videoSourcePlayer.Height)
        If ImagePersentWidth > ImagePersentHeight Then
            DrawPersent = ImagePersentHeight
        Else
            DrawPersent = ImagePersentWidth
        End If
        pnlVideo.AutoScrollMinSize = New Size(pnlVideo.Width, pnlVideo.Height)
        videoSourcePlayer.Width = (videoSourcePlayer.Width * DrawPersent) / 100
        videoSourcePlayer.Height = (videoSourcePlayer.Height * DrawPersent) / 100
        If DrawPersent = 100 Then
            If videoSourcePlayer.Width < pnlVideo.Width Then
                videoSourcePlayer.Left = (pnlVideo.Width / 2) - (videoSourcePlayer.Width / 2)
                videoSourcePlayer.Top = (pnlVideo.Height / 2) - (videoSourcePlayer.Height / 2)
            Else
                pnlVideo.AutoScrollPosition = New Point(0, 0)
                videoSourcePlayer.Left = 0
                videoSourcePlayer.Top = 0
            End If
        Else
            If videoSourcePlayer.Width < pnlVideo.Width Then
                videoSourcePlayer.Left = (pnlVideo.Width / 2) - (videoSourcePlayer.Width / 2)
            End If
            If videoSourcePlayer.Height < pnlVideo.Height Then
                videoSourcePlayer.Top = (pnlVideo.Height / 2) - (videoSourcePlayer.Height / 2)
            End If
        End If
        pbMain.Visible = True
    End Sub

    ''' <summary>
    ''' Scales the measured 100% width by the given percent; the Double result is rounded when it is
    ''' returned as an Integer.
    ''' </summary>
    Private Function GetNewPercentWidth(ByVal NewPercentage As Double) As Integer

        Return (Pic100PercentWidth * NewPercentage) / 100
    End Function
    Private Function GetNewPercentHeight(ByVal NewPercentage As Double) As Integer

        Return (Pic100PercentHeight * NewPercentage) / 100
    End Function

    ''' <summary>
    ''' Returns the smaller of the width and height percents that fit pbMain inside pbmainPanel with
    ''' a 10-pixel margin. If pbMain has zero size, the division gives Infinity, the conversion to
    ''' Integer throws, and the function returns 0.
    ''' </summary>
    Private Function GetBestFitPercent() As Integer
        Try
            Dim ImagePersentWidth, ImagePersentHeight As Integer
            ImagePersentWidth = (((pbmainPanel.Width - 10) * 100) / pbMain.Width)
            ImagePersentHeight = (((pbmainPanel.Height - 10) * 100) / pbMain.Height)
            If ImagePersentWidth > ImagePersentHeight Then
                Return ImagePersentHeight
            Else
                Return ImagePersentWidth
            End If
        Catch ex As Exception

        End Try
       
    End Function

  
End Class
