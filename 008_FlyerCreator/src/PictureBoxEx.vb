Imports NativeCodeHelpers

''' <summary>
''' A page item: a PictureBox that can register for touch input and raises TouchInputReceived
''' with each batch of touch points it gets while registered.
''' </summary>
Public Class PictureBoxEx
    Inherits PictureBox

    Public Event TouchInputReceived(ByVal sender As Object, ByVal e As TouchInputEventArgs)

    ''' <summary>
    ''' Selecting an item gives it the keyboard focus, so that its keys reach the page's handler: Mono
    ''' focuses a selected control only while the window already holds the focus, and the window
    ''' holds none once its focused control is hidden (as on Next into Design). An item removed from
    ''' the page (a deleted one) takes none.
    ''' </summary>
    Protected Overrides Sub [Select](ByVal directed As Boolean, ByVal forward As Boolean)
        MyBase.Select(directed, forward)
        If Parent IsNot Nothing Then Focus()
    End Sub

    Public Function Register() As Boolean
        Return TouchHandler.Register(Me, AddressOf OnTouchInput)
    End Function

    ''' <summary>
    ''' The selection border. Under Mono a border change gives the item a new window on top of the
    ''' other items; the page's layer order is then put back on screen.
    ''' </summary>
    Public Shadows Property BorderStyle As BorderStyle
        Get
            Return MyBase.BorderStyle
        End Get
        Set(ByVal value As BorderStyle)
            MyBase.BorderStyle = value
            If Parent Is Nothing Then Exit Property
            Dim index As Integer = Parent.Controls.GetChildIndex(Me)
            BringToFront()
            Parent.Controls.SetChildIndex(Me, index)
        End Set
    End Property

    Public Sub Unregister()
        TouchHandler.Unregister(Me)
    End Sub

    Private Sub OnTouchInput(ByVal sender As Object, ByVal e As TouchInputEventArgs)
        RaiseEvent TouchInputReceived(Me, e)
    End Sub

End Class
