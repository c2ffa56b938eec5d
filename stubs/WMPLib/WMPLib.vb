' Stand-in for the Windows Media Player COM types (WMPLib), which Mono cannot create. A plain renderer
' stand-in: it shows no picture and plays no sound, but keeps the play state, a position that advances
' with time while playing, and the duration of the loaded file (read with Debian's ffprobe).

Namespace WMPLib

    Public Enum WMPPlayState
        wmppsUndefined = 0
        wmppsStopped = 1
        wmppsPaused = 2
        wmppsPlaying = 3
        wmppsMediaEnded = 8
        wmppsTransitioning = 9
        wmppsReady = 10
    End Enum

    Public Class WMPSettings
        Public autoStart As Boolean = True
        Public volume As Integer
        Public balance As Integer
        Public enableErrorDialogs As Boolean
    End Class

    Public Class WMPMedia
        Public ReadOnly duration As Double

        ' A file ffprobe cannot read has no duration (0).
        Friend Sub New(url As String)
            Using p As Process = Process.Start(New ProcessStartInfo("ffprobe", "-v error -show_entries format=duration -of default=nw=1:nk=1 """ & url & """") With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True})
                Double.TryParse(p.StandardOutput.ReadToEnd(), NumberStyles.Float, CultureInfo.InvariantCulture, duration)
                p.WaitForExit()
            End Using
        End Sub
    End Class

    Public Class WMPControls
        Friend Event StateChanged()
        Friend state As WMPPlayState
        Friend media As WMPMedia
        Private startPosition As Double
        Private rate As Double = 1
        Private ReadOnly clock As New Stopwatch
        ' Starts playing after Transitioning, and ends the clip when playback runs past either end.
        Private WithEvents endTimer As New Timer With {.Interval = 100}

        Public Property currentPosition As Double
            Get
                If media Is Nothing Then Return 0
                Return Math.Max(0, Math.Min(media.duration, startPosition + rate * clock.Elapsed.TotalSeconds))
            End Get
            Set(value As Double)
                startPosition = value
                If clock.IsRunning Then clock.Restart() Else clock.Reset()
            End Set
        End Property

        Public ReadOnly Property currentPositionString As String
            Get
                Return TimeSpan.FromSeconds(Math.Floor(currentPosition)).ToString("mm\:ss")
            End Get
        End Property

        ' Like the player, it reaches Playing a moment later, through Transitioning (see endTimer_Tick).
        Public Sub play()
            Move(1, If(state = WMPPlayState.wmppsPlaying, state, WMPPlayState.wmppsTransitioning))
        End Sub

        Public Sub fastForward()
            Scan(5)
        End Sub

        Public Sub fastReverse()
            Scan(-5)
        End Sub

        ' Scanning goes on from a playing or paused clip only.
        Private Sub Scan(newRate As Double)
            If state = WMPPlayState.wmppsPlaying Or state = WMPPlayState.wmppsPaused Then Move(newRate, WMPPlayState.wmppsPlaying)
        End Sub

        Public Sub pause()
            If state = WMPPlayState.wmppsPlaying Or state = WMPPlayState.wmppsTransitioning Then Move(1, WMPPlayState.wmppsPaused)
        End Sub

        Public Sub [stop]()
            ToStart()
            Move(1, WMPPlayState.wmppsStopped)
        End Sub

        Friend Sub Load(url As String)
            media = New WMPMedia(url)
            ToStart()
            Move(1, WMPPlayState.wmppsReady)
        End Sub

        Private Sub ToStart()
            clock.Reset()
            startPosition = 0
        End Sub

        ' Keeps the position reached so far, then goes on at the given rate in the given state.
        Private Sub Move(newRate As Double, newState As WMPPlayState)
            If media Is Nothing Then Return
            currentPosition = currentPosition
            rate = newRate
            If newState = WMPPlayState.wmppsPlaying Then clock.Start() Else clock.Stop()
            endTimer.Enabled = clock.IsRunning Or newState = WMPPlayState.wmppsTransitioning
            If state = newState Then Return
            state = newState
            RaiseEvent StateChanged()
        End Sub

        Private Sub endTimer_Tick(sender As Object, e As EventArgs) Handles endTimer.Tick
            If state = WMPPlayState.wmppsTransitioning Then
                Move(1, WMPPlayState.wmppsPlaying)
            ElseIf currentPosition >= media.duration Or (rate < 0 And currentPosition <= 0) Then
                ' A clip played to its end passes MediaEnded on its way to Stopped.
                If rate > 0 Then Move(rate, WMPPlayState.wmppsMediaEnded)
                [stop]()
            End If
        End Sub
    End Class

End Namespace
