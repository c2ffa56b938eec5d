''' <summary>
''' Lets the user pick one row from a grid of tables or folders and publishes the choice through the
''' shared strDataTableName, setting DialogResult to OK; Cancel sets DialogResult to Cancel and
''' closes the form. Which column is read depends on the shared strDataSourceType, so that value
''' must be set before a choice is made.
''' </summary>
Public Class frmSelectTable

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        If Me.GrdSelectTable.CurrentRow Is Nothing OrElse Me.GrdSelectTable.CurrentRow.IsNewRow Then Exit Sub
        Me.DialogResult = Windows.Forms.DialogResult.OK
        ' Contacts folders take the name from the first column, other sources from the third. A
        ' current row that is not the new-row placeholder is required.
        If strDataSourceType <> "OutlookContacts" Then
            strDataTableName = Me.GrdSelectTable.CurrentRow.Cells(2).Value.ToString
        Else
            strDataTableName = Me.GrdSelectTable.CurrentRow.Cells(0).Value.ToString
        End If
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub frmSelectTable_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Single selection keeps CurrentRow the only candidate the OK button and double-click
        ' read.
        GrdSelectTable.MultiSelect = False
    End Sub

    ''' <summary>
    ''' Double-clicking cell content accepts the row as OK does, using the same column rule.
    ''' </summary>
    Private Sub GrdSelectTable_CellContentDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GrdSelectTable.CellContentDoubleClick
        Me.DialogResult = Windows.Forms.DialogResult.OK
        If strDataSourceType <> "OutlookContacts" Then
            strDataTableName = Me.GrdSelectTable.CurrentRow.Cells(2).Value.ToString
        Else
            strDataTableName = Me.GrdSelectTable.CurrentRow.Cells(0).Value.ToString
        End If
    End Sub

End Class
