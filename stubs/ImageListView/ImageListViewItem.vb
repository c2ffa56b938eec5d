' Stand-in for the ImageListView library (Manina.Windows.Forms): the item list of the ImageListView control, its
' items (one template file each, captioned with the file's name) and the ItemClick event data. AddRange with an
' orientation adds only the templates whose Flyer/Size ("WxH" in inches) is landscape (W > H) or portrait.

Namespace Manina.Windows.Forms

    Public Class ImageListViewItemCollection

        Friend ReadOnly List As New List(Of ImageListViewItem)
        Private ReadOnly _owner As ImageListView

        Friend Sub New(owner As ImageListView)
            _owner = owner
        End Sub

        Public ReadOnly Property ImageListView As ImageListView
            Get
                Return _owner
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return List.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(index As Integer) As ImageListViewItem
            Get
                Return List(index)
            End Get
        End Property

        Public Sub Clear()
            Dim hadSelection As Boolean = List.Any(Function(i) i.IsSelected)
            For Each i In List
                i.Owner = Nothing
            Next
            List.Clear()
            _owner.UpdateScroll()
            If hadSelection Then _owner.OnSelectionChanged()
        End Sub

        Public Sub AddRange(files As String())
            For Each f In files
                List.Add(New ImageListViewItem(f) With {.Owner = _owner})
            Next
            _owner.UpdateScroll()
        End Sub

        Public Sub AddRange(files As String(), landscape As Boolean)
            AddRange(files.Where(Function(f) IsLandscape(f) = landscape).ToArray())
        End Sub

        ' A file without a readable Flyer/Size counts as portrait.
        Private Shared Function IsLandscape(file As String) As Boolean
            Try
                Dim wh As String() = ImageListView.ReadFlyerValue(file, "Size").Split("X"c)
                Return Val(wh(0)) > Val(wh(1))
            Catch
                Return False
            End Try
        End Function

    End Class

    Public Class ImageListViewItem

        Friend Owner As ImageListView
        Friend IsSelected As Boolean

        Public Sub New(fileName As String)
            Me.FileName = fileName
        End Sub

        Public ReadOnly Property FileName As String

        Public ReadOnly Property Text As String
            Get
                Return Path.GetFileName(FileName)
            End Get
        End Property

        Public Property Selected As Boolean
            Get
                Return IsSelected
            End Get
            Set(value As Boolean)
                If Owner Is Nothing Then
                    IsSelected = value
                ElseIf Owner.SetSelection(Me, value) Then
                    Owner.OnSelectionChanged()
                End If
            End Set
        End Property

    End Class

    Public Class ItemClickEventArgs
        Inherits EventArgs

        Public Sub New(item As ImageListViewItem)
            Me.Item = item
        End Sub

        Public ReadOnly Property Item As ImageListViewItem

    End Class

End Namespace
