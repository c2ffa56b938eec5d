''' <summary>
''' Asks the next file dialog this program opens for a view type. While Enabled, a timer looks
''' for the dialog's file list (the shell view) in the active window and sends it the view
''' command, then turns itself off. Where the platform's dialog has no such view, it changes
''' nothing.
''' </summary>
Public Class FileDialogExtender

    Public Enum DialogViewTypes
        Thumbnails = &H702D
    End Enum

    Private Const WM_COMMAND As Integer = &H111
    Private Declare Function GetActiveWindow Lib "user32" () As IntPtr
    Private Declare Auto Function FindWindowEx Lib "user32" (ByVal hwndParent As IntPtr, ByVal hwndChildAfter As IntPtr, ByVal lpszClass As String, ByVal lpszWindow As String) As IntPtr
    Private Declare Auto Function SendMessage Lib "user32" (ByVal hWnd As IntPtr, ByVal msg As Integer, ByVal wParam As IntPtr, ByVal lParam As IntPtr) As IntPtr

    Private WithEvents m_Timer As New Timer With {.Interval = 50}

    Public Property DialogViewType As DialogViewTypes = DialogViewTypes.Thumbnails

    Public Property Enabled() As Boolean
        Get
            Return m_Timer.Enabled
        End Get
        Set(ByVal value As Boolean)
            m_Timer.Enabled = value
        End Set
    End Property

    Private Sub m_Timer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles m_Timer.Tick
        Try
            Dim view As IntPtr = FindWindowEx(GetActiveWindow(), IntPtr.Zero, "SHELLDLL_DefView", Nothing)
            If view = IntPtr.Zero Then Exit Sub
            SendMessage(view, WM_COMMAND, New IntPtr(DialogViewType), IntPtr.Zero)
            Enabled = False
        Catch ex As Exception
            ' No Windows shell dialog here: the dialog keeps its own view.
            Enabled = False
        End Try
    End Sub

End Class
