' Stand-in for AForge.Video (not to be had here): the video source interface that the stand-in
' camera (VideoCaptureDevice) implements and VideoSourcePlayer drives.
Namespace Video

    Public Interface IVideoSource
        ' Raised on the source's own thread with each new frame.
        Event NewFrame(ByVal sender As Object, ByVal frame As Bitmap)
        ReadOnly Property IsRunning As Boolean
        Sub Start()
        Sub SignalToStop()
        Sub WaitForStop()
    End Interface

End Namespace
