''' <summary>
''' The About box: the program's name and version from My.Application.Info.
''' </summary>
Public Class frmAboutUs
    Inherits Form

    Public Sub New()
        Text = "About"
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent
        MaximizeBox = False
        MinimizeBox = False
        ShowInTaskbar = False
        ClientSize = New Size(360, 150)
        Dim lblProduct As New Label With {.Location = New Point(12, 12), .Size = New Size(336, 28), .Font = New Font("Microsoft Sans Serif", 12.0!, FontStyle.Bold)}
        Dim lblVersion As New Label With {.Location = New Point(12, 48), .Size = New Size(336, 60)}
        Dim btnOK As New Button With {.Text = "OK", .Location = New Point(273, 115), .DialogResult = DialogResult.OK}
        lblProduct.Text = If(My.Application.Info.ProductName <> "", My.Application.Info.ProductName, My.Application.Info.AssemblyName)
        lblVersion.Text = "Version " & My.Application.Info.Version.ToString() & vbNewLine & My.Application.Info.Copyright & vbNewLine & My.Application.Info.Description
        Controls.AddRange(New Control() {lblProduct, lblVersion, btnOK})
        AcceptButton = btnOK
        CancelButton = btnOK
    End Sub

End Class
