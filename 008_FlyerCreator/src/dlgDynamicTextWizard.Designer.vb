<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgDynamicTextWizard
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.GrpSelectRecipients = New System.Windows.Forms.GroupBox()
        Me.lblSelectDataFieldtoAdd = New System.Windows.Forms.Label()
        Me.lblDataDesc = New System.Windows.Forms.Label()
        Me.btnEditRecipientList = New System.Windows.Forms.Button()
        Me.lstBoxMergeFields = New System.Windows.Forms.ListBox()
        Me.btnBrowseOrChoose = New System.Windows.Forms.Button()
        Me.lblSelectedTypeDetail = New System.Windows.Forms.Label()
        Me.lblSelectedTypeDesc = New System.Windows.Forms.Label()
        Me.rdbtnSelectOutlookContacts = New System.Windows.Forms.RadioButton()
        Me.rdbtnUseAnExistingList = New System.Windows.Forms.RadioButton()
        Me.lblRecipients = New System.Windows.Forms.Label()
        Me.DlgOpenDataFile = New System.Windows.Forms.OpenFileDialog()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GrpSelectRecipients.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(234, 402)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(155, 29)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(3, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(71, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "Add"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(82, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Close"
        '
        'GrpSelectRecipients
        '
        Me.GrpSelectRecipients.BackColor = System.Drawing.Color.Transparent
        Me.GrpSelectRecipients.Controls.Add(Me.lblSelectDataFieldtoAdd)
        Me.GrpSelectRecipients.Controls.Add(Me.lblDataDesc)
        Me.GrpSelectRecipients.Controls.Add(Me.btnEditRecipientList)
        Me.GrpSelectRecipients.Controls.Add(Me.lstBoxMergeFields)
        Me.GrpSelectRecipients.Controls.Add(Me.btnBrowseOrChoose)
        Me.GrpSelectRecipients.Controls.Add(Me.lblSelectedTypeDetail)
        Me.GrpSelectRecipients.Controls.Add(Me.lblSelectedTypeDesc)
        Me.GrpSelectRecipients.Controls.Add(Me.rdbtnSelectOutlookContacts)
        Me.GrpSelectRecipients.Controls.Add(Me.rdbtnUseAnExistingList)
        Me.GrpSelectRecipients.Controls.Add(Me.lblRecipients)
        Me.GrpSelectRecipients.Location = New System.Drawing.Point(6, 2)
        Me.GrpSelectRecipients.Name = "GrpSelectRecipients"
        Me.GrpSelectRecipients.Size = New System.Drawing.Size(388, 393)
        Me.GrpSelectRecipients.TabIndex = 156
        Me.GrpSelectRecipients.TabStop = False
        '
        'lblSelectDataFieldtoAdd
        '
        Me.lblSelectDataFieldtoAdd.Location = New System.Drawing.Point(6, 218)
        Me.lblSelectDataFieldtoAdd.Name = "lblSelectDataFieldtoAdd"
        Me.lblSelectDataFieldtoAdd.Size = New System.Drawing.Size(376, 26)
        Me.lblSelectDataFieldtoAdd.TabIndex = 160
        Me.lblSelectDataFieldtoAdd.Text = "Select the data field below to add to the document"
        '
        'lblDataDesc
        '
        Me.lblDataDesc.Location = New System.Drawing.Point(6, 153)
        Me.lblDataDesc.Name = "lblDataDesc"
        Me.lblDataDesc.Size = New System.Drawing.Size(377, 33)
        Me.lblDataDesc.TabIndex = 159
        '
        'btnEditRecipientList
        '
        Me.btnEditRecipientList.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnEditRecipientList.Enabled = False
        Me.btnEditRecipientList.FlatAppearance.BorderSize = 0
        Me.btnEditRecipientList.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEditRecipientList.ForeColor = System.Drawing.Color.Blue
        Me.btnEditRecipientList.Image = My.Resources.Resources.table_edit_icon
        Me.btnEditRecipientList.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btnEditRecipientList.Location = New System.Drawing.Point(193, 189)
        Me.btnEditRecipientList.Name = "btnEditRecipientList"
        Me.btnEditRecipientList.Size = New System.Drawing.Size(189, 23)
        Me.btnEditRecipientList.TabIndex = 158
        Me.btnEditRecipientList.Text = "Edit recipients list..."
        Me.btnEditRecipientList.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.btnEditRecipientList.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnEditRecipientList.UseVisualStyleBackColor = True
        '
        'lstBoxMergeFields
        '
        Me.lstBoxMergeFields.FormattingEnabled = True
        Me.lstBoxMergeFields.Location = New System.Drawing.Point(6, 247)
        Me.lstBoxMergeFields.Name = "lstBoxMergeFields"
        Me.lstBoxMergeFields.Size = New System.Drawing.Size(376, 134)
        Me.lstBoxMergeFields.TabIndex = 8
        '
        'btnBrowseOrChoose
        '
        Me.btnBrowseOrChoose.AutoSize = True
        Me.btnBrowseOrChoose.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnBrowseOrChoose.FlatAppearance.BorderSize = 0
        Me.btnBrowseOrChoose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBrowseOrChoose.ForeColor = System.Drawing.Color.Blue
        Me.btnBrowseOrChoose.Image = My.Resources.Resources.table_icon
        Me.btnBrowseOrChoose.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btnBrowseOrChoose.Location = New System.Drawing.Point(6, 189)
        Me.btnBrowseOrChoose.Name = "btnBrowseOrChoose"
        Me.btnBrowseOrChoose.Size = New System.Drawing.Size(181, 26)
        Me.btnBrowseOrChoose.TabIndex = 157
        Me.btnBrowseOrChoose.Text = "Browse"
        Me.btnBrowseOrChoose.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.btnBrowseOrChoose.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnBrowseOrChoose.UseVisualStyleBackColor = True
        '
        'lblSelectedTypeDetail
        '
        Me.lblSelectedTypeDetail.Location = New System.Drawing.Point(37, 120)
        Me.lblSelectedTypeDetail.Name = "lblSelectedTypeDetail"
        Me.lblSelectedTypeDetail.Size = New System.Drawing.Size(340, 29)
        Me.lblSelectedTypeDetail.TabIndex = 4
        Me.lblSelectedTypeDetail.Text = "Use names and addresses from a file or a database"
        '
        'lblSelectedTypeDesc
        '
        Me.lblSelectedTypeDesc.AutoSize = True
        Me.lblSelectedTypeDesc.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSelectedTypeDesc.Location = New System.Drawing.Point(6, 95)
        Me.lblSelectedTypeDesc.Name = "lblSelectedTypeDesc"
        Me.lblSelectedTypeDesc.Size = New System.Drawing.Size(145, 17)
        Me.lblSelectedTypeDesc.TabIndex = 3
        Me.lblSelectedTypeDesc.Text = "Use an existing list"
        '
        'rdbtnSelectOutlookContacts
        '
        Me.rdbtnSelectOutlookContacts.AutoSize = True
        Me.rdbtnSelectOutlookContacts.Location = New System.Drawing.Point(40, 68)
        Me.rdbtnSelectOutlookContacts.Name = "rdbtnSelectOutlookContacts"
        Me.rdbtnSelectOutlookContacts.Size = New System.Drawing.Size(162, 17)
        Me.rdbtnSelectOutlookContacts.TabIndex = 2
        Me.rdbtnSelectOutlookContacts.Text = "Select from Outlook contacts"
        Me.rdbtnSelectOutlookContacts.UseVisualStyleBackColor = True
        '
        'rdbtnUseAnExistingList
        '
        Me.rdbtnUseAnExistingList.AutoSize = True
        Me.rdbtnUseAnExistingList.Checked = True
        Me.rdbtnUseAnExistingList.Location = New System.Drawing.Point(40, 45)
        Me.rdbtnUseAnExistingList.Name = "rdbtnUseAnExistingList"
        Me.rdbtnUseAnExistingList.Size = New System.Drawing.Size(112, 17)
        Me.rdbtnUseAnExistingList.TabIndex = 1
        Me.rdbtnUseAnExistingList.TabStop = True
        Me.rdbtnUseAnExistingList.Text = "Use an existing list"
        Me.rdbtnUseAnExistingList.UseVisualStyleBackColor = True
        '
        'lblRecipients
        '
        Me.lblRecipients.AutoSize = True
        Me.lblRecipients.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRecipients.Location = New System.Drawing.Point(6, 16)
        Me.lblRecipients.Name = "lblRecipients"
        Me.lblRecipients.Size = New System.Drawing.Size(129, 17)
        Me.lblRecipients.TabIndex = 0
        Me.lblRecipients.Text = "Select recipients"
        '
        'DlgOpenDataFile
        '
        Me.DlgOpenDataFile.FileName = "OpenFileDialog1"
        '
        'dlgDynamicTextWizard
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(401, 443)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.GrpSelectRecipients)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgDynamicTextWizard"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Mail Merge"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.GrpSelectRecipients.ResumeLayout(False)
        Me.GrpSelectRecipients.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents GrpSelectRecipients As System.Windows.Forms.GroupBox
    Friend WithEvents lblDataDesc As System.Windows.Forms.Label
    Friend WithEvents btnEditRecipientList As System.Windows.Forms.Button
    Friend WithEvents lstBoxMergeFields As System.Windows.Forms.ListBox
    Friend WithEvents btnBrowseOrChoose As System.Windows.Forms.Button
    Friend WithEvents lblSelectedTypeDetail As System.Windows.Forms.Label
    Friend WithEvents lblSelectedTypeDesc As System.Windows.Forms.Label
    Friend WithEvents rdbtnSelectOutlookContacts As System.Windows.Forms.RadioButton
    Friend WithEvents rdbtnUseAnExistingList As System.Windows.Forms.RadioButton
    Friend WithEvents lblRecipients As System.Windows.Forms.Label
    Friend WithEvents DlgOpenDataFile As System.Windows.Forms.OpenFileDialog
    Friend WithEvents lblSelectDataFieldtoAdd As System.Windows.Forms.Label

End Class
