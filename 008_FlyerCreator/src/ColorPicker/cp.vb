Namespace ColorPicker

    ''' <summary>
    ''' The colour dialog: a click on the spectrum (hue across, brightness down) picks a colour,
    ''' the colour picker button opens the system colour dialog for an exact one. The picked colour
    ''' is shown beside the original; OK returns the picked colour in RGB.
    ''' </summary>
    Public Class cp
        Inherits Form

        Private ReadOnly lblHeader As New Label With {.Dock = DockStyle.Top, .Height = 24, .Font = New Font("Microsoft Sans Serif", 10.0!, FontStyle.Bold)}
        Private ReadOnly lblDialog As New Label With {.Location = New Point(8, 28), .AutoSize = True}
        Private WithEvents picSpectrum As New PictureBox With {.Location = New Point(8, 48), .Size = New Size(256, 128), .BorderStyle = BorderStyle.FixedSingle}
        Private ReadOnly lblSelected As New Label With {.Location = New Point(276, 48), .AutoSize = True}
        Private ReadOnly picSelected As New Panel With {.Location = New Point(276, 66), .Size = New Size(80, 36), .BorderStyle = BorderStyle.FixedSingle}
        Private ReadOnly lblOriginal As New Label With {.Location = New Point(276, 108), .AutoSize = True}
        Private ReadOnly picOriginal As New Panel With {.Location = New Point(276, 126), .Size = New Size(80, 36), .BorderStyle = BorderStyle.FixedSingle}
        Private WithEvents btnColorPicker As New Button With {.Location = New Point(8, 186), .Size = New Size(110, 26), .Text = "Color Picker..."}
        Private ReadOnly btnOk As New Button With {.Location = New Point(196, 186), .Size = New Size(75, 26), .Text = "OK", .DialogResult = DialogResult.OK}
        Private ReadOnly btnCancel As New Button With {.Location = New Point(281, 186), .Size = New Size(75, 26), .Text = "Cancel", .DialogResult = DialogResult.Cancel}

        Public Sub New()
            Text = "Color"
            FormBorderStyle = FormBorderStyle.FixedDialog
            MaximizeBox = False
            MinimizeBox = False
            ShowInTaskbar = False
            ClientSize = New Size(366, 222)
            AcceptButton = btnOk
            CancelButton = btnCancel
            picSpectrum.Image = DrawSpectrum(picSpectrum.Width - 2, picSpectrum.Height - 2)
            Controls.AddRange(New Control() {lblDialog, picSpectrum, lblSelected, picSelected, lblOriginal, picOriginal, btnColorPicker, btnOk, btnCancel, lblHeader})
        End Sub

        Public Property HeaderText() As String
            Get
                Return lblHeader.Text
            End Get
            Set(ByVal value As String)
                lblHeader.Text = value
            End Set
        End Property

        Public Property DialogLabel() As String
            Get
                Return lblDialog.Text
            End Get
            Set(ByVal value As String)
                lblDialog.Text = value
            End Set
        End Property

        Public Property SelectedColorLabelCaption() As String
            Get
                Return lblSelected.Text
            End Get
            Set(ByVal value As String)
                lblSelected.Text = value
            End Set
        End Property

        Public Property OriginalColorLabelCaption() As String
            Get
                Return lblOriginal.Text
            End Get
            Set(ByVal value As String)
                lblOriginal.Text = value
            End Set
        End Property

        Public Property btnOkCaption() As String
            Get
                Return btnOk.Text
            End Get
            Set(ByVal value As String)
                btnOk.Text = value
            End Set
        End Property

        Public Property btnCancelCaption() As String
            Get
                Return btnCancel.Text
            End Get
            Set(ByVal value As String)
                btnCancel.Text = value
            End Set
        End Property

        Public Property btnColorPickerCaption() As String
            Get
                Return btnColorPicker.Text
            End Get
            Set(ByVal value As String)
                btnColorPicker.Text = value
            End Set
        End Property

        ''' <summary>
        ''' Setting it shows the colour as both the original and the picked one.
        ''' </summary>
        Public Property RGB() As Color
            Get
                Return picSelected.BackColor
            End Get
            Set(ByVal value As Color)
                picOriginal.BackColor = value
                picSelected.BackColor = value
            End Set
        End Property

        Private Shared Function DrawSpectrum(ByVal width As Integer, ByVal height As Integer) As Bitmap
            Dim bmp As New Bitmap(width, height)
            For x As Integer = 0 To width - 1
                Dim hue As Color = HueColor(x * 360.0 / width)
                For y As Integer = 0 To height - 1
                    Dim brightness As Double = 1 - y / height
                    bmp.SetPixel(x, y, Color.FromArgb(CInt(hue.R * brightness), CInt(hue.G * brightness), CInt(hue.B * brightness)))
                Next
            Next
            Return bmp
        End Function

        Private Shared Function HueColor(ByVal hue As Double) As Color
            Dim sector As Integer = CInt(Math.Floor(hue / 60)) Mod 6
            Dim f As Integer = CInt((hue / 60 - Math.Floor(hue / 60)) * 255)
            Select Case sector
                Case 0 : Return Color.FromArgb(255, f, 0)
                Case 1 : Return Color.FromArgb(255 - f, 255, 0)
                Case 2 : Return Color.FromArgb(0, 255, f)
                Case 3 : Return Color.FromArgb(0, 255 - f, 255)
                Case 4 : Return Color.FromArgb(f, 0, 255)
                Case Else : Return Color.FromArgb(255, 0, 255 - f)
            End Select
        End Function

        Private Sub picSpectrum_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles picSpectrum.MouseDown, picSpectrum.MouseMove
            If e.Button <> MouseButtons.Left Then Exit Sub
            Dim bmp As Bitmap = CType(picSpectrum.Image, Bitmap)
            Dim x As Integer = Math.Max(0, Math.Min(bmp.Width - 1, e.X))
            Dim y As Integer = Math.Max(0, Math.Min(bmp.Height - 1, e.Y))
            picSelected.BackColor = bmp.GetPixel(x, y)
        End Sub

        Private Sub btnColorPicker_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnColorPicker.Click
            Using dlg As New ColorDialog With {.Color = picSelected.BackColor, .FullOpen = True}
                If dlg.ShowDialog(Me) = DialogResult.OK Then picSelected.BackColor = dlg.Color
            End Using
        End Sub

    End Class

End Namespace
