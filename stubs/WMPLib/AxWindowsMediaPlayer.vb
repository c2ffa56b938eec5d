' Stand-in for the Windows Media Player ActiveX control (AxWMPLib). Mono has no AxHost, so this is a
' plain Control that draws nothing; the designer still sets it up through ISupportInitialize and OcxState.
' Loading, play state and position are kept by WMPLib.WMPControls.

Namespace AxWMPLib

    Public Class _WMPOCXEvents_PlayStateChangeEvent
        Public newState As Integer

        Public Sub New(newState As Integer)
            Me.newState = newState
        End Sub
    End Class

    Public Class AxWindowsMediaPlayer
        Inherits Control
        Implements ComponentModel.ISupportInitialize

        Public Event PlayStateChange(sender As Object, e As _WMPOCXEvents_PlayStateChangeEvent)
        Public Property OcxState As AxHost.State
        Public ReadOnly settings As New WMPLib.WMPSettings
        Public enableContextMenu As Boolean = True
        Public WithEvents Ctlcontrols As New WMPLib.WMPControls
        Private currentUrl As String = ""

        Public Property URL As String
            Get
                Return currentUrl
            End Get
            Set(value As String)
                currentUrl = value
                Ctlcontrols.Load(value)
                If settings.autoStart Then Ctlcontrols.play()
            End Set
        End Property

        Public ReadOnly Property playState As WMPLib.WMPPlayState
            Get
                Return Ctlcontrols.state
            End Get
        End Property

        Public ReadOnly Property currentMedia As WMPLib.WMPMedia
            Get
                Return Ctlcontrols.media
            End Get
        End Property

        Private Sub Ctlcontrols_StateChanged() Handles Ctlcontrols.StateChanged
            RaiseEvent PlayStateChange(Me, New _WMPOCXEvents_PlayStateChangeEvent(Ctlcontrols.state))
        End Sub

        Public Sub BeginInit() Implements ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
