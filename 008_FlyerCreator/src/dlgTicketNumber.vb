''' <summary>
''' Collects the settings for a ticket number (prefix, zero-padded number, postfix, start value and
''' increment) and shows a live sample whenever a field changes. The caller must set EditMode before
''' the form loads, because in edit mode Load reads the five values back from
''' frmMain.SubTypeParameters, split on '|'. On OK, the first formatted number goes to frmMain's
''' txtText, or to txtUpdateText in edit mode. The five values are then joined with '|' into
''' SubTypeParameters, in the same order Load reads them.
''' </summary>
Public Class dlgTicketNumber

    Public EditMode As Boolean

    Private Sub dlgTicketNumber_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        If EditMode Then
            Dim ticketNumberParams As String() = frmMain.SubTypeParameters.Split("|"c)
            If ticketNumberParams.Length > 0 Then
                txtPrefix.Text = ticketNumberParams(0)
                txtNumberPattern.Text = ticketNumberParams(1)
                txtPostfix.Text = ticketNumberParams(2)
                txtStartNumber.Text = ticketNumberParams(3)
                txtIncrement.Text = ticketNumberParams(4)
            End If
            ticketNumberParams = Nothing
        End If

        ' Runs after any edit-mode values are loaded, so the first preview shows them.
        GenerateSampleText()
        txtPrefix.Focus()
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click

        ' The dialog closes with OK only when the copies count is positive. Otherwise it stays
        ' open and shows a message.
        If NumberOfCopiesNumericUpDown.Value > 0 Then
            Me.DialogResult = System.Windows.Forms.DialogResult.OK

            If Not EditMode Then
                Dim zero As String = ""
                ' Only the pattern's length matters, since each character adds one '0'. For
                ' example, a pattern of length 4 with a start of 7 formats as 0007.
                For i As Integer = 0 To txtNumberPattern.Text.Length - 1
                    zero = zero & 0
                Next
                Dim formatedTextNumber As String = Format(CDbl(txtStartNumber.Text), zero)
                frmMain.txtText.Text = txtPrefix.Text & formatedTextNumber & txtPostfix.Text
            Else
                ' Same padding as above, but the result goes to the update field used in edit
                ' mode.
                Dim zero As String = ""
                For i As Integer = 0 To txtNumberPattern.Text.Length - 1
                    zero = zero & 0
                Next
                Dim formatedTextNumber As String = Format(CDbl(txtStartNumber.Text), zero)
                frmMain.txtUpdateText.Text = txtPrefix.Text & formatedTextNumber & txtPostfix.Text

            End If

            frmMain.SubTypeParameters = txtPrefix.Text & "|" & txtNumberPattern.Text & "|" & txtPostfix.Text & "|" & txtStartNumber.Text & "|" & txtIncrement.Text
            Me.Close()
        Else
            MessageBox.Show("Invalid number of copies", LanguageKeyWords.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub


    Private Sub txtPrefix_TextChanged(sender As Object, e As EventArgs) Handles txtPrefix.TextChanged
        GenerateSampleText()
    End Sub

    Private Sub txtNumberPattern_TextChanged(sender As Object, e As EventArgs) Handles txtNumberPattern.TextChanged
        GenerateSampleText()
    End Sub

    Private Sub txtPostfix_TextChanged(sender As Object, e As EventArgs) Handles txtPostfix.TextChanged
        GenerateSampleText()
    End Sub

    Private Sub txtStartNumber_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtStartNumber.KeyPress
        'Only numbers:
        'Enter = 13
        'If it is not number and is not Enter then is handled
        If Not (Asc(e.KeyChar) = 13 OrElse Asc(e.KeyChar) = 8 OrElse IsNumeric(e.KeyChar)) Then
            ' Marking the key handled keeps it out of the box. Only Enter (13), Backspace (8) and
            ' characters that IsNumeric accepts get through.
            e.Handled = True
        End If
    End Sub


    Private Sub txtStartNumber_TextChanged(sender As Object, e As EventArgs) Handles txtStartNumber.TextChanged
        GenerateSampleText()
    End Sub

    ''' <summary>
    ''' Rebuilds the preview label from the current fields. A blank start number previews as 0 with
    ''' the same padding, so a pattern of length 3 shows 000.
    ''' </summary>
    Private Sub GenerateSampleText()
        Dim zero As String = ""
        For i As Integer = 0 To txtNumberPattern.Text.Length - 1
            zero = zero & 0
        Next
        Dim formatedTextNumber As String
        If txtStartNumber.Text.Trim.Length > 0 Then
            formatedTextNumber = Format(CDbl(txtStartNumber.Text), zero)
        Else
            formatedTextNumber = Format(0, zero)
        End If
        lblSampleDynamicText.Text = txtPrefix.Text & formatedTextNumber & txtPostfix.Text
    End Sub

    Private Sub txtStartNumber_Validated(sender As Object, e As EventArgs) Handles txtStartNumber.Validated
        ' An empty box is reset to 1, so the start number is not left blank for the CDbl
        ' conversion on OK.
        If txtStartNumber.Text.Trim.Length = 0 Then txtStartNumber.Text = 1
    End Sub

    Private Sub txtIncrement_Validated(sender As Object, e As EventArgs) Handles txtIncrement.Validated
        ' An empty increment is reset to 1 in the same way.
        If txtIncrement.Text.Trim.Length = 0 Then txtIncrement.Text = 1
    End Sub

    Private Sub txtIncrement_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtIncrement.KeyPress
        'Only numbers:
        'Enter = 13
        'If it is not number and is not Enter then is handled
        If Not (Asc(e.KeyChar) = 13 OrElse Asc(e.KeyChar) = 8 OrElse IsNumeric(e.KeyChar)) Then
            ' Same key filter as the start number box.
            e.Handled = True
        End If
    End Sub
End Class
