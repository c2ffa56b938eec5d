''' <summary>
''' The splash shown while the main window loads: the program's name, version and copyright.
''' </summary>
Public NotInheritable Class SplashScreen1
    Inherits Form

    Public Sub New()
        FormBorderStyle = FormBorderStyle.None
        StartPosition = FormStartPosition.CenterScreen
        ShowInTaskbar = False
        BackColor = Color.White
        ClientSize = New Size(420, 200)
        Dim lblTitle As New Label With {.Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter, .Font = New Font("Microsoft Sans Serif", 18.0!, FontStyle.Bold)}
        Dim lblVersion As New Label With {.Dock = DockStyle.Bottom, .Height = 40, .TextAlign = ContentAlignment.MiddleCenter}
        lblTitle.Text = If(My.Application.Info.Title <> "", My.Application.Info.Title, My.Application.Info.AssemblyName)
        lblVersion.Text = "Version " & My.Application.Info.Version.ToString() & vbNewLine & My.Application.Info.Copyright
        Controls.AddRange(New Control() {lblTitle, lblVersion})
    End Sub

End Class
