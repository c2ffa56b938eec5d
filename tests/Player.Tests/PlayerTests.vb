<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' The player's jobs on a short clip made with ffmpeg. The form's handlers are run in this process, except
' where the job needs the program's own folder or ends the process: then Player.exe is started on an X
' display of its own (so that no other program's windows are in the way), and xdotool presses its
' buttons as a user does.
Public Class PlayerTests
    Implements IDisposable

    Private Shared ReadOnly Clip As String = Path.Combine(Path.GetTempPath(), "PlayerTests", "clip.avi")
    Private Shared ReadOnly Exe As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Player.exe")
    Private Const Hidden As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance
    Private ReadOnly form As New AlnoRo.Player
    Private screen As Process
    Private display As String

    Shared Sub New()
        Directory.CreateDirectory(Path.GetDirectoryName(Clip))
        Process.Start("ffmpeg", "-v error -y -f lavfi -i testsrc=duration=5:size=320x240:rate=10 """ & Clip & """").WaitForExit()
    End Sub

    <Fact>
    Public Sub CaptureIsOnlyEnabledWhilePaused()
        Open()
        Press("PlayBtn_Click")
        Assert.Equal(WMPPlayState.wmppsPaused, Player.playState)
        Assert.True(Item(Of Button)("GrapBtn").Enabled)
        Assert.False(Item(Of Button)("ForwardBtn").Enabled)
        Assert.False(Item(Of Button)("RewindBtn").Enabled)

        Press("PlayBtn_Click")
        Assert.False(Item(Of Button)("GrapBtn").Enabled)
        Assert.True(Item(Of Button)("ForwardBtn").Enabled)

        Press("StopBtn_Click")
        Assert.Equal(WMPPlayState.wmppsStopped, Player.playState)
        Assert.False(Item(Of Button)("GrapBtn").Enabled)
        Assert.Equal("00:00", Item(Of Label)("Duration").Text)
    End Sub

    <Fact>
    Public Sub SeekWhilePausedGoesToThatShareOfTheClipAndStaysPaused()
        Open()
        Press("PlayBtn_Click")
        Item(Of HScrollBar)("PlayBar").Value = 60
        Press("PlayBar_Scroll", New ScrollEventArgs(ScrollEventType.ThumbPosition, 60))
        Assert.Equal(3.0, Player.Ctlcontrols.currentPosition)
        Assert.Equal(WMPPlayState.wmppsPaused, Player.playState)

        Press("DurationTimer_Tick")
        Assert.Equal("00:03", Item(Of Label)("Duration").Text)
        Assert.Equal(60, Item(Of HScrollBar)("PlayBar").Value)
    End Sub

    <Fact>
    Public Sub TheBalanceBarSetsThePlayersBalance()
        Open()
        Item(Of TrackBar)("BalanceBar").Value = 40
        Press("BalanceBar_Scroll")
        Assert.Equal(40, Player.settings.balance)
    End Sub

    <Fact>
    Public Sub AfterRewindTheClipIsReloadedWhenThePlayerRunsBackToTheStartButNotAtItsEnd()
        Open()
        Dim rewinding As FieldInfo = GetType(AlnoRo.Player).GetField("blnIsRewind", Hidden)
        ' Rewind while the player scans back, until it stops at the start: the clip plays again.
        Press("RewindBtn_Click")
        Player.Ctlcontrols.fastReverse()
        Dim until As Date = Now.AddSeconds(5)
        Do While (rewinding.GetValue(form) Or Player.playState <> WMPPlayState.wmppsPlaying) And Now < until
            Application.DoEvents()
        Loop
        Assert.False(rewinding.GetValue(form))
        Assert.Equal(WMPPlayState.wmppsPlaying, Player.playState)
        Assert.InRange(Player.Ctlcontrols.currentPosition, 0, 0.5)

        ' Rewind, then a seek to 90 % so that the clip soon runs out: it stays stopped.
        Press("RewindBtn_Click")
        Item(Of HScrollBar)("PlayBar").Value = 90
        Press("PlayBar_Scroll", New ScrollEventArgs(ScrollEventType.ThumbPosition, 90))
        until = Now.AddSeconds(5)
        Do While Player.playState <> WMPPlayState.wmppsStopped And Now < until
            Application.DoEvents()
        Loop
        Assert.Equal(WMPPlayState.wmppsStopped, Player.playState)
        Assert.False(rewinding.GetValue(form))

        ' Rewind, then Stop: the clip stays stopped.
        Press("PlayBtn_Click")
        Press("RewindBtn_Click")
        Press("StopBtn_Click")
        Assert.Equal(WMPPlayState.wmppsStopped, Player.playState)
    End Sub

    <Fact>
    Public Sub CaptureAfterPauseWritesTheFrameAsPngPrintsTheLineAndCloses()
        Dim folder As String = Path.GetDirectoryName(Exe)
        Using p As Process = Start(Clip & "|200|English")
            Xdo("search --sync --name ""^Video Player \[ clip.avi \]$""")
            Threading.Thread.Sleep(1500) ' the clip plays a while
            ' While playing, the Play button carries the Pause caption from Player_Lang.xml.
            Xdo("search --sync --name ^Pause$ mousemove --window %1 5 5 click 1")
            Xdo("search --sync --name ^Capture$ mousemove --window %1 5 5 click 1")
            Assert.Equal("Picture|Get Image|" & folder & "/Player.png|200|True|English", Ended(p))
        End Using
        Using png As New Bitmap(Path.Combine(folder, "Player.png"))
            Assert.Equal(New Size(640, 480), png.Size)
            Assert.NotEqual(png.GetPixel(20, 20), png.GetPixel(280, 20))
        End Using
        Assert.False(Directory.Exists(Path.Combine(folder, "tmp")))
    End Sub

    <Fact>
    Public Sub UnreadableFileSaysFormatNotSupportedAndEnds()
        Dim bad As String = Path.Combine(Path.GetDirectoryName(Clip), "bad.avi")
        File.WriteAllText(bad, "not a video")
        Using p As Process = Start(bad & "|300|English")
            Xdo("search --sync --name ^OK$ mousemove --window %1 5 5 click 1")
            Assert.Equal("", Ended(p))
        End Using
        ' End skips FormClosing, so tmp\ stays.
        Assert.True(Directory.Exists(Path.Combine(Path.GetDirectoryName(Exe), "tmp")))
    End Sub

    Private ReadOnly Property Player As AxWMPLib.AxWindowsMediaPlayer
        Get
            Return Item(Of AxWMPLib.AxWindowsMediaPlayer)("PlayerControl")
        End Get
    End Property

    Private Function Item(Of T)(name As String) As T
        Return CType(GetType(AlnoRo.Player).GetProperty(name, Hidden).GetValue(form), T)
    End Function

    Private Sub Press(handler As String, Optional e As EventArgs = Nothing)
        GetType(AlnoRo.Player).GetMethod(handler, Hidden).Invoke(form, {Nothing, If(e, EventArgs.Empty)})
    End Sub

    ' Loads the clip as the form's Load does, and waits until it plays.
    Private Sub Open()
        GetType(AlnoRo.Player).GetField("fileName", Hidden).SetValue(form, Clip)
        GetType(AlnoRo.Player).GetMethod("GetFile", Hidden).Invoke(form, Nothing)
        Dim until As Date = Now.AddSeconds(5)
        Do While Player.playState <> WMPPlayState.wmppsPlaying And Now < until
            Application.DoEvents()
        Loop
    End Sub

    Private Function Start(arg As String) As Process
        If Directory.Exists(Path.Combine(Path.GetDirectoryName(Exe), "tmp")) Then Directory.Delete(Path.Combine(Path.GetDirectoryName(Exe), "tmp"), True)
        screen = Process.Start(New ProcessStartInfo("Xvfb", "-displayfd 1 -nolisten tcp") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        display = ":" & screen.StandardOutput.ReadLine()
        Dim psi As New ProcessStartInfo("mono", """" & Exe & """ """ & arg & """") With {.UseShellExecute = False, .RedirectStandardOutput = True}
        psi.EnvironmentVariables("MONO_IOMAP") = "all"
        psi.EnvironmentVariables("DISPLAY") = display
        Return Process.Start(psi)
    End Function

    ' The program's output once it has ended by itself.
    Private Shared Function Ended(p As Process) As String
        If Not p.WaitForExit(20000) Then p.Kill()
        Assert.True(p.HasExited And p.ExitCode = 0)
        Return p.StandardOutput.ReadToEnd().Trim()
    End Function

    Private Sub Xdo(args As String)
        Dim psi As New ProcessStartInfo("xdotool", args) With {.UseShellExecute = False}
        psi.EnvironmentVariables("DISPLAY") = display
        Using p As Process = Process.Start(psi)
            If Not p.WaitForExit(20000) Then p.Kill()
        End Using
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Press("StopBtn_Click")
        form.Dispose()
        If screen IsNot Nothing Then screen.Kill()
    End Sub
End Class
