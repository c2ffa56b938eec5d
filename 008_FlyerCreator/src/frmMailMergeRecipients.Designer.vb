<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMailMergeRecipients
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMailMergeRecipients))
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.GrdMailMergeRecipients = New System.Windows.Forms.DataGridView()
        Me.btnClearAll = New System.Windows.Forms.Button()
        Me.btnSelectAll = New System.Windows.Forms.Button()
        Me.lblSelectRecipientHelp = New System.Windows.Forms.Label()
        Me.lblListofRecipients = New System.Windows.Forms.Label()
        Me.btnRefresh = New System.Windows.Forms.Button()
        Me.btnFind = New System.Windows.Forms.Button()
        Me.btnValidate = New System.Windows.Forms.Button()
        CType(Me.GrdMailMergeRecipients, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(450, 320)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(64, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        '
        'GrdMailMergeRecipients
        '
        Me.GrdMailMergeRecipients.AllowUserToAddRows = False
        Me.GrdMailMergeRecipients.AllowUserToDeleteRows = False
        Me.GrdMailMergeRecipients.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCellsExceptHeaders
        Me.GrdMailMergeRecipients.BackgroundColor = System.Drawing.Color.White
        Me.GrdMailMergeRecipients.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.GrdMailMergeRecipients.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GrdMailMergeRecipients.Location = New System.Drawing.Point(7, 77)
        Me.GrdMailMergeRecipients.Name = "GrdMailMergeRecipients"
        Me.GrdMailMergeRecipients.Size = New System.Drawing.Size(507, 208)
        Me.GrdMailMergeRecipients.TabIndex = 1
        '
        'btnClearAll
        '
        Me.btnClearAll.Location = New System.Drawing.Point(88, 291)
        Me.btnClearAll.Name = "btnClearAll"
        Me.btnClearAll.Size = New System.Drawing.Size(75, 23)
        Me.btnClearAll.TabIndex = 2
        Me.btnClearAll.Text = "Clear All"
        Me.btnClearAll.UseVisualStyleBackColor = True
        '
        'btnSelectAll
        '
        Me.btnSelectAll.Location = New System.Drawing.Point(7, 291)
        Me.btnSelectAll.Name = "btnSelectAll"
        Me.btnSelectAll.Size = New System.Drawing.Size(75, 23)
        Me.btnSelectAll.TabIndex = 3
        Me.btnSelectAll.Text = "Select All"
        Me.btnSelectAll.UseVisualStyleBackColor = True
        '
        'lblSelectRecipientHelp
        '
        Me.lblSelectRecipientHelp.Location = New System.Drawing.Point(4, 9)
        Me.lblSelectRecipientHelp.Name = "lblSelectRecipientHelp"
        Me.lblSelectRecipientHelp.Size = New System.Drawing.Size(489, 43)
        Me.lblSelectRecipientHelp.TabIndex = 4
        Me.lblSelectRecipientHelp.Text = resources.GetString("lblSelectRecipientHelp.Text")
        '
        'lblListofRecipients
        '
        Me.lblListofRecipients.AutoSize = True
        Me.lblListofRecipients.Location = New System.Drawing.Point(4, 61)
        Me.lblListofRecipients.Name = "lblListofRecipients"
        Me.lblListofRecipients.Size = New System.Drawing.Size(86, 13)
        Me.lblListofRecipients.TabIndex = 5
        Me.lblListofRecipients.Text = "List of recipients:"
        '
        'btnRefresh
        '
        Me.btnRefresh.Location = New System.Drawing.Point(169, 291)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(75, 23)
        Me.btnRefresh.TabIndex = 6
        Me.btnRefresh.Text = "Refresh"
        Me.btnRefresh.UseVisualStyleBackColor = True
        '
        'btnFind
        '
        Me.btnFind.Location = New System.Drawing.Point(7, 320)
        Me.btnFind.Name = "btnFind"
        Me.btnFind.Size = New System.Drawing.Size(75, 23)
        Me.btnFind.TabIndex = 7
        Me.btnFind.Text = "Find..."
        Me.btnFind.UseVisualStyleBackColor = True
        '
        'btnValidate
        '
        Me.btnValidate.Location = New System.Drawing.Point(169, 320)
        Me.btnValidate.Name = "btnValidate"
        Me.btnValidate.Size = New System.Drawing.Size(75, 23)
        Me.btnValidate.TabIndex = 8
        Me.btnValidate.Text = "Validate"
        Me.btnValidate.UseVisualStyleBackColor = True
        '
        'frmMailMergeRecipients
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(520, 349)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.btnValidate)
        Me.Controls.Add(Me.btnFind)
        Me.Controls.Add(Me.btnRefresh)
        Me.Controls.Add(Me.lblListofRecipients)
        Me.Controls.Add(Me.lblSelectRecipientHelp)
        Me.Controls.Add(Me.btnSelectAll)
        Me.Controls.Add(Me.btnClearAll)
        Me.Controls.Add(Me.GrdMailMergeRecipients)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMailMergeRecipients"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Mail Merge Recipients"
        CType(Me.GrdMailMergeRecipients, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents GrdMailMergeRecipients As System.Windows.Forms.DataGridView
    Friend WithEvents btnClearAll As System.Windows.Forms.Button
    Friend WithEvents btnSelectAll As System.Windows.Forms.Button
    Friend WithEvents lblSelectRecipientHelp As System.Windows.Forms.Label
    Friend WithEvents lblListofRecipients As System.Windows.Forms.Label
    Friend WithEvents btnRefresh As System.Windows.Forms.Button
    Friend WithEvents btnFind As System.Windows.Forms.Button
    Friend WithEvents btnValidate As System.Windows.Forms.Button

End Class
