<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgTicketNumber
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
        Me.GrpNumberProperties = New System.Windows.Forms.GroupBox()
        Me.lblStartNumber = New System.Windows.Forms.Label()
        Me.lblIncrement = New System.Windows.Forms.Label()
        Me.lblPostfix = New System.Windows.Forms.Label()
        Me.lblNumberPattern = New System.Windows.Forms.Label()
        Me.lblPrefix = New System.Windows.Forms.Label()
        Me.txtStartNumber = New System.Windows.Forms.TextBox()
        Me.txtIncrement = New System.Windows.Forms.TextBox()
        Me.txtPostfix = New System.Windows.Forms.TextBox()
        Me.txtNumberPattern = New System.Windows.Forms.TextBox()
        Me.txtPrefix = New System.Windows.Forms.TextBox()
        Me.lblNoOfCopies = New System.Windows.Forms.Label()
        Me.NumberOfCopiesNumericUpDown = New System.Windows.Forms.NumericUpDown()
        Me.lblSampleText = New System.Windows.Forms.Label()
        Me.lblSampleDynamicText = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GrpNumberProperties.SuspendLayout()
        CType(Me.NumberOfCopiesNumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(92, 249)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 29)
        Me.TableLayoutPanel1.TabIndex = 1
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(3, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 15
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(76, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 16
        Me.Cancel_Button.Text = "Cancel"
        '
        'GrpNumberProperties
        '
        Me.GrpNumberProperties.Controls.Add(Me.lblStartNumber)
        Me.GrpNumberProperties.Controls.Add(Me.lblIncrement)
        Me.GrpNumberProperties.Controls.Add(Me.lblPostfix)
        Me.GrpNumberProperties.Controls.Add(Me.lblNumberPattern)
        Me.GrpNumberProperties.Controls.Add(Me.lblPrefix)
        Me.GrpNumberProperties.Controls.Add(Me.txtStartNumber)
        Me.GrpNumberProperties.Controls.Add(Me.txtIncrement)
        Me.GrpNumberProperties.Controls.Add(Me.txtPostfix)
        Me.GrpNumberProperties.Controls.Add(Me.txtNumberPattern)
        Me.GrpNumberProperties.Controls.Add(Me.txtPrefix)
        Me.GrpNumberProperties.Location = New System.Drawing.Point(12, 55)
        Me.GrpNumberProperties.Name = "GrpNumberProperties"
        Me.GrpNumberProperties.Size = New System.Drawing.Size(228, 155)
        Me.GrpNumberProperties.TabIndex = 1
        Me.GrpNumberProperties.TabStop = False
        '
        'lblStartNumber
        '
        Me.lblStartNumber.Location = New System.Drawing.Point(6, 98)
        Me.lblStartNumber.Name = "lblStartNumber"
        Me.lblStartNumber.Size = New System.Drawing.Size(96, 17)
        Me.lblStartNumber.TabIndex = 9
        Me.lblStartNumber.Text = "Start Number:"
        Me.lblStartNumber.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblIncrement
        '
        Me.lblIncrement.Location = New System.Drawing.Point(6, 124)
        Me.lblIncrement.Name = "lblIncrement"
        Me.lblIncrement.Size = New System.Drawing.Size(96, 17)
        Me.lblIncrement.TabIndex = 11
        Me.lblIncrement.Text = "Increment:"
        Me.lblIncrement.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblPostfix
        '
        Me.lblPostfix.Location = New System.Drawing.Point(6, 72)
        Me.lblPostfix.Name = "lblPostfix"
        Me.lblPostfix.Size = New System.Drawing.Size(96, 17)
        Me.lblPostfix.TabIndex = 7
        Me.lblPostfix.Text = "Postfix:"
        Me.lblPostfix.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblNumberPattern
        '
        Me.lblNumberPattern.Location = New System.Drawing.Point(6, 46)
        Me.lblNumberPattern.Name = "lblNumberPattern"
        Me.lblNumberPattern.Size = New System.Drawing.Size(96, 17)
        Me.lblNumberPattern.TabIndex = 5
        Me.lblNumberPattern.Text = "Number Pattern:"
        Me.lblNumberPattern.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblPrefix
        '
        Me.lblPrefix.Location = New System.Drawing.Point(6, 19)
        Me.lblPrefix.Name = "lblPrefix"
        Me.lblPrefix.Size = New System.Drawing.Size(95, 18)
        Me.lblPrefix.TabIndex = 3
        Me.lblPrefix.Text = "Prefix:"
        Me.lblPrefix.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtStartNumber
        '
        Me.txtStartNumber.Location = New System.Drawing.Point(108, 95)
        Me.txtStartNumber.MaxLength = 7
        Me.txtStartNumber.Name = "txtStartNumber"
        Me.txtStartNumber.Size = New System.Drawing.Size(62, 20)
        Me.txtStartNumber.TabIndex = 10
        Me.txtStartNumber.Text = "1"
        '
        'txtIncrement
        '
        Me.txtIncrement.Location = New System.Drawing.Point(108, 121)
        Me.txtIncrement.MaxLength = 6
        Me.txtIncrement.Name = "txtIncrement"
        Me.txtIncrement.Size = New System.Drawing.Size(62, 20)
        Me.txtIncrement.TabIndex = 12
        Me.txtIncrement.Text = "1"
        '
        'txtPostfix
        '
        Me.txtPostfix.Location = New System.Drawing.Point(108, 69)
        Me.txtPostfix.MaxLength = 255
        Me.txtPostfix.Name = "txtPostfix"
        Me.txtPostfix.Size = New System.Drawing.Size(109, 20)
        Me.txtPostfix.TabIndex = 8
        '
        'txtNumberPattern
        '
        Me.txtNumberPattern.Location = New System.Drawing.Point(108, 43)
        Me.txtNumberPattern.Name = "txtNumberPattern"
        Me.txtNumberPattern.PasswordChar = Global.Microsoft.VisualBasic.ChrW(35)
        Me.txtNumberPattern.ShortcutsEnabled = False
        Me.txtNumberPattern.Size = New System.Drawing.Size(62, 20)
        Me.txtNumberPattern.TabIndex = 6
        Me.txtNumberPattern.Text = "0000"
        '
        'txtPrefix
        '
        Me.txtPrefix.Location = New System.Drawing.Point(108, 17)
        Me.txtPrefix.MaxLength = 255
        Me.txtPrefix.Name = "txtPrefix"
        Me.txtPrefix.Size = New System.Drawing.Size(108, 20)
        Me.txtPrefix.TabIndex = 1
        '
        'lblNoOfCopies
        '
        Me.lblNoOfCopies.Location = New System.Drawing.Point(10, 219)
        Me.lblNoOfCopies.Name = "lblNoOfCopies"
        Me.lblNoOfCopies.Size = New System.Drawing.Size(104, 17)
        Me.lblNoOfCopies.TabIndex = 13
        Me.lblNoOfCopies.Text = "Number of copies:"
        Me.lblNoOfCopies.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'NumberOfCopiesNumericUpDown
        '
        Me.NumberOfCopiesNumericUpDown.Location = New System.Drawing.Point(120, 216)
        Me.NumberOfCopiesNumericUpDown.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumberOfCopiesNumericUpDown.Name = "NumberOfCopiesNumericUpDown"
        Me.NumberOfCopiesNumericUpDown.Size = New System.Drawing.Size(109, 20)
        Me.NumberOfCopiesNumericUpDown.TabIndex = 14
        Me.NumberOfCopiesNumericUpDown.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'lblSampleText
        '
        Me.lblSampleText.AutoSize = True
        Me.lblSampleText.Location = New System.Drawing.Point(12, 9)
        Me.lblSampleText.Name = "lblSampleText"
        Me.lblSampleText.Size = New System.Drawing.Size(66, 13)
        Me.lblSampleText.TabIndex = 0
        Me.lblSampleText.Text = "Sample Text"
        '
        'lblSampleDynamicText
        '
        Me.lblSampleDynamicText.BackColor = System.Drawing.Color.White
        Me.lblSampleDynamicText.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSampleDynamicText.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSampleDynamicText.Location = New System.Drawing.Point(15, 28)
        Me.lblSampleDynamicText.Name = "lblSampleDynamicText"
        Me.lblSampleDynamicText.Size = New System.Drawing.Size(223, 24)
        Me.lblSampleDynamicText.TabIndex = 1
        '
        'dlgTicketNumber
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(250, 290)
        Me.Controls.Add(Me.lblSampleDynamicText)
        Me.Controls.Add(Me.lblSampleText)
        Me.Controls.Add(Me.NumberOfCopiesNumericUpDown)
        Me.Controls.Add(Me.lblNoOfCopies)
        Me.Controls.Add(Me.GrpNumberProperties)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgTicketNumber"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Ticket Number"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.GrpNumberProperties.ResumeLayout(False)
        Me.GrpNumberProperties.PerformLayout()
        CType(Me.NumberOfCopiesNumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents GrpNumberProperties As System.Windows.Forms.GroupBox
    Friend WithEvents lblStartNumber As System.Windows.Forms.Label
    Friend WithEvents lblIncrement As System.Windows.Forms.Label
    Friend WithEvents lblPostfix As System.Windows.Forms.Label
    Friend WithEvents lblNumberPattern As System.Windows.Forms.Label
    Friend WithEvents lblPrefix As System.Windows.Forms.Label
    Friend WithEvents txtStartNumber As System.Windows.Forms.TextBox
    Friend WithEvents txtIncrement As System.Windows.Forms.TextBox
    Friend WithEvents txtPostfix As System.Windows.Forms.TextBox
    Friend WithEvents txtNumberPattern As System.Windows.Forms.TextBox
    Friend WithEvents txtPrefix As System.Windows.Forms.TextBox
    Friend WithEvents lblNoOfCopies As System.Windows.Forms.Label
    Friend WithEvents NumberOfCopiesNumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblSampleText As System.Windows.Forms.Label
    Friend WithEvents lblSampleDynamicText As System.Windows.Forms.Label

End Class
