''' <summary>
''' A balloon tip over the control with the given window handle, used to mark an invalid field.
''' CreateToolTip attaches it to that control, Show pops it up at a point of the control, and
''' Destroy removes it.
''' </summary>
Public Class CBalloonToolTip

    Public Enum ttStyleEnum
        TTStandard
        TTBalloon
    End Enum

    Public Enum ttIconType
        TTNoIcon
        TTIconInfo
        TTIconWarning
        TTIconError
    End Enum

    Private m_ToolTip As ToolTip
    Private m_Control As Control

    Public Property Style As ttStyleEnum = ttStyleEnum.TTStandard
    Public Property Icon As ttIconType = ttIconType.TTNoIcon
    Public Property PopupOnDemand As Boolean
    Public Property Title As String = ""
    Public Property TipText As String = ""

    Public Sub CreateToolTip(ByVal hWnd As Integer)
        Destroy()
        m_Control = Control.FromHandle(New IntPtr(hWnd))
        m_ToolTip = New ToolTip()
        m_ToolTip.IsBalloon = (Style = ttStyleEnum.TTBalloon)
        m_ToolTip.ToolTipIcon = CType(Icon, ToolTipIcon)
        m_ToolTip.ToolTipTitle = Title
        ' A tip popped up on demand is not also shown when the mouse rests on the control.
        If Not PopupOnDemand Then m_ToolTip.SetToolTip(m_Control, TipText)
    End Sub

    Public Sub Show(ByVal x As Integer, ByVal y As Integer, ByVal hWnd As Integer)
        If m_ToolTip Is Nothing Then CreateToolTip(hWnd)
        m_ToolTip.Show(TipText, m_Control, x, y)
    End Sub

    Public Sub Destroy()
        If m_ToolTip IsNot Nothing Then
            m_ToolTip.Hide(m_Control)
            m_ToolTip.Dispose()
            m_ToolTip = Nothing
        End If
    End Sub

End Class
