' Stand-in for AForge.Video.DirectShow (DirectShow capture devices are not to be had here): the
' device list holds one stand-in camera, which draws its own frames (bars moving across the
' picture and a frame counter) on its own thread at the desired frame rate.
Imports System.Threading

Namespace Video.DirectShow

    Public Class FilterCategory
        ' DirectShow's category of video input devices.
        Public Shared VideoInputDevice As New Guid(FilterInfoCollection.VideoInputCategory)
    End Class

    Public Class FilterInfo
        Public ReadOnly Property Name As String
        Public ReadOnly Property MonikerString As String

        Public Sub New(ByVal name As String, ByVal monikerString As String)
            Me.Name = name
            Me.MonikerString = monikerString
        End Sub
    End Class

    ' The devices of one category.
    Public Class FilterInfoCollection
        Inherits ObjectModel.ReadOnlyCollection(Of FilterInfo)

        Friend Const VideoInputCategory As String = "860BB310-5D01-11D0-BD3B-00A0C911CE86"
        Friend Const CameraMoniker As String = "@device:stand-in:camera0"

        Public Sub New(ByVal category As Guid)
            MyBase.New(New List(Of FilterInfo))
            If category = New Guid(VideoInputCategory) Then Items.Add(New FilterInfo("Stand-in Camera", CameraMoniker))
        End Sub
    End Class

    Public Class VideoCaptureDevice
        Implements IVideoSource

        Public Event NewFrame(ByVal sender As Object, ByVal frame As Bitmap) Implements IVideoSource.NewFrame
        Public ReadOnly Property Source As String
        ' Frames per second; 0 leaves the device's own rate of 25.
        Public Property DesiredFrameRate As Integer
        Private worker As Thread
        Private ReadOnly stopEvent As New ManualResetEvent(False)

        Public Sub New(ByVal moniker As String)
            Source = moniker
        End Sub

        Public ReadOnly Property IsRunning As Boolean Implements IVideoSource.IsRunning
            Get
                Return worker IsNot Nothing AndAlso worker.IsAlive
            End Get
        End Property

        Public Sub Start() Implements IVideoSource.Start
            If IsRunning Then Return
            If Source <> FilterInfoCollection.CameraMoniker Then Throw New ArgumentException("No video device with moniker '" & Source & "'.")
            stopEvent.Reset()
            worker = New Thread(AddressOf WorkerThread) With {.IsBackground = True}
            worker.Start()
        End Sub

        Public Sub SignalToStop() Implements IVideoSource.SignalToStop
            stopEvent.Set()
        End Sub

        Public Sub WaitForStop() Implements IVideoSource.WaitForStop
            If worker IsNot Nothing Then worker.Join()
        End Sub

        Private Sub WorkerThread()
            Dim count As Integer = 0
            Using font As New Font(FontFamily.GenericSansSerif, 28)
                Do
                    count += 1
                    Dim frame As New Bitmap(640, 480)
                    Using g As Graphics = Graphics.FromImage(frame)
                        g.Clear(Color.Navy)
                        For i As Integer = 0 To 7
                            Using brush As New SolidBrush(Color.FromArgb(255, i * 32, 255 - i * 32))
                                g.FillRectangle(brush, (count * 4 + i * 80) Mod 640, 0, 40, 480)
                            End Using
                        Next
                        g.DrawString("Frame " & count, font, Brushes.White, 10, 10)
                    End Using
                    ' The receiver owns the frame from here on.
                    RaiseEvent NewFrame(Me, frame)
                Loop Until stopEvent.WaitOne(1000 \ If(DesiredFrameRate > 0, DesiredFrameRate, 25))
            End Using
        End Sub
    End Class

End Namespace
