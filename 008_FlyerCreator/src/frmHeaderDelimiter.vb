''' <summary>
''' Dialog that asks for a field delimiter; OK hides it and has
''' dlgDynamicTextWizard.txtTab2DataTable parse strDataSourcePath with that character, while Cancel
''' closes without parsing.
''' </summary>
Public Class frmHeaderDelimiter
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = DialogResult.OK
        Me.Hide()
        ' CChar passes only the first character of the combo text, so a longer entry is cut to one
        ' character.
        dlgDynamicTextWizard.txtTab2DataTable(strDataSourcePath, CChar(CmbFieldDelimiter.Text), False)
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub frmHeaderDelimiter_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.TopMost = True
        ' Preselects the first listed delimiter so the combo already has a value when OK is
        ' pressed.
        Me.CmbFieldDelimiter.SelectedIndex = 0
    End Sub
End Class
