Namespace Telbetec.UtilityLibrary.Controls

    ''' <summary>
    ''' A ruler beside the page. It counts ScaleMode units from StartValue at the page's DPI (_DpiX)
    ''' times ZoomFactor, writes a number every MajorInterval units and splits each interval into
    ''' Divisions marks: the middle one MiddleMarkFactor pixels and the others DivisionMarkFactor
    ''' pixels shorter than the full height. With MouseTrackingOn a line follows the mouse.
    ''' </summary>
    Public Class RulerControl
        Inherits Control
        Implements IMessageFilter

        Private m_DpiX As Integer = 96
        Private m_ZoomFactor As Double = 1
        Private m_MajorInterval As Integer = 1
        Private m_MousePosition As Integer = -1

        Public Property Orientation As enumOrientation = enumOrientation.orHorizontal
        Public Property ScaleMode As enumScaleMode = enumScaleMode.smInches
        Public Property RulerAlignment As enumRulerAlignment = enumRulerAlignment.raBottomOrRight
        Public Property Divisions As Integer = 10
        Public Property DivisionMarkFactor As Integer = 5
        Public Property MiddleMarkFactor As Integer = 3
        Public Property StartValue As Double = 0
        Public Property ActualSize As Boolean = True
        Public Property MouseTrackingOn As Boolean = False
        Public Property VerticalNumbers As Boolean = False

        Public Sub New()
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.UserPaint, True)
            BackColor = Color.White
            Application.AddMessageFilter(Me)
        End Sub

        Public Property _DpiX() As Integer
            Get
                Return m_DpiX
            End Get
            Set(ByVal value As Integer)
                m_DpiX = value
                Invalidate()
            End Set
        End Property

        Public Property ZoomFactor() As Double
            Get
                Return m_ZoomFactor
            End Get
            Set(ByVal value As Double)
                m_ZoomFactor = value
                Invalidate()
            End Set
        End Property

        Public Property MajorInterval() As Integer
            Get
                Return m_MajorInterval
            End Get
            Set(ByVal value As Integer)
                m_MajorInterval = value
                Invalidate()
            End Set
        End Property

        ''' <summary>
        ''' Screen pixels per ScaleMode unit at the current DPI and zoom.
        ''' </summary>
        Private ReadOnly Property PixelsPerUnit() As Double
            Get
                Dim unitsPerInch As Double
                Select Case ScaleMode
                    Case enumScaleMode.smPixels
                        Return m_ZoomFactor
                    Case enumScaleMode.smPoints
                        unitsPerInch = 72
                    Case enumScaleMode.smCentimetres
                        unitsPerInch = 2.54
                    Case enumScaleMode.smMillimetres
                        unitsPerInch = 25.4
                    Case Else
                        unitsPerInch = 1
                End Select
                Return m_DpiX * m_ZoomFactor / unitsPerInch
            End Get
        End Property

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g As Graphics = e.Graphics
            Dim length As Integer = If(Orientation = enumOrientation.orHorizontal, Width, Height)
            Dim depth As Integer = If(Orientation = enumOrientation.orHorizontal, Height, Width)
            Dim intervalPixels As Double = PixelsPerUnit * Math.Max(m_MajorInterval, 1)
            Dim marks As Integer = Math.Max(Divisions, 1)
            If intervalPixels <= 0 Then Exit Sub

            Using pen As New Pen(ForeColor), brush As New SolidBrush(ForeColor)
                g.DrawRectangle(pen, 0, 0, Width - 1, Height - 1)
                Dim interval As Integer = 0
                Do While interval * intervalPixels <= length
                    For mark As Integer = 0 To marks - 1
                        Dim position As Integer = CInt(interval * intervalPixels + mark * intervalPixels / marks)
                        If position > length Then Exit For
                        Dim markLength As Integer
                        If mark = 0 Then
                            markLength = depth
                        ElseIf marks Mod 2 = 0 And mark = marks \ 2 Then
                            markLength = depth - MiddleMarkFactor * 2
                        Else
                            markLength = depth - DivisionMarkFactor * 2
                        End If
                        DrawMark(g, pen, position, Math.Max(markLength, 2), depth)
                    Next
                    DrawNumber(g, brush, CInt(interval * intervalPixels), StartValue + interval * m_MajorInterval)
                    interval += 1
                Loop
                If MouseTrackingOn And m_MousePosition >= 0 Then
                    DrawMark(g, Pens.Red, m_MousePosition, depth, depth)
                End If
            End Using
        End Sub

        Private Sub DrawMark(ByVal g As Graphics, ByVal pen As Pen, ByVal position As Integer, ByVal markLength As Integer, ByVal depth As Integer)
            Dim start As Integer = If(RulerAlignment = enumRulerAlignment.raTopOrLeft, 0, If(RulerAlignment = enumRulerAlignment.raMiddle, (depth - markLength) \ 2, depth - markLength))
            If Orientation = enumOrientation.orHorizontal Then
                g.DrawLine(pen, position, start, position, start + markLength)
            Else
                g.DrawLine(pen, start, position, start + markLength, position)
            End If
        End Sub

        Private Sub DrawNumber(ByVal g As Graphics, ByVal brush As Brush, ByVal position As Integer, ByVal value As Double)
            Dim format As New StringFormat()
            If Orientation = enumOrientation.orVertical And VerticalNumbers Then
                format.FormatFlags = StringFormatFlags.DirectionVertical
            End If
            If Orientation = enumOrientation.orHorizontal Then
                g.DrawString(value.ToString(), Font, brush, position + 1, 0, format)
            Else
                g.DrawString(value.ToString(), Font, brush, 0, position + 1, format)
            End If
        End Sub

        ''' <summary>
        ''' Follows the mouse anywhere in the program, so the line shows where the pointer is over
        ''' the page beside the ruler.
        ''' </summary>
        Public Function PreFilterMessage(ByRef m As Message) As Boolean Implements IMessageFilter.PreFilterMessage
            If MouseTrackingOn And m.Msg = Msg.WM_MOUSEMOVE And IsHandleCreated And Visible Then
                Dim p As Point = PointToClient(Cursor.Position)
                Dim position As Integer = If(Orientation = enumOrientation.orHorizontal, p.X, p.Y)
                If position <> m_MousePosition Then
                    m_MousePosition = position
                    Invalidate()
                End If
            End If
            Return False
        End Function

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            Application.RemoveMessageFilter(Me)
            MyBase.Dispose(disposing)
        End Sub

    End Class

End Namespace
