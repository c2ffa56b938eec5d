''' <summary>
''' Shows a localized notice that the registration details were rejected, widens the form for the
''' active language, and offers two links that open a registration web page or a mail message, each
''' carrying the serial number typed on the registration form.
''' </summary>
Public Class dlgRegistrationFail

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub dlgRegistrationFail_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Any language code not listed here keeps the width set in the designer.
        Select Case LanguageKeyWords.LanguageCode

            Case "us-EN"
                Me.Width = 510
            Case "ES"
                Me.Width = 600
            Case "DE"
                Me.Width = 570
            Case "FR"
                Me.Width = 650
        End Select

        ' The message is a format string whose {0} placeholders become line breaks.
        lblRegFailMessage.Text = String.Format(LanguageKeyWords.msgInvalidRegistrationInfo, Environment.NewLine)
        Me.Text = LanguageKeyWords.msgInvalidRegistrationInfoCaption

    End Sub

    Private Sub LinklblRegLink_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinklblRegLink.LinkClicked

        Try
            ' The serial number is read from the default instance of frmRegistration, so that
            ' form's text box must still hold the entered value; launch failures appear in an
            ' error box instead of being thrown.
            System.Diagnostics.Process.Start(LinklblRegLink.Text + "?SerialNo=" + frmRegistration.txtSerialNumber.Text)

        Catch ex As Exception

            MessageBox.Show(ex.Message, "Easy Flyer Creator", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try


    End Sub

    Private Sub LinklblSalesEmail_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinklblSalesEmail.LinkClicked

        Try
            ' Passes the mail target with a fixed subject and the serial number as the body to the
            ' shell's default handler.
            System.Diagnostics.Process.Start(LanguageKeyWords.RegmailToAddress + "?subject=Easy Flyer Creator 3.0 Registration Problem" + "&body=" + frmRegistration.txtSerialNumber.Text)

        Catch ex As Exception

            MessageBox.Show(ex.Message, "Easy Flyer Creator", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try


    End Sub
End Class
