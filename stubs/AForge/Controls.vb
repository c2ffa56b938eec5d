' Stand-in for AForge.Controls (not to be had here): a control that starts and stops its video
' source, raises NewFrame on the source's thread for each frame and shows the latest frame.
Imports AForge.Video

Namespace Controls

    Public Class VideoSourcePlayer
        Inherits Control

        ' Raised on the video source's thread; a handler may replace the image.
        Public Event NewFrame(ByVal sender As Object, ByRef image As Bitmap)
        Public WithEvents VideoSource As IVideoSource
        Private currentFrame As Bitmap
        Private ReadOnly frameLock As New Object

        Public ReadOnly Property IsRunning As Boolean
            Get
                Return VideoSource IsNot Nothing AndAlso VideoSource.IsRunning
            End Get
        End Property

        Public Sub Start()
            If VideoSource IsNot Nothing Then VideoSource.Start()
        End Sub

        Public Sub SignalToStop()
            If VideoSource IsNot Nothing Then VideoSource.SignalToStop()
        End Sub

        Public Sub WaitForStop()
            If VideoSource IsNot Nothing Then VideoSource.WaitForStop()
        End Sub

        Public Sub [Stop]()
            SignalToStop()
            WaitForStop()
        End Sub

        Private Sub VideoSource_NewFrame(ByVal sender As Object, ByVal frame As Bitmap) Handles VideoSource.NewFrame
            RaiseEvent NewFrame(Me, frame)
            SyncLock frameLock
                If currentFrame IsNot Nothing Then currentFrame.Dispose()
                currentFrame = frame
            End SyncLock
            If IsHandleCreated Then BeginInvoke(New MethodInvoker(AddressOf Invalidate))
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            SyncLock frameLock
                If currentFrame IsNot Nothing Then e.Graphics.DrawImage(currentFrame, ClientRectangle)
            End SyncLock
        End Sub
    End Class

End Namespace
