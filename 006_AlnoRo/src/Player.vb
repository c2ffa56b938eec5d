' Hosts a Windows Media Player control that plays one video clip, lets the user pause on a frame,
' and hands that frame back to the calling process as a PNG file. Load reads a pipe-separated
' command line of the form file|dpi|language, applies captions through SetLanguage, then calls
' GetFile, which opens the clip in both the player and a MediaDet object and starts it through
' PlaySong. While playing, DurationTimer keeps the position bar and time label in step. Pausing
' enables the grab button, which writes the frame under the tmp folder, converts it, prints its
' path to standard output and closes the form. The tmp folder is created on load and deleted on
' close, and most members share fileName, md, len, blnIsRewind and the two caption strings.
Imports WMPLib
Imports System.Runtime.InteropServices


Public Class Player
    ''' <summary>
    ''' Makes the timer restart a stopped clip when True; it stays False unless something else in
    ''' the form sets it.
    ''' </summary>
    Dim PlayAgain As Boolean
    Dim fileName As String
    Dim storagePath As String
    ''' <summary>
    ''' MediaDet for the current clip. GetFile replaces it, the grab handler reads frames from it,
    ''' and FormClosing drops the reference.
    ''' </summary>
    Dim md As DexterLib.MediaDetClass

    Const clipFileFilters As String = "Video Files (avi qt mov mpg mpeg m1v wmv)|*.avi;*.qt;*.mov;*.mpg;*.mpeg;*.m1v;*.wmv|All Files (*.*)|*.*"
    ''' <summary>
    ''' Shared by every Player instance; GetFile sets it back to 0 on each load.
    ''' </summary>
    Private Shared counter As Integer = 0
    Dim interval As Single = 1
    ''' <summary>
    ''' Holds the raw command line from the moment the form is constructed; Load strips its quotes
    ''' and splits it on "|".
    ''' </summary>
    Dim strCommand As String = Command()
    ''' <summary>
    ''' Resolution stamped on saved images. It is replaced by the second command-line field, so 300
    ''' applies only when that field is not parsed.
    ''' </summary>
    Dim intDPI As Integer = 300
    ''' <summary>
    ''' Pixel size of the frame MediaDet writes, used together with intImageHeight.
    ''' </summary>
    Dim intImageWidht As Integer = 640
    Dim intImageHeight As Integer = 480
    ''' <summary>
    ''' Echoed back as the last field of the line printed to standard output after a grab or send.
    ''' </summary>
    Dim CurrentLanguage As String = "English"
    ''' <summary>
    ''' Captions that PlaySong, PauseSong, StopSong and the play-state handlers swap onto PlayBtn.
    ''' They stay empty unless SetLanguage finds a matching row.
    ''' </summary>
    Dim strPlayCaption As String = ""
    Dim strPuaseCaption As String = ""
    ''' <summary>
    ''' Stream length read from MediaDet in GetFile. PauseSong enables grabbing only when it is
    ''' above zero.
    ''' </summary>
    Dim len As Integer
    ''' <summary>
    ''' Set by each Rewind press and cleared by StopSong and by the end of the clip.
    ''' PlayerControl_PlayStateChange reads it to decide whether a stop should reload the clip.
    ''' </summary>
    Dim blnIsRewind As Boolean = False
    ''' <summary>
    ''' Stops playback and removes the tmp folder with all frames written there. Any exception is
    ''' swallowed, so the form still closes even if the folder is locked.
    ''' </summary>
    Private Sub Library_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            PlayerControl.Ctlcontrols.stop()
            md = Nothing
            ' Recursive delete, so bitmaps from every grab in this session are removed together.
            If IO.Directory.Exists(storagePath) = True Then
                IO.Directory.Delete(storagePath, True)
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Any exception during start-up is swallowed by the Catch, leaving the form open with whatever
    ''' state was set up to that point.
    ''' </summary>
    Private Sub Library_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            'Configure Default Player Setting
            PlayerControl.settings.autoStart = False
            PlayerControl.settings.volume = VolumeBar.Value
            PlayerControl.settings.balance = BalanceBar.Value
            PlayerControl.settings.enableErrorDialogs = False
            PlayerControl.enableContextMenu = False
            ' storagePath ends in a slash, so file names are appended to it directly.
            storagePath = Application.StartupPath & "/tmp/"
            ' The folder must exist before a grab, because MediaDet writes its bitmap straight
            ' into it.
            If IO.Directory.Exists(storagePath) = False Then
                IO.Directory.CreateDirectory(storagePath)
            End If
            ' Removes a Player.png left by an earlier grab, which writes to this same path.
            ' File.Delete does not throw when the file is absent.
            IO.File.Delete(Application.StartupPath & "\Player.png")
            Dim strCmd() As String
            ' Quote characters are removed first so that a quoted path such as
            ' "C:\clips\a.avi|300|English" splits into a clean file name, 300 and English.
            strCommand = strCommand.Replace(Chr(34), "")
            If strCommand.Length > 0 Then
                ' Split always returns at least one element, so this check never fails. With fewer
                ' than three fields, the index on the next lines throws, and the outer Catch ends
                ' loading.
                strCmd = strCommand.Split("|"c)
                If strCmd.Length > 0 Then
                    fileName = strCmd(0)
                    ' CInt throws on a non-numeric field, which also lands in the outer Catch
                    ' before the language or file is applied.
                    intDPI = CInt(strCmd(1))
                    CurrentLanguage = strCmd(2)
                    ' Captions are applied before GetFile, because PlaySong copies strPuaseCaption
                    ' onto PlayBtn as soon as playback starts.
                    SetLanguage(strCmd(2))
                    ' An empty first field leaves every playback control disabled, since no clip
                    ' is loaded.
                    If fileName <> "" Then
                        GetFile()
                        Text = "Video Player [ " & IO.Path.GetFileName(fileName) & " ]"
                    Else
                        UpdatePlaybackMenu(False)
                    End If
                End If

            Else
                UpdatePlaybackMenu(False)
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Reads Player_Lang.xml from the start-up folder into a DataSet and copies the captions of
    ''' each row whose Language column matches. Null cells keep the designer text, and a missing
    ''' file leaves every caption unchanged.
    ''' </summary>
    Private Sub SetLanguage(ByVal CurrentLanguage As String)
        Dim dsLanguage As New DataSet("tblAppLanguages")
        If My.Computer.FileSystem.FileExists(Application.StartupPath & "\Player_Lang.xml") = True Then
            dsLanguage.ReadXml(Application.StartupPath & "\Player_Lang.xml")

            ' Every matching row is applied in order, so if the language appears twice, the later
            ' row's non-null values win.
            For Each dr As DataRow In dsLanguage.Tables("tblAppLanguages").Rows
                ' The cell is compared as an Object, so the match depends on late-bound string
                ' comparison of the stored value.
                If dr.Item("Language") = CurrentLanguage Then
                    If dr.Item("PlayBtn") IsNot DBNull.Value Then
                        PlayBtn.Text = dr.Item("PlayBtn")
                        strPlayCaption = dr.Item("PlayBtn")
                    End If

                    If dr.Item("PauseBtn") IsNot DBNull.Value Then
                        strPuaseCaption = dr.Item("PauseBtn")
                    End If
                    If dr.Item("ForwardBtn") IsNot DBNull.Value Then
                        ForwardBtn.Text = dr.Item("ForwardBtn")
                    End If
                    If dr.Item("StopBtn") IsNot DBNull.Value Then
                        StopBtn.Text = dr.Item("StopBtn")
                    End If
                    If dr.Item("GrapBtn") IsNot DBNull.Value Then
                        GrapBtn.Text = dr.Item("GrapBtn")
                    End If
                    ' The OpenBtn column supplies the caption of RewindBtn.
                    If dr.Item("OpenBtn") IsNot DBNull.Value Then
                        RewindBtn.Text = dr.Item("OpenBtn")
                    End If
                    If dr.Item("btnSend") IsNot DBNull.Value Then
                        btnSend.Text = dr.Item("btnSend")
                    End If
                End If
            Next
        End If

        dsLanguage.Dispose()
        dsLanguage = Nothing
    End Sub
    ''' <summary>
    ''' Loads fileName into both the WMP control, for playback, and a new MediaDet, for frame grabs,
    ''' then starts playback. Only COM failures are handled here; other exceptions reach the caller.
    ''' </summary>
    Private Sub GetFile()
        Try
            StopSong()
            GrapBtn.Enabled = False
            btnSend.Enabled = False
            md = Nothing
            ' A fresh MediaDet is created for each load, so no stream selection carries over from
            ' a previous clip.
            md = New DexterLib.MediaDetClass
            ' Setting Filename is where an unreadable or unsupported clip raises the COMException
            ' handled below, before the player URL is changed.
            md.Filename = fileName
            PlayerControl.URL = fileName
            counter = 0
            md.CurrentStream = 0
            ' StreamLength of stream 0 decides later whether a paused frame can be grabbed; zero
            ' keeps the grab button disabled.
            len = md.StreamLength
            UpdatePlaybackMenu()
            PlaySong()
        Catch exc As Runtime.InteropServices.COMException
            ' After the message, End terminates the whole process, so the caller receives no
            ' output line for this clip.
            MsgBox("Format not Supported", MsgBoxStyle.Critical)
            GrapBtn.Enabled = False
            UpdatePlaybackMenu(False)
            End
        End Try
    End Sub

    ''' <summary>
    ''' Starts playback only when a URL is set; otherwise it just stops the timer. Grab and send
    ''' stay disabled while the clip runs, because a frame is taken only from the paused position.
    ''' </summary>
    Private Sub PlaySong()
        If PlayerControl.URL <> "" Then
            PlayerControl.Ctlcontrols.play()
            ' The timer is what moves PlayBar and the time label during playback.
            DurationTimer.Enabled = True
            GrapBtn.Enabled = False
            btnSend.Enabled = False
            ForwardBtn.Enabled = True
            PlayBar.Enabled = True
            RewindBtn.Enabled = True

            PlayBtn.Image = My.Resources.player_pause_32
            PlayBtn.Text = strPuaseCaption
        Else
            DurationTimer.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Pauses the control and swaps the buttons into frame-grab mode: grabbing is allowed only when
    ''' MediaDet reported a non-zero stream length, and seeking buttons are disabled.
    ''' </summary>
    Private Sub PauseSong()
        PlayerControl.Ctlcontrols.pause()
        If len > 0 Then
            GrapBtn.Enabled = True
        Else
            GrapBtn.Enabled = False
        End If
        ForwardBtn.Enabled = False
        RewindBtn.Enabled = False

        PlayBtn.Image = My.Resources.player_play_32
        PlayBtn.Text = strPlayCaption
    End Sub
    ''' <summary>
    ''' Stops playback and resets the bar, label and buttons to their idle state.
    ''' </summary>
    Private Sub StopSong()
        ' The flag is cleared before stop() on purpose. Stopping raises PlayStateChange with a
        ' stopped state, and a set flag there would reload the clip through GetFile again.
        blnIsRewind = False
        PlayerControl.Ctlcontrols.stop()

        Duration.Text = "00:00"
        DurationTimer.Enabled = False
        PlayBar.Value = 0

        PlayBtn.Image = My.Resources.player_play_32
        PlayBtn.Text = strPlayCaption
        GrapBtn.Enabled = False
        ForwardBtn.Enabled = False
        RewindBtn.Enabled = False
        GC.Collect()
    End Sub
    ''' <summary>
    ''' Each press flips blnIsRewind, so a second press clears it. The flag is what lets
    ''' PlayerControl_PlayStateChange reload the clip when reverse scanning stops the player.
    ''' </summary>
    Private Sub RewindBtn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RewindBtn.Click
        If blnIsRewind = True Then
            blnIsRewind = False
        Else
            blnIsRewind = True
        End If
        PlayerControl.Ctlcontrols.fastReverse()
        PlayerControl.Ctlcontrols.play()
    End Sub

    ''' <summary>
    ''' Acts as a play/pause toggle. In states such as buffering, transitioning or scanning, neither
    ''' branch matches and a click does nothing.
    ''' </summary>
    Private Sub PlayBtn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PlayBtn.Click

        If PlayerControl.playState = WMPPlayState.wmppsStopped Or PlayerControl.playState = WMPPlayState.wmppsPaused Or PlayerControl.playState = WMPPlayState.wmppsReady Then
            PlaySong()
        ElseIf PlayerControl.playState = WMPPlayState.wmppsPlaying Then
            PauseSong()
        End If

    End Sub

    Private Sub StopBtn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles StopBtn.Click
        StopSong()

    End Sub

    ''' <summary>
    ''' Converts the bar position, a percentage from 0 to 100, into a seek position in seconds.
    ''' Errors are shown in a message box rather than ending the program.
    ''' </summary>
    Private Sub PlayBar_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles PlayBar.Scroll
        Dim msec As Integer
        Dim pec As Double
        Dim barpos As Integer
        Try
            ' A zero duration means no media length is known yet; the bar is snapped back to 0
            ' instead of seeking.
            If Not PlayerControl.currentMedia.duration = 0 Then
                ' For a 120-second clip with the bar at 25: pec = 0.25, msec = 120000, barpos =
                ' 120000 * 0.25 / 1000 = 30, so playback moves to 30 s.
                pec = Convert.ToDouble(PlayBar.Value) / 100
                msec = Convert.ToInt32(PlayerControl.currentMedia.duration * 1000)
                ' barpos is an Integer, so the seek lands on a whole second, rounded from the
                ' exact product.
                barpos = msec * pec / 1000
                PlayerControl.Ctlcontrols.currentPosition = barpos
                ' When paused, play is followed straight away by pause, so the control ends up
                ' paused again at the new position.
                If PlayerControl.playState = WMPLib.WMPPlayState.wmppsPaused Then
                    PlayerControl.Ctlcontrols.play()
                    PlayerControl.Ctlcontrols.pause()
                End If
            Else
                PlayBar.Value = 0

            End If
        Catch ex As Exception
            MsgBox(ex.Message)

        End Try
    End Sub

    ''' <summary>
    ''' Runs while playing. It maps position to a 0–100 bar value, mirrors the control's time
    ''' string, and resets the display once the control reports stopped.
    ''' </summary>
    Private Sub DurationTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DurationTimer.Tick
        ' Both values are in milliseconds. CurrentPosition * 100 is Integer arithmetic, so
        ' positions past about 21,474,836 ms would overflow.
        Dim CurrentPosition As Integer = Convert.ToInt32(PlayerControl.Ctlcontrols.currentPosition * 1000)
        Dim TotalDuration As Integer = Convert.ToInt32(PlayerControl.currentMedia.duration * 1000)
        If TotalDuration > 0 Then
            ' At 45 s of 180 s: 45000 * 100 / 180000 = 25. The guard above avoids dividing by a
            ' zero duration before the clip's length is known.
            PlayBar.Value = Convert.ToInt32((CurrentPosition * 100) / TotalDuration)
        End If

        Duration.Text = PlayerControl.Ctlcontrols.currentPositionString
        ' Same idle reset as in PlayerControl_PlayStateChange, so the display recovers even if
        ' that event is missed.
        If PlayerControl.playState = WMPPlayState.wmppsStopped Then
            Duration.Text = "00:00"
            DurationTimer.Enabled = False
            PlayBar.Value = 0

            PlayBtn.Image = My.Resources.player_play_32
            PlayBtn.Text = strPlayCaption
        End If

        ' The restart below runs only while PlayAgain is True; otherwise each tick ends here.
        If Not PlayAgain = True Then Exit Sub
        If PlayerControl.playState = WMPPlayState.wmppsStopped Then
            PlaySong()
        End If
    End Sub

    ''' <summary>
    ''' The bar value is passed straight to the player volume, so the bar's range must match what
    ''' the control accepts. The same holds for BalanceBar.
    ''' </summary>
    Private Sub VolumeBar_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles VolumeBar.Scroll
        PlayerControl.settings.volume = VolumeBar.Value
    End Sub

    Private Sub BalanceBar_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles BalanceBar.Scroll
        PlayerControl.settings.balance = BalanceBar.Value
    End Sub

    Private Sub OpenMenuBtn_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        GetFile()

    End Sub

    ''' <summary>
    ''' Wired to ForwardBtn. Fast-forward starts only once the bar shows progress, which means at
    ''' least about half a percent of the clip has played.
    ''' </summary>
    Private Sub PauseBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ForwardBtn.Click
        If PlayBar.Value > 0 Then
            PlayerControl.Ctlcontrols.fastForward()
            PlayerControl.Ctlcontrols.play()
        End If
    End Sub

    ''' <summary>
    ''' Writes the frame at the current player position to a bitmap through MediaDet, re-saves it as
    ''' a PNG with the chosen DPI, prints its path and closes the form. Any failure disables Send,
    ''' frees the images and shows the error.
    ''' </summary>
    Private Sub GrapBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GrapBtn.Click
        Dim objImage As Image = Nothing
        Dim tImg1 As Bitmap = Nothing
        Try
            Dim newFileName As String
            ' With no clip name, the bitmap base name falls back to "player", taken from this
            ' value without its extension.
            If fileName = "" Then fileName = "player.bmp"
            ' For fileName C:\clips\a.avi this gives <startup>/tmp/a, and the bitmap becomes
            ' <startup>/tmp/a.bmp.
            newFileName = storagePath & IO.Path.GetFileNameWithoutExtension(fileName)
            ' The player's currentPosition in seconds is the time used for the grab, so the frame
            ' matches what the paused control shows.
            md.WriteBitmapBits(PlayerControl.Ctlcontrols.currentPosition, intImageWidht, intImageHeight, newFileName & ".bmp")
            btnSend.Enabled = True

            ' Image.FromFile keeps the bitmap file open until the image is disposed, which must
            ' happen before closing so FormClosing can delete the tmp folder.
            objImage = Image.FromFile(newFileName & ".bmp")

            If Not objImage Is Nothing Then

                tImg1 = New Bitmap(objImage)
                'create new bitmap with valid pixel format
                tImg1.SetResolution(intDPI, intDPI)
                ' fileName is overwritten with the PNG path. The loaded clip name is gone after
                ' this point, and the same path is what gets reported.
                fileName = Application.StartupPath & "/Player.png"
                tImg1.Save(fileName, System.Drawing.Imaging.ImageFormat.Png)
                ' "True" marks output from a grab, where btnSend writes "False". A DPI of 300 and
                ' English give "300|True|English".
                Dim strTxt As String = intDPI & "|" & "True" & "|" & CurrentLanguage
                ' Prints one line of the form Picture|Get Image|<png path>|<dpi>|True|<language>
                ' for the launching process to read from standard output.
                Console.WriteLine("Picture|Get Image|" & fileName & "|" & strTxt)
                objImage.Dispose()
                tImg1.Dispose()
                objImage.Dispose()
                GC.Collect()
                ' Closing runs FormClosing, which stops playback and removes the tmp folder with
                ' the bitmap just written.
                Me.Close()
            End If
        Catch ex As Exception
            btnSend.Enabled = False
            If tImg1 IsNot Nothing Then tImg1.Dispose()
            If objImage IsNot Nothing Then objImage.Dispose()
            MsgBox(ex.Message, MsgBoxStyle.Critical)

        End Try

    End Sub

    ''' <summary>
    ''' Maps a DirectShow HRESULT, given as an unsigned value, to a message by exact match; any code
    ''' not listed returns Nothing.
    ''' </summary>
    Private Shared Function getErrorMsg(ByVal errorCode As UInteger) As String
        Const VFW_E_INVALIDMEDIATYPE As UInteger = &H80040200UI
        Const VFW_E_INVALIDSUBTYPE As UInteger = &H80040201UI
        Const VFW_E_NEED_OWNER As UInteger = &H80040202UI
        Const VFW_E_ENUM_OUT_OF_SYNC As UInteger = &H80040203UI
        Const VFW_E_ALREADY_CONNECTED As UInteger = &H80040204UI
        Const VFW_E_FILTER_ACTIVE As UInteger = &H80040205UI
        Const VFW_E_NO_TYPES As UInteger = &H80040206UI
        Const VFW_E_NO_ACCEPTABLE_TYPES As UInteger = &H80040207UI
        Const VFW_E_INVALID_DIRECTION As UInteger = &H80040208UI
        Const VFW_E_NOT_CONNECTED As UInteger = &H80040209UI
        Const VFW_E_NO_ALLOCATOR As UInteger = &H80040210UI
        Const VFW_E_RUNTIME_ERROR As UInteger = &H80040211UI
        Const VFW_E_BUFFER_NOTSET As UInteger = &H80040212UI
        Const VFW_E_NO_CLOCK As UInteger = &H80040213UI
        Const VFW_E_NO_SINK As UInteger = &H80040214UI
        Const VFW_E_NO_INTERFACE As UInteger = &H80040215UI
        Const VFW_E_NOT_FOUND As UInteger = &H80040216UI
        Const VFW_E_CANNOT_CONNECT As UInteger = &H80040217UI
        Const VFW_E_CANNOT_RENDER As UInteger = &H80040218UI
        Const VFW_E_CHANGING_FORMAT As UInteger = &H80040219UI
        Const VFW_E_NO_COLOR_KEY_SET As UInteger = &H80040220UI
        Const VFW_E_NOT_OVERLAY_CONNECTION As UInteger = &H80040221UI
        Const VFW_E_NOT_SAMPLE_CONNECTION As UInteger = &H80040222UI
        Const VFW_E_SAMPLE_TIME_NOT_SET As UInteger = &H80040223UI
        Const VFW_E_SET_CONNECTION_FAILED As UInteger = &H80040224UI
        Const VFW_E_NO_TIME_FORMAT_SET As UInteger = &H80040225UI
        Const VFW_E_READ_ONLY As UInteger = &H80040226UI
        Const VFW_E_NOT_STOPPED As UInteger = &H80040227UI
        Const VFW_E_NOT_PAUSED As UInteger = &H80040228UI
        Const VFW_E_NOT_RUNNING As UInteger = &H80040229UI
        Const VFW_E_WRONG_STATE As UInteger = &H80040230UI
        Const VFW_E_START_TIME_AFTER_END As UInteger = &H80040231UI
        Const VFW_E_INVALID_RECT As UInteger = &H80040232UI
        Const VFW_E_TYPE_NOT_ACCEPTED As UInteger = &H80040233UI
        Const VFW_E_SAMPLE_REJECTED As UInteger = &H80040234UI
        Const VFW_E_INVALID_DIRECTSOUND_DEVICE As UInteger = &H80040235UI
        Const VFW_E_DDRAW_CAPS_NOT_SUITABLE As UInteger = &H80040236UI
        Const VFW_S_STATE_INTERMEDIATE As UInteger = &H40237UI
        Const VFW_E_NOT_IN_GRAPH As UInteger = &H80040239UI
        Const VFW_E_BAD_KEY As UInteger = &H80040240UI
        Const VFW_E_CANNOT_LOAD_SOURCE_FILTER As UInteger = &H80040241UI
        Const VFW_E_CANNOT_LOAD_DECOMPRESSOR As UInteger = &H40242UI
        Const VFW_E_FILE_TOO_SHORT As UInteger = &H80040243UI
        Const VFW_E_INVALID_FILE_FORMAT As UInteger = &H80040244UI
        Const VFW_E_INVALID_FILE_VERSION As UInteger = &H40245UI
        Const VFW_S_PARTIAL_RENDER As UInteger = &H40246UI
        Const VFW_S_PROPERTIES As UInteger = &H40103UI
        Const VFW_S_OPTIONAL_PROPERTIES As UInteger = &H80040249UI
        Const VFW_S_NO_MORE_ITEMS As UInteger = &H40250UI
        Const VFW_S_VARIABLE_BITRATE As UInteger = &H80040251UI
        Const VFW_E_SAMPLE_TIME_NOT_SPECIFIED As UInteger = &H80040252UI
        Const VFW_S_RESERVED As UInteger = &H80040253UI
        Const VFW_E_NO_TIME_FORMAT As UInteger = &H40260UI
        Const VFW_E_READ_ONLY_PIN As UInteger = &H80040261UI
        Const VFW_E_NO_SINKS As UInteger = &H80040262UI
        Const VFW_E_NO_SINK_MONIKER As UInteger = &H40263UI
        Const VFW_E_VPE_NOT_SUPPORTED As UInteger = &H80040264UI
        Const VFW_E_INVALID_VIDEO_OUTPUT_DEVICE As UInteger = &H80040266UI
        Const VFW_S_VALUE_CLIPPED As UInteger = &H40267UI
        Const VFW_S_ESTIMATED As UInteger = &H40270UI
        Const VFW_E_NO_VPE_HW As UInteger = &H80040272UI
        Const VFW_S_GRAPH_REBUILT As UInteger = &H80040276UI
        Const VFW_E_DVD_OPERATION_INHIBITED As UInteger = &H80040277UI
        Const VFW_E_DVD_GRAPHNODE_INIT_FAILED As UInteger = &H40280UI
        Const VFW_E_DVD_TOO_MANY_NODES As UInteger = &H80040281UI
        Const VFW_E_DVD_NOT_IN_KARAOKE_MODE As UInteger = &H80040283UI
        Const VFW_E_DVD_STATE_WRONG_VERSION As UInteger = &H80040284UI
        Const VFW_E_DVD_STATE_CORRUPT As UInteger = &H80040285UI
        Const VFW_E_DVD_STATE_WRONG_DISC As UInteger = &H80040286UI
        Const VFW_E_DVD_INCOMPATIBLE_REGION As UInteger = &H80040287UI
        Const VFW_E_DVD_NO_ATTRIBUTES As UInteger = &H80040288UI
        Const VFW_E_DVD_LOW_PARENTAL_LEVEL As UInteger = &H80040290UI
        Const VFW_E_DVD_BAD_DVD_SUBPICTURE As UInteger = &H80040291UI
        Const VFW_E_DVD_NO_RESUME_INFO As UInteger = &H80040292UI
        Const VFW_E_DVD_VMR9_INCOMPATIBLEDEC As UInteger = &H80040295UI
        Const VFW_E_NO_AUDIO_HARDWARE As UInteger = &H80040296UI
        Const VFW_E_RPZA As UInteger = &H80040297UI
        Const VFW_E_PROCESSOR_NOT_SUITABLE As UInteger = &H80040298UI
        Const VFW_E_VMR_NOT_IN_MIXER_MODE As UInteger = &H80040299UI
        Const VFW_E_VMR_NO_AP_SUPPLIED As UInteger = &H8004029AUI
        Const VFW_E_VMR_NO_DEINTERLACE_HW As UInteger = &H8004029BUI

        Dim errMsg As String = Nothing

        Select Case errorCode

            Case VFW_E_INVALIDMEDIATYPE
                errMsg = "An invalid media type was specified"

            Case VFW_E_INVALIDSUBTYPE
                errMsg = "An invalid media subtype was specified"

            Case VFW_E_NEED_OWNER
                errMsg = "This object can only be created as an aggregated object"

            Case VFW_E_ENUM_OUT_OF_SYNC
                errMsg = "The enumerator has become invalid"

            Case VFW_E_ALREADY_CONNECTED
                errMsg = "At least one of the pins involved in the operation is already connected"

            Case VFW_E_FILTER_ACTIVE
                errMsg = "This operation cannot be performed because the filter is active"

            Case VFW_E_NO_TYPES
                errMsg = "One of the specified pins supports no media types"

            Case VFW_E_NO_ACCEPTABLE_TYPES
                errMsg = "There is no common media type between these pins"

            Case VFW_E_INVALID_DIRECTION
                errMsg = "Two pins of the same direction cannot be connected together"

            Case VFW_E_NOT_CONNECTED
                errMsg = "The operation cannot be performed because the pins are not connected"

            Case VFW_E_NO_ALLOCATOR
                errMsg = "No sample buffer allocator is available"

            Case VFW_E_RUNTIME_ERROR
                errMsg = "Cannot allocate a sample when the allocator is not active"

            Case VFW_E_BUFFER_NOTSET
                errMsg = "Cannot allocate memory because no size has been set"

            Case VFW_E_NO_CLOCK
                errMsg = "Cannot lock for synchronization because no clock has been defined"

            Case VFW_E_NO_SINK
                errMsg = "Quality messages could not be sent because no quality sink has been defined"

            Case VFW_E_NO_INTERFACE
                errMsg = "A required interface has not been implemented"

            Case VFW_E_NOT_FOUND
                errMsg = "An object or name was not found"

            Case VFW_E_CANNOT_CONNECT
                errMsg = "No combination of intermediate filters could be found to make the connection"

            Case VFW_E_CANNOT_RENDER
                errMsg = "No combination of filters could be found to render the stream"

            Case VFW_E_CHANGING_FORMAT
                errMsg = "Could not change formats dynamically"

            Case VFW_E_NO_COLOR_KEY_SET
                errMsg = "No color key has been set"

            Case VFW_E_NOT_OVERLAY_CONNECTION
                errMsg = "Display does not use a palette"

            Case VFW_E_NOT_SAMPLE_CONNECTION
                errMsg = "Too many colors for the current display settings"

            Case VFW_E_SAMPLE_TIME_NOT_SET
                errMsg = "The state changed while waiting to process the sample"

            Case VFW_E_SET_CONNECTION_FAILED
                errMsg = "The operation could not be performed because the filter is not stopped"

            Case VFW_E_NO_TIME_FORMAT_SET
                errMsg = "The operation could not be performed because the filter is not paused"

            Case VFW_E_READ_ONLY
                errMsg = "The operation could not be performed because the filter is not running"

            Case VFW_E_NOT_STOPPED
                errMsg = "The operation could not be performed because the filter is in the wrong state"

            Case VFW_E_NOT_PAUSED
                errMsg = "The sample start time is after the sample end time"

            Case VFW_E_NOT_RUNNING
                errMsg = "The supplied rectangle is invalid"

            Case VFW_E_WRONG_STATE
                errMsg = "This pin cannot use the supplied media type"

            Case VFW_E_START_TIME_AFTER_END
                errMsg = "The filter graph is circular"

            Case VFW_E_INVALID_RECT
                errMsg = "Updates are not allowed in this state"

            Case VFW_E_TYPE_NOT_ACCEPTED
                errMsg = "An attempt was made to queue a command for a time in the past"

            Case VFW_E_SAMPLE_REJECTED
                errMsg = "The queued command has already been canceled"

            Case VFW_E_INVALID_DIRECTSOUND_DEVICE
                errMsg = "Cannot render the file because it is corrupt"

            Case VFW_E_DDRAW_CAPS_NOT_SUITABLE
                errMsg = "An overlay advise link already exists"

            Case VFW_S_STATE_INTERMEDIATE
                errMsg = "The state transition has not completed"

            Case VFW_E_NOT_IN_GRAPH
                errMsg = "This Advise cannot be canceled because it was not successfully set"

            Case VFW_E_BAD_KEY
                errMsg = "The media type of this file is not recognized"

            Case VFW_E_CANNOT_LOAD_SOURCE_FILTER
                errMsg = "The source filter for this file could not be loaded"

            Case VFW_E_CANNOT_LOAD_DECOMPRESSOR
                errMsg = "Some of the streams in this movie are in an unsupported format"

            Case VFW_E_FILE_TOO_SHORT
                errMsg = "A file appeared to be incomplete"

            Case VFW_E_INVALID_FILE_FORMAT
                errMsg = "The version number of the file is invalid"

            Case VFW_E_INVALID_FILE_VERSION
                errMsg = "The file contained some property settings that were not used"

            Case VFW_S_PARTIAL_RENDER
                errMsg = "Some connections have failed and have been deferred"

            Case VFW_S_PROPERTIES
                errMsg = "A registry entry is corrupt"

            Case VFW_S_OPTIONAL_PROPERTIES
                errMsg = "No time stamp has been set for this sample"

            Case VFW_S_NO_MORE_ITEMS
                errMsg = "The resource specified is no longer needed"

            Case VFW_S_VARIABLE_BITRATE
                errMsg = "No media time stamp has been set for this sample"

            Case VFW_E_SAMPLE_TIME_NOT_SPECIFIED
                errMsg = "No media time format has been selected"

            Case VFW_S_RESERVED
                errMsg = "Cannot change balance because audio device is mono only"

            Case VFW_E_NO_TIME_FORMAT
                errMsg = "ActiveMovie cannot play MPEG movies on this processor"

            Case VFW_E_READ_ONLY_PIN
                errMsg = "Cannot get or set time related information on an object that is using a time format of TIME_FORMAT_NONE"

            Case VFW_E_NO_SINKS
                errMsg = "The connection cannot be made because the stream is read only and the filter alters the data"

            Case VFW_E_NO_SINK_MONIKER
                errMsg = "This success code is reserved for internal purposes within ActiveMovie"

            Case VFW_E_VPE_NOT_SUPPORTED
                errMsg = "The buffer is not full enough"

            Case VFW_E_INVALID_VIDEO_OUTPUT_DEVICE
                errMsg = "Pins cannot connect due to not supporting the same transport"

            Case VFW_S_VALUE_CLIPPED
                errMsg = "The stream has been turned off"

            Case VFW_S_ESTIMATED
                errMsg = "The stop time for the sample was not set"

            Case VFW_E_NO_VPE_HW
                errMsg = "The VideoPort connection negotiation process has failed"

            Case VFW_S_GRAPH_REBUILT
                errMsg = "This User Operation is inhibited by DVD Content at this time"

            Case VFW_E_DVD_OPERATION_INHIBITED
                errMsg = "This Operation is not permitted in the current domain"

            Case VFW_E_DVD_GRAPHNODE_INIT_FAILED
                errMsg = "This object cannot be used anymore as its time has expired"

            Case VFW_E_DVD_TOO_MANY_NODES
                errMsg = "The operation cannot be performed at the current playback speed"

            Case VFW_E_DVD_NOT_IN_KARAOKE_MODE
                errMsg = "The specified command was either cancelled or no longer exists"

            Case VFW_E_DVD_STATE_WRONG_VERSION
                errMsg = "The data did not contain a recognized version"

            Case VFW_E_DVD_STATE_CORRUPT
                errMsg = "The state data was corrupt"

            Case VFW_E_DVD_STATE_WRONG_DISC
                errMsg = "The state data is from a different disc"

            Case VFW_E_DVD_INCOMPATIBLE_REGION
                errMsg = "The region was not compatible with the current drive"

            Case VFW_E_DVD_NO_ATTRIBUTES
                errMsg = "The requested DVD stream attribute does not exist"

            Case VFW_E_DVD_LOW_PARENTAL_LEVEL
                errMsg = "The current parental level was too low"

            Case VFW_E_DVD_BAD_DVD_SUBPICTURE
                errMsg = "The specified path does not point to a valid DVD disc"

            Case VFW_E_DVD_NO_RESUME_INFO
                errMsg = "There is currently no resume information"

            Case VFW_E_DVD_VMR9_INCOMPATIBLEDEC
                errMsg = "An operation failed due to a certification failure"

            Case VFW_E_NO_AUDIO_HARDWARE
                errMsg = "The VMR could not find any ProcAmp hardware on the current display device"

            Case VFW_E_RPZA
                errMsg = "The application has not yet provided the VMR filter with a valid allocator-presenter object"

            Case VFW_E_PROCESSOR_NOT_SUITABLE
                errMsg = "The VMR could not find any ProcAmp hardware on the current display device"

            Case VFW_E_VMR_NOT_IN_MIXER_MODE
                errMsg = "VMR9 does not work with VPE-based hardware decoders"

            Case VFW_E_VMR_NO_AP_SUPPLIED
                errMsg = "VMR9 does not work with VPE-based hardware decoders"

            Case VFW_E_VMR_NO_DEINTERLACE_HW
                errMsg = "The current display device does not support Content Output Protection Protocol (COPP) H/W"

        End Select
        Return errMsg
    End Function

    ''' <summary>
    ''' Enables or disables the transport controls as a group. The default of True enables them, and
    ''' it is called with False when there is no clip or the clip fails to open.
    ''' </summary>
    Private Sub UpdatePlaybackMenu(Optional ByVal enable As Boolean = True)

        PlayBtn.Enabled = enable
        ForwardBtn.Enabled = enable
        RewindBtn.Enabled = enable
        StopBtn.Enabled = enable
        PlayBar.Enabled = enable


    End Sub


    ''' <summary>
    ''' Re-saves the grabbed bitmap as a PNG at the given DPI in a fixed folder under the user's
    ''' home path, prints the same kind of line as a grab with the flag set to "False", and closes
    ''' the form.
    ''' </summary>
    Private Sub btnSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSend.Click
        Try
            ' This always reads storagePath\player.bmp. A missing or unreadable file lands in the
            ' Catch, which shows the error, and nothing is written or closed.
            Dim newFileName As String = storagePath & "player.bmp"
            Dim objImage As Image
            objImage = Image.FromFile(newFileName)
            If Not objImage Is Nothing Then
                Dim tImg1 As New Bitmap(objImage)
                'create new bitmap with valid pixel format
                tImg1.SetResolution(intDPI, intDPI)
                ' The path is built from the SystemDrive and HOMEPATH environment variables. If
                ' the folder does not exist, Save throws and the Catch shows the error.
                fileName = Environment.GetEnvironmentVariable("SystemDrive") & Environment.GetEnvironmentVariable("HOMEPATH") & "\Easy Flyer Creator\CurrentFlyer\player.png"
                tImg1.Save(fileName, System.Drawing.Imaging.ImageFormat.Png)

                ' "False" is what tells this output apart from the grab's "True" in the line
                ' printed below.
                Dim strTxt As String = intDPI & "|" & "False" & "|" & CurrentLanguage
                Console.WriteLine("Picture|Get Image|" & fileName & "|" & strTxt)
                objImage.Dispose()
                tImg1.Dispose()
                objImage.Dispose()
                GC.Collect()
                Me.Close()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try

    End Sub
    ''' <summary>
    ''' Clicking into the video area while the clip plays pauses it and locks the position bar until
    ''' playback resumes through PlaySong.
    ''' </summary>
    Private Sub PlayerControl_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PlayerControl.Enter
        If PlayerControl.playState = WMPPlayState.wmppsPlaying Then
            PauseSong()

            PlayBar.Enabled = False
        End If

    End Sub
    ''' <summary>
    ''' Handles control-driven state changes. A stop resets the display the same way StopSong does,
    ''' and a stop reached while rewinding reloads and restarts the clip.
    ''' </summary>
    Private Sub PlayerControl_PlayStateChange(ByVal sender As Object, ByVal e As AxWMPLib._WMPOCXEvents_PlayStateChangeEvent) Handles PlayerControl.PlayStateChange
        If e.newState = WMPPlayState.wmppsMediaEnded Then blnIsRewind = False
        If PlayerControl.playState = WMPPlayState.wmppsStopped Then
            Duration.Text = "00:00"
            DurationTimer.Enabled = False
            PlayBar.Value = 0

            PlayBtn.Image = My.Resources.player_play_32
            PlayBtn.Text = strPlayCaption
            ' A Rewind that runs back until the control stops reloads the clip through GetFile and
            ' starts it from the beginning. Stop and the end of the clip clear the flag beforehand.
            If blnIsRewind = True Then
                ' StopSong, called next, clears blnIsRewind before stopping, so the stop it causes
                ' does not come back into this branch. GetFile then replays from the start.
                PlayerControl.Ctlcontrols.fastReverse()
                StopSong()

                GetFile()
                blnIsRewind = False
            End If

        End If
    End Sub
End Class
