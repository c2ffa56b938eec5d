Imports NativeCodeHelpers

''' <summary>
''' A page item: a PictureBox that can register for touch input and raises TouchInputReceived
''' with each batch of touch points it gets while registered.
''' </summary>
Public Class PictureBoxEx
    Inherits PictureBox

    Public Event TouchInputReceived(ByVal sender As Object, ByVal e As TouchInputEventArgs)

    Public Function Register() As Boolean
        Return TouchHandler.Register(Me, AddressOf OnTouchInput)
    End Function

    Public Sub Unregister()
        TouchHandler.Unregister(Me)
    End Sub

    Private Sub OnTouchInput(ByVal sender As Object, ByVal e As TouchInputEventArgs)
        RaiseEvent TouchInputReceived(Me, e)
    End Sub

End Class
