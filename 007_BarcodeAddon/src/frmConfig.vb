''' <summary>
''' Dialog that edits two persisted settings, an access token and a category. Load copies the saved
''' values into the text boxes. Save writes back only the fields that are not blank, persists the
''' settings and closes. A link opens the token request page in the default browser.
''' </summary>
Public Class frmConfig

    Private Sub btncancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncancel.Click
        ' exit form
        Me.Close()
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click

        Try

            'store access token
            If txtAccessToken.Text.Trim <> "" Then
                ' A blank or whitespace-only box keeps the previously saved value instead of
                ' clearing it.
                My.Settings.strAccessToken = txtAccessToken.Text
            End If

            'category
            If txtCategory.Text.Trim <> "" Then
                My.Settings.strCategory = txtCategory.Text
            End If

        Catch ex As Exception

        Finally

            ' Runs from Finally, so the settings are saved and the form closes even if an
            ' assignment throws.
            My.Settings.Save()
            Me.Close()

        End Try

    End Sub

    Private Sub frmConfig_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try

            ' Exceptions are swallowed, so a settings read failure leaves the boxes empty.
            txtCategory.Text = My.Settings.strCategory
            txtAccessToken.Text = My.Settings.strAccessToken

        Catch ex As Exception

        End Try

    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinklblGetAccessToken.LinkClicked

        Try
            Me.Cursor = Cursors.WaitCursor
            ' Process.Start with a URL opens it through the shell's default browser.
            System.Diagnostics.Process.Start("http://tag.microsoft.com/ws/accessrequest.aspx?wa=wsignin1.0")
            Me.Cursor = Cursors.Default
        Catch ex As Exception
        Finally
            ' Resets the cursor here too, so it is restored even when Process.Start throws.
            Me.Cursor = Cursors.Default
        End Try

    End Sub
End Class
