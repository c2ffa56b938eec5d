' Stand-in for the Windows 7 touch input library: the touch screen is a device, and Windows'
' WM_TOUCH messages don't exist here. A control registers for touch input as it would with the
' real library; touch points handed to Deliver for a registered control reach its handler, as the
' screen's would. Registration always succeeds.
Namespace NativeCodeHelpers

    <Flags()> _
    Public Enum TouchInputType
        Move = 1
        Down = 2
        Up = 4
    End Enum

    Public Class TouchInput
        Public Property InputType As TouchInputType
        Public Property X As Integer
        Public Property Y As Integer
        Public Property TouchId As Integer
    End Class

    Public Class TouchInputEventArgs
        Inherits EventArgs

        Public Sub New(ByVal inputs As IEnumerable(Of TouchInput))
            TouchInput = inputs
        End Sub

        Public ReadOnly Property TouchInput As IEnumerable(Of TouchInput)
    End Class

    Public NotInheritable Class TouchHandler

        Private Shared ReadOnly registered As New Dictionary(Of Control, EventHandler(Of TouchInputEventArgs))

        Public Shared Function Register(ByVal ctl As Control, ByVal handler As EventHandler(Of TouchInputEventArgs)) As Boolean
            registered(ctl) = handler
            Return True
        End Function

        Public Shared Sub Unregister(ByVal ctl As Control)
            registered.Remove(ctl)
        End Sub

        ''' <summary>
        ''' Hands one batch of touch points to a registered control; returns False when the control
        ''' is not registered, as the screen's input would then not reach it.
        ''' </summary>
        Public Shared Function Deliver(ByVal ctl As Control, ByVal inputs As IEnumerable(Of TouchInput)) As Boolean
            Dim handler As EventHandler(Of TouchInputEventArgs) = Nothing
            If Not registered.TryGetValue(ctl, handler) Then Return False
            handler(ctl, New TouchInputEventArgs(inputs))
            Return True
        End Function

    End Class

End Namespace
