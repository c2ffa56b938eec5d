' Stand-in for DirectShow Editing Services' MediaDet (DexterLib, qedit.dll), which Mono cannot create:
' it reads a stream's length and writes the frame at a position as a BMP by handing on to Debian's
' ffprobe and ffmpeg. A file they cannot read raises a COMException, as the real one does.

Public Class MediaDetClass
    ' VFW_E_INVALID_FILE_FORMAT as the player's own error table gives it.
    Private Const VFW_E_INVALID_FILE_FORMAT As Integer = &H80040244
    Private file As String
    Public CurrentStream As Integer

    Public WriteOnly Property Filename As String
        Set(value As String)
            Run("ffprobe", "-v error """ & value & """")
            file = value
        End Set
    End Property

    ' Seconds of the current stream, or of the container where the stream has no length of its own.
    Public ReadOnly Property StreamLength As Double
        Get
            Dim seconds As Double
            For Each line As String In Run("ffprobe", "-v error -select_streams " & CurrentStream & " -show_entries stream=duration:format=duration -of default=nw=1:nk=1 """ & file & """").Split(ControlChars.Lf)
                If Double.TryParse(line, NumberStyles.Float, CultureInfo.InvariantCulture, seconds) Then Return seconds
            Next
            Return 0
        End Get
    End Property

    Public Sub WriteBitmapBits(StreamTime As Double, Width As Integer, Height As Integer, Filename As String)
        Run("ffmpeg", String.Format(CultureInfo.InvariantCulture, "-v error -y -ss {0} -i ""{1}"" -frames:v 1 -s {2}x{3} -pix_fmt bgr24 ""{4}""", StreamTime, file, Width, Height, Filename))
        If Not IO.File.Exists(Filename) Then Throw New COMException("No frame at " & StreamTime, VFW_E_INVALID_FILE_FORMAT)
    End Sub

    Private Shared Function Run(tool As String, args As String) As String
        Using p As Process = Process.Start(New ProcessStartInfo(tool, args) With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True})
            Dim output As String = p.StandardOutput.ReadToEnd()
            Dim errors As String = p.StandardError.ReadToEnd()
            p.WaitForExit()
            If p.ExitCode <> 0 Then Throw New COMException(errors.Trim(), VFW_E_INVALID_FILE_FORMAT)
            Return output
        End Using
    End Function
End Class
