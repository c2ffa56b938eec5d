Public Class frmMailMergeRecipients

#Region "Controls Events"

    ''' <summary>
    ''' Handler which decides whether or not the recipient list can be made visible or placed in the hidden state.
    ''' This can also be used to execute other events required when the window is closing or when submitting the
    ''' window's contents.
    ''' </summary>
    Private Sub frmMailMergeRecipients_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If KillOldInstance Then
            ' Column 0 is the tick column; e.Cancel stays False here, so the form really closes.
            GrdMailMergeRecipients.Columns.RemoveAt(0)
        Else
            ' The default DialogResult of the form is Cancel, to ensure no settings are saved when using the [x] button
            ' anywhere within the form.  We set it to OK here so that all selection/filtering within the recipient
            ' list will be saved.
            ' ------------------------------------------------------------------------------------------------------
            Me.DialogResult = Windows.Forms.DialogResult.OK
            dlgDynamicTextWizard.lblDataDesc.Text = "[" & strDataTableName & "] in " & """" & strDataSourceName & """"
            dlgDynamicTextWizard.btnBrowseOrChoose.Text = "Select a different list..."
            dlgDynamicTextWizard.btnBrowseOrChoose.Width = 139
            dlgDynamicTextWizard.btnEditRecipientList.Enabled = True
            dlgDynamicTextWizard.GrpSelectRecipients.Enabled = True

            GetSelectedRecipients()                            ' Retrieve & save the records that the end-user selected 
            Me.Hide()                                          ' For reuse, its simply hidden away until needed again
            ' Cancelling the close keeps the grid and its ticks for the next showing.
            e.Cancel = True                                    ' Also for reuse, it cant be killed off.
        End If

    End Sub


    ''' <summary>
    ''' Handler which adjusts the form's settings & pre-populates the database controls as neccessary.
    ''' </summary>
    Private Sub frmMailMergeRecipients_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.TopMost = True
        ' Every recipient starts ticked, so an untouched list sends to all rows.
        SelectAllChkBox(True)
        ' From here on, closing hides the form instead of destroying it.
        KillOldInstance = False
    End Sub

    ''' <summary>
    ''' Handler which updates the wizard with the selected datasource information.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        dlgDynamicTextWizard.lblDataDesc.Text = "[" & strDataTableName & "] in " & """" & strDataSourceName & """"
        dlgDynamicTextWizard.btnBrowseOrChoose.Text = "Select a different list..."
        dlgDynamicTextWizard.btnBrowseOrChoose.Width = 139
        If dlgDynamicTextWizard.rdbtnSelectOutlookContacts.Checked Then dlgDynamicTextWizard.rdbtnUseAnExistingList.Checked = True
        dlgDynamicTextWizard.btnEditRecipientList.Enabled = True
        dlgDynamicTextWizard.GrpSelectRecipients.Enabled = True
        dlgDynamicTextWizard.lstBoxMergeFields.SelectedIndex = 0
        Load_MailMergeDBFields()
        GetSelectedRecipients()                            ' Retrieve & save the records that the end-user selected 
        ' Hiding raises no FormClosing, so this handler repeats the wizard updates itself.
        Me.Hide()                                          ' For reuse, its simply hidden away until needed again
    End Sub

    Private Sub btnSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectAll.Click
        SelectAllChkBox(True)
    End Sub

    Private Sub btnClearAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearAll.Click
        SelectAllChkBox(False)
    End Sub

#End Region

#Region "Procedures"

    ''' <summary>
    ''' Lists the recipients' columns as the wizard's merge fields, keeping the field selected there.
    ''' </summary>
    Private Sub Load_MailMergeDBFields()
        Dim selectedField As Object = dlgDynamicTextWizard.lstBoxMergeFields.SelectedItem
        dlgDynamicTextWizard.lstBoxMergeFields.Items.Clear()
        For Each column As DataColumn In dtRecipientsCopy.Columns
            dlgDynamicTextWizard.lstBoxMergeFields.Items.Add(column.Caption)
        Next
        dlgDynamicTextWizard.lstBoxMergeFields.SelectedItem = selectedField
    End Sub

    Private Sub SelectAllChkBox(ByVal ActiveVal As Boolean)
        Dim CheckBoxVal As Boolean = False
        ' Stored as True or False, which the check box cell draws as its tick.
        If ActiveVal = True Then CheckBoxVal = 1 Else CheckBoxVal = 0
        Dim GridRow As DataGridViewRow
        For n = 0 To GrdMailMergeRecipients.Rows.Count - 1
            GridRow = GrdMailMergeRecipients.Rows(n)
            GridRow.Cells(0).Value = CheckBoxVal
        Next
    End Sub

    '
    ' Determine which grid records the end-user selected, then pass this to the common datatable
    ' so that the mail merge can use these rows when executing.
    '
    Public Sub GetSelectedRecipients()
        ' Emptied first so repeated OK or closing never piles up duplicate rows.
        dtRecipientsCopy.Clear()
        For Each GridRow As DataGridViewRow In GrdMailMergeRecipients.Rows
            ' A row is built for every grid row, but only ticked ones are added.
            Dim NewRow As DataRow = dtRecipientsCopy.NewRow()
            If CBool(GridRow.Cells(0).Value) Then
                ' Grid column 0 is the tick column, so grid column n+1 fills table column n; with
                ' 4 grid columns, table columns 0 to 2 are filled.
                For columnIdx As Integer = 0 To GrdMailMergeRecipients.Columns.Count - 2
                    ' DBNull cells are skipped and keep the new row's default value.
                    If GridRow.Cells(columnIdx + 1).Value IsNot DBNull.Value Then
                        NewRow(columnIdx) = GridRow.Cells(columnIdx + 1).Value
                    End If
                Next
                dtRecipientsCopy.Rows.Add(NewRow)
            End If
        Next
    End Sub

#End Region

End Class
