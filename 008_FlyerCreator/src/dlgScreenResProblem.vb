''' <summary>
''' Warning dialog that shows the caller-set system DPI with instructions for changing it, widens
''' itself to fit the longer message, and reports OK or Cancel through DialogResult.
''' </summary>
Public Class dlgScreenResProblem
    ''' <summary>
    ''' Defaults to 96; callers must set it before showing the dialog, since Load reads it only
    ''' once.
    ''' </summary>
    Public CurrSysDPI As Integer = 96
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub dlgScreenResProblem_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The DPI is concatenated into the format string itself, so every {0} placeholder in the
        ' message keywords becomes a line break.
        lblShortMessage.Text = String.Format(LanguageKeyWords.msgScreenRes & CurrSysDPI & LanguageKeyWords.msgChangeDPI, Environment.NewLine)
        lblDetailMessage.Text = String.Format(LanguageKeyWords.msgChangeDPIdetail, Environment.NewLine)

        ' For example, label widths 420 and 380 with a 48-pixel picture give a form width of 420 +
        ' 48 + 30 = 498.
        If lblDetailMessage.Width > lblShortMessage.Width Then
            Me.Width = lblDetailMessage.Width + PictureBox1.Width + 30
        Else
            Me.Width = lblShortMessage.Width + PictureBox1.Width + 30
        End If
    End Sub
End Class
