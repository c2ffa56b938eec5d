Imports AForge.Controls
Imports AForge.Video.DirectShow

' Some tests start camera.exe, which is single-instance: no two starts may overlap.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class CameraTests
    Implements IDisposable

    Private ReadOnly Work As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "cam-" & Guid.NewGuid().ToString("N"))).FullName

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(Work, True)
    End Sub

    ' Opens the form as the program does, with the argument the host passes.
    Private Shared Function Open(ByVal argument As String) As frmAddLiveImage
        Dim form As New frmAddLiveImage
        form.GetType().GetField("strCommand", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(form, argument)
        form.Show()
        Return form
    End Function

    Private Shared Function Find(Of T As Control)(ByVal form As Form, ByVal name As String) As T
        Return CType(form.Controls.Find(name, True)(0), T)
    End Function

    ' Closing the form ends the process: stop the video and dispose of it instead.
    Private Shared Sub Leave(ByVal form As Form)
        Find(Of VideoSourcePlayer)(form, "videoSourcePlayer").Stop()
        form.Dispose()
    End Sub

    ' Starts camera.exe as the host does, on an X display of its own (other tests show windows on the shared one)
    ' and with a fresh user folder (no device saved yet), clicks through its form with xdotool and returns what it
    ' printed; fails if it does not end by itself.
    Private Function Run(ByVal argument As String, ByVal clicks As String) As String
        Dim psi As New ProcessStartInfo("xvfb-run", "-a -s ""-screen 0 1280x1024x24 -noreset"" sh -c ""sleep 1; timeout 30 mono \""$EXE\"" \""$ARG\"" & sleep 1; xdotool $CLICKS; wait $!""")
        psi.UseShellExecute = False
        psi.RedirectStandardOutput = True
        psi.EnvironmentVariables("EXE") = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "camera.exe")
        psi.EnvironmentVariables("ARG") = argument
        psi.EnvironmentVariables("CLICKS") = clicks
        psi.EnvironmentVariables("MONO_IOMAP") = "all"
        psi.EnvironmentVariables("HOME") = Work
        Using camera As Process = Process.Start(psi)
            Dim output As String = camera.StandardOutput.ReadToEnd()
            camera.WaitForExit()
            Assert.Equal(0, camera.ExitCode)
            Return output
        End Using
    End Function

    ' Open the device list and pick the stand-in camera, Capture, then Send.
    Private Const ChooseCaptureSend As String = "search --sync --onlyvisible --name ^Video.Source sleep 1 mousemove --window %1 150 5 click 1 sleep 1 mousemove --window %1 150 25 click 1 sleep 1 " &
        "search --onlyvisible --name ^Capture$ mousemove --window %1 5 5 click 1 sleep 2 search --onlyvisible --name ^Send$ mousemove --window %1 5 5 click 1"

    <Fact>
    Public Sub ChoosingTheDeviceStartsLiveAndTheNextStartPreselectsIt()
        Dim settings As Object = GetType(frmAddLiveImage).Assembly.GetType("Camera.My.MySettings").GetProperty("Default").GetValue(Nothing)
        settings.VideoDevice = ""
        settings.VideoDeviceName = ""
        Dim form = Open("|300|English")
        Dim devices = Find(Of ComboBox)(form, "devicesCombo")
        Assert.Equal({"Stand-in Camera"}, devices.Items.Cast(Of String))
        Assert.False(Find(Of VideoSourcePlayer)(form, "videoSourcePlayer").IsRunning)

        devices.SelectedIndex = 0
        Assert.True(Find(Of VideoSourcePlayer)(form, "videoSourcePlayer").IsRunning)
        Assert.True(Find(Of Button)(form, "btnCapture").Enabled)
        Leave(form)

        form = Open("|300|English")
        Assert.Equal("Stand-in Camera", Find(Of ComboBox)(form, "devicesCombo").Text)
        Assert.True(Find(Of VideoSourcePlayer)(form, "videoSourcePlayer").IsRunning)
        Leave(form)
    End Sub

    <Fact>
    Public Sub CaptureKeepsAFrameAndEnablesSend()
        Dim form = Open("|300|English")
        Find(Of ComboBox)(form, "devicesCombo").SelectedIndex = 0
        Find(Of Button)(form, "btnCapture").PerformClick()
        Threading.Thread.Sleep(200)
        ' The still is a copy: the player has dropped the frame it came from by now.
        Assert.Equal(New Size(640, 480), Find(Of PictureBox)(form, "pbMain").Image.Size)
        Assert.True(Find(Of Button)(form, "btnSend").Enabled)
        Assert.False(Find(Of Button)(form, "btnCapture").Enabled)
        Leave(form)
    End Sub

    <Fact>
    Public Sub WithoutADeviceLiveIsDisabled()
        Dim camera = FilterCategory.VideoInputDevice
        FilterCategory.VideoInputDevice = Guid.Empty
        Try
            Dim form = Open("|300|English")
            Assert.Equal({"No local capture devices"}, Find(Of ComboBox)(form, "devicesCombo").Items.Cast(Of String))
            Assert.False(Find(Of Button)(form, "btnLive").Enabled)
            Leave(form)
        Finally
            FilterCategory.VideoInputDevice = camera
        End Try
    End Sub

    <Fact>
    Public Sub SendWithoutAPathWritesCameraPngBesideTheExe()
        Dim file = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "camera.png")
        Dim output = Run("|150|English", ChooseCaptureSend)
        Assert.Equal("Picture|Get Image|" & AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c) & "\camera.png|150|False|English", output.Trim())
        ' libgdiplus writes no resolution into a PNG, so only the picture itself is checked.
        Using png As New Bitmap(file)
            Assert.Equal(New Size(640, 480), png.Size)
        End Using
    End Sub

    <Fact>
    Public Sub SendWritesThePathGiven()
        Dim output = Run(Work & "\photo.png|200|English", ChooseCaptureSend)
        Assert.Equal("Picture|Get Image|" & Work & "\photo.png|200|False|English", output.Trim())
        Using png As New Bitmap(Path.Combine(Work, "photo.png"))
            Assert.Equal(Imaging.ImageFormat.Png.Guid, png.RawFormat.Guid)
        End Using
    End Sub

    <Fact>
    Public Sub CancelEndsWithoutOutput()
        Assert.Equal("", Run("|300|English", "search --sync --onlyvisible --name ^Cancel$ sleep 1 mousemove --window %1 5 5 click 1"))
    End Sub

End Class
