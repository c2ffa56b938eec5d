' Stand-in for the ImageListView library (Manina.Windows.Forms), written from its callers in 008_FlyerCreator.
' The control draws the templates (*.fly) as a grid of thumbnails with their file names and scrolls when they
' don't fit. Each thumbnail is read from the template file itself (Flyer/FlyerThumbnail, Base64 image). A click or
' an arrow key selects one item (ItemClick, then SelectionChanged); a double-click raises the control's DoubleClick.

Namespace Manina.Windows.Forms

    Public Class ImageListView
        Inherits Control

        Private Const ThumbSize As Integer = 160, Pad As Integer = 8
        Private ReadOnly _items As ImageListViewItemCollection
        Private ReadOnly _cache As New Dictionary(Of String, Image)(StringComparer.OrdinalIgnoreCase)
        Private ReadOnly _scroll As New VScrollBar With {.Dock = DockStyle.Right, .Visible = False}

        Public Event ItemClick As EventHandler(Of ItemClickEventArgs)
        Public Event SelectionChanged As EventHandler

        Public Property CacheLimit As String = "0"
        Public Property DefaultImage As Image
        Public Property ErrorImage As Image
        Public Property HeaderFont As Font
        Public Property OverLoad As Boolean

        Public Sub New()
            _items = New ImageListViewItemCollection(Me)
            DoubleBuffered = True
            ResizeRedraw = True
            SetStyle(ControlStyles.Selectable Or ControlStyles.StandardClick Or ControlStyles.StandardDoubleClick, True)
            BackColor = SystemColors.Window
            AddHandler _scroll.ValueChanged, Sub() Invalidate()
            Controls.Add(_scroll)
        End Sub

        Public ReadOnly Property Items As ImageListViewItemCollection
            Get
                Return _items
            End Get
        End Property

        Public ReadOnly Property SelectedItems As ObjectModel.ReadOnlyCollection(Of ImageListViewItem)
            Get
                Return _items.List.Where(Function(i) i.IsSelected).ToList().AsReadOnly()
            End Get
        End Property

        ' Drops the thumbnails read so far; those still listed are read again from their files when drawn.
        Public Sub ClearThumbnailCache()
            For Each img As Image In _cache.Values
                If img IsNot DefaultImage AndAlso img IsNot ErrorImage Then img.Dispose()
            Next
            _cache.Clear()
            Invalidate()
        End Sub

        ' The value of Flyer/<name> in a template file (NewDataSet XML, namespace ignored), Nothing if absent.
        Friend Shared Function ReadFlyerValue(file As String, name As String) As String
            Using s As Stream = IO.File.OpenRead(file)
                Dim flyer = XDocument.Load(s).Root.Elements().FirstOrDefault(Function(x) x.Name.LocalName = "Flyer")
                Return flyer?.Elements().FirstOrDefault(Function(x) x.Name.LocalName = name)?.Value
            End Using
        End Function

        ' DefaultImage where the file has no thumbnail or can't be read, ErrorImage where the image data is bad.
        Private Function Thumbnail(item As ImageListViewItem) As Image
            Dim img As Image = Nothing
            If _cache.TryGetValue(item.FileName, img) Then Return img
            Dim data As String = Nothing
            Try
                data = ReadFlyerValue(item.FileName, "FlyerThumbnail")
            Catch
            End Try
            img = DefaultImage
            If Not String.IsNullOrEmpty(data) Then
                Try
                    img = Image.FromStream(New MemoryStream(Convert.FromBase64String(data)))
                Catch
                    img = ErrorImage
                End Try
            End If
            _cache(item.FileName) = img
            Return img
        End Function

        ' Makes item the only selected one (value True) or unselects it; True when the selection changed.
        Friend Function SetSelection(item As ImageListViewItem, value As Boolean) As Boolean
            Dim changed As Boolean = item.IsSelected <> value
            item.IsSelected = value
            If value Then
                For Each other In _items.List
                    If other IsNot item AndAlso other.IsSelected Then other.IsSelected = False : changed = True
                Next
            End If
            Invalidate()
            Return changed
        End Function

        Friend Sub OnSelectionChanged()
            RaiseEvent SelectionChanged(Me, EventArgs.Empty)
        End Sub

        Private ReadOnly Property TileSize As Size
            Get
                Return New Size(ThumbSize + 2 * Pad, ThumbSize + 3 * Pad + Font.Height)
            End Get
        End Property

        Private Function Columns() As Integer
            Return Math.Max(1, (ClientSize.Width - _scroll.Width) \ TileSize.Width)
        End Function

        Private Function ItemBounds(index As Integer) As Rectangle
            Dim t As Size = TileSize
            Return New Rectangle((index Mod Columns()) * t.Width, (index \ Columns()) * t.Height - _scroll.Value, t.Width, t.Height)
        End Function

        Private Function ItemAt(p As Point) As Integer
            Dim col As Integer = p.X \ TileSize.Width
            If p.X < 0 OrElse p.Y < 0 OrElse col >= Columns() Then Return -1
            Dim i As Integer = ((p.Y + _scroll.Value) \ TileSize.Height) * Columns() + col
            Return If(i < _items.Count, i, -1)
        End Function

        Friend Sub UpdateScroll()
            Dim total As Integer = ((_items.Count + Columns() - 1) \ Columns()) * TileSize.Height
            _scroll.Visible = total > ClientSize.Height
            _scroll.Maximum = Math.Max(0, total - 1)
            _scroll.LargeChange = Math.Max(1, ClientSize.Height)
            _scroll.SmallChange = TileSize.Height
            _scroll.Value = Math.Min(_scroll.Value, Math.Max(0, total - ClientSize.Height))
            Invalidate()
        End Sub

        Protected Overrides Sub OnSizeChanged(e As EventArgs)
            MyBase.OnSizeChanged(e)
            UpdateScroll()
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            For i As Integer = 0 To _items.Count - 1
                Dim r As Rectangle = ItemBounds(i)
                If Not r.IntersectsWith(e.ClipRectangle) Then Continue For
                Dim item As ImageListViewItem = _items(i)
                If item.IsSelected Then e.Graphics.FillRectangle(SystemBrushes.Highlight, Rectangle.Inflate(r, -2, -2))
                Dim img As Image = Thumbnail(item)
                If img IsNot Nothing Then
                    Dim f As Double = Math.Min(1.0, Math.Min(ThumbSize / img.Width, ThumbSize / img.Height))
                    Dim w As Integer = CInt(img.Width * f), h As Integer = CInt(img.Height * f)
                    e.Graphics.DrawImage(img, r.X + Pad + (ThumbSize - w) \ 2, r.Y + Pad + (ThumbSize - h) \ 2, w, h)
                End If
                TextRenderer.DrawText(e.Graphics, item.Text, Font, New Rectangle(r.X + Pad \ 2, r.Y + ThumbSize + 2 * Pad, r.Width - Pad, Font.Height),
                                      If(item.IsSelected, SystemColors.HighlightText, ForeColor), TextFormatFlags.HorizontalCenter Or TextFormatFlags.EndEllipsis)
            Next
        End Sub

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            Focus()
            Dim i As Integer = ItemAt(e.Location)
            If i < 0 Then Return
            Dim changed As Boolean = SetSelection(_items(i), True)
            RaiseEvent ItemClick(Me, New ItemClickEventArgs(_items(i)))
            If changed Then OnSelectionChanged()
        End Sub

        Protected Overrides Sub OnMouseWheel(e As MouseEventArgs)
            MyBase.OnMouseWheel(e)
            If _scroll.Visible Then _scroll.Value = Math.Max(0, Math.Min(_scroll.Maximum - _scroll.LargeChange + 1, _scroll.Value - (e.Delta \ 120) * _scroll.SmallChange))
        End Sub

        Protected Overrides Function IsInputKey(keyData As Keys) As Boolean
            Return (keyData >= Keys.Left AndAlso keyData <= Keys.Down) OrElse MyBase.IsInputKey(keyData)
        End Function

        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            Dim d As Integer
            Select Case e.KeyCode
                Case Keys.Left : d = -1
                Case Keys.Right : d = 1
                Case Keys.Up : d = -Columns()
                Case Keys.Down : d = Columns()
                Case Else : Return
            End Select
            Dim sel = SelectedItems
            Dim i As Integer = If(sel.Count > 0, _items.List.IndexOf(sel(0)) + d, 0)
            If i < 0 OrElse i >= _items.Count Then Return
            _items(i).Selected = True
            Dim r As Rectangle = ItemBounds(i)
            If r.Top < 0 Then _scroll.Value += r.Top
            If r.Bottom > ClientSize.Height Then _scroll.Value += r.Bottom - ClientSize.Height
        End Sub

    End Class

End Namespace
