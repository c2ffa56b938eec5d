<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBarcode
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBarcode))
        Me.btnPreview = New System.Windows.Forms.Button()
        Me.btnApply = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.OptQRCodes = New System.Windows.Forms.RadioButton()
        Me.optsimpleBarcodes = New System.Windows.Forms.RadioButton()
        Me.optMsTag = New System.Windows.Forms.RadioButton()
        Me.fraMsTag = New System.Windows.Forms.GroupBox()
        Me.cboTagSize = New System.Windows.Forms.ComboBox()
        Me.btnConfiguration = New System.Windows.Forms.Button()
        Me.chkEndDate = New System.Windows.Forms.CheckBox()
        Me.lblInput = New System.Windows.Forms.Label()
        Me.txtInput = New System.Windows.Forms.TextBox()
        Me.txtTitle = New System.Windows.Forms.TextBox()
        Me.cboTagType = New System.Windows.Forms.ComboBox()
        Me.dtEndDate = New System.Windows.Forms.DateTimePicker()
        Me.dtStartDate = New System.Windows.Forms.DateTimePicker()
        Me.lblSize = New System.Windows.Forms.Label()
        Me.lblEndDate = New System.Windows.Forms.Label()
        Me.lblStartDate = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblTagTitle = New System.Windows.Forms.Label()
        Me.lblExp = New System.Windows.Forms.Label()
        Me.fraBarcode = New System.Windows.Forms.GroupBox()
        Me.cboSize = New System.Windows.Forms.ComboBox()
        Me.lblBarSize = New System.Windows.Forms.Label()
        Me.txtText = New System.Windows.Forms.TextBox()
        Me.lblText = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.picResult = New System.Windows.Forms.PictureBox()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.fraMsTag.SuspendLayout()
        Me.fraBarcode.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.picResult, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnPreview
        '
        Me.btnPreview.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPreview.Location = New System.Drawing.Point(477, 168)
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.Size = New System.Drawing.Size(86, 23)
        Me.btnPreview.TabIndex = 2
        Me.btnPreview.Text = "Preview"
        Me.btnPreview.UseVisualStyleBackColor = True
        '
        'btnApply
        '
        Me.btnApply.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnApply.Location = New System.Drawing.Point(432, 437)
        Me.btnApply.Name = "btnApply"
        Me.btnApply.Size = New System.Drawing.Size(75, 23)
        Me.btnApply.TabIndex = 3
        Me.btnApply.Text = "Apply"
        Me.btnApply.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Location = New System.Drawing.Point(513, 437)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 4
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.Controls.Add(Me.GroupBox1)
        Me.GroupBox3.Controls.Add(Me.fraMsTag)
        Me.GroupBox3.Controls.Add(Me.fraBarcode)
        Me.GroupBox3.Location = New System.Drawing.Point(7, 1)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(581, 264)
        Me.GroupBox3.TabIndex = 5
        Me.GroupBox3.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.BackColor = System.Drawing.Color.AliceBlue
        Me.GroupBox1.Controls.Add(Me.OptQRCodes)
        Me.GroupBox1.Controls.Add(Me.optsimpleBarcodes)
        Me.GroupBox1.Controls.Add(Me.optMsTag)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 11)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(569, 54)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        '
        'OptQRCodes
        '
        Me.OptQRCodes.Image = CType(resources.GetObject("OptQRCodes.Image"), System.Drawing.Image)
        Me.OptQRCodes.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.OptQRCodes.Location = New System.Drawing.Point(243, 19)
        Me.OptQRCodes.Name = "OptQRCodes"
        Me.OptQRCodes.Size = New System.Drawing.Size(145, 30)
        Me.OptQRCodes.TabIndex = 1
        Me.OptQRCodes.Text = "QR Codes"
        Me.OptQRCodes.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.OptQRCodes.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.OptQRCodes.UseVisualStyleBackColor = True
        '
        'optsimpleBarcodes
        '
        Me.optsimpleBarcodes.Checked = True
        Me.optsimpleBarcodes.Image = CType(resources.GetObject("optsimpleBarcodes.Image"), System.Drawing.Image)
        Me.optsimpleBarcodes.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.optsimpleBarcodes.Location = New System.Drawing.Point(36, 19)
        Me.optsimpleBarcodes.Name = "optsimpleBarcodes"
        Me.optsimpleBarcodes.Size = New System.Drawing.Size(178, 30)
        Me.optsimpleBarcodes.TabIndex = 0
        Me.optsimpleBarcodes.TabStop = True
        Me.optsimpleBarcodes.Text = "Simple Barcodes"
        Me.optsimpleBarcodes.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.optsimpleBarcodes.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.optsimpleBarcodes.UseVisualStyleBackColor = True
        '
        'optMsTag
        '
        Me.optMsTag.Image = CType(resources.GetObject("optMsTag.Image"), System.Drawing.Image)
        Me.optMsTag.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.optMsTag.Location = New System.Drawing.Point(394, 19)
        Me.optMsTag.Name = "optMsTag"
        Me.optMsTag.Size = New System.Drawing.Size(169, 30)
        Me.optMsTag.TabIndex = 2
        Me.optMsTag.Text = "Microsoft Tag"
        Me.optMsTag.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.optMsTag.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.optMsTag.UseVisualStyleBackColor = True
        '
        'fraMsTag
        '
        Me.fraMsTag.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.fraMsTag.Controls.Add(Me.cboTagSize)
        Me.fraMsTag.Controls.Add(Me.btnConfiguration)
        Me.fraMsTag.Controls.Add(Me.chkEndDate)
        Me.fraMsTag.Controls.Add(Me.lblInput)
        Me.fraMsTag.Controls.Add(Me.txtInput)
        Me.fraMsTag.Controls.Add(Me.txtTitle)
        Me.fraMsTag.Controls.Add(Me.cboTagType)
        Me.fraMsTag.Controls.Add(Me.btnPreview)
        Me.fraMsTag.Controls.Add(Me.dtEndDate)
        Me.fraMsTag.Controls.Add(Me.dtStartDate)
        Me.fraMsTag.Controls.Add(Me.lblSize)
        Me.fraMsTag.Controls.Add(Me.lblEndDate)
        Me.fraMsTag.Controls.Add(Me.lblStartDate)
        Me.fraMsTag.Controls.Add(Me.Label4)
        Me.fraMsTag.Controls.Add(Me.lblTagTitle)
        Me.fraMsTag.Controls.Add(Me.lblExp)
        Me.fraMsTag.Location = New System.Drawing.Point(6, 62)
        Me.fraMsTag.Name = "fraMsTag"
        Me.fraMsTag.Size = New System.Drawing.Size(569, 196)
        Me.fraMsTag.TabIndex = 7
        Me.fraMsTag.TabStop = False
        '
        'cboTagSize
        '
        Me.cboTagSize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTagSize.FormattingEnabled = True
        Me.cboTagSize.Items.AddRange(New Object() {"0.75", "1.0", "1.25", "1.50", "1.75", "2.0"})
        Me.cboTagSize.Location = New System.Drawing.Point(122, 170)
        Me.cboTagSize.Name = "cboTagSize"
        Me.cboTagSize.Size = New System.Drawing.Size(99, 21)
        Me.cboTagSize.TabIndex = 21
        '
        'btnConfiguration
        '
        Me.btnConfiguration.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnConfiguration.Location = New System.Drawing.Point(477, 144)
        Me.btnConfiguration.Name = "btnConfiguration"
        Me.btnConfiguration.Size = New System.Drawing.Size(86, 23)
        Me.btnConfiguration.TabIndex = 20
        Me.btnConfiguration.Text = "Configuration "
        Me.btnConfiguration.UseVisualStyleBackColor = True
        '
        'chkEndDate
        '
        Me.chkEndDate.AutoSize = True
        Me.chkEndDate.Location = New System.Drawing.Point(437, 148)
        Me.chkEndDate.Name = "chkEndDate"
        Me.chkEndDate.Size = New System.Drawing.Size(15, 14)
        Me.chkEndDate.TabIndex = 6
        Me.chkEndDate.UseVisualStyleBackColor = True
        '
        'lblInput
        '
        Me.lblInput.Location = New System.Drawing.Point(17, 99)
        Me.lblInput.Name = "lblInput"
        Me.lblInput.Size = New System.Drawing.Size(98, 17)
        Me.lblInput.TabIndex = 17
        Me.lblInput.Text = "Tag Text :"
        Me.lblInput.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtInput
        '
        Me.txtInput.Location = New System.Drawing.Point(121, 96)
        Me.txtInput.MaxLength = 80
        Me.txtInput.Name = "txtInput"
        Me.txtInput.Size = New System.Drawing.Size(331, 20)
        Me.txtInput.TabIndex = 5
        '
        'txtTitle
        '
        Me.txtTitle.Location = New System.Drawing.Point(121, 120)
        Me.txtTitle.MaxLength = 80
        Me.txtTitle.Name = "txtTitle"
        Me.txtTitle.Size = New System.Drawing.Size(331, 20)
        Me.txtTitle.TabIndex = 3
        '
        'cboTagType
        '
        Me.cboTagType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTagType.FormattingEnabled = True
        Me.cboTagType.Items.AddRange(New Object() {"URL", "Free Text", "Dialer"})
        Me.cboTagType.Location = New System.Drawing.Point(359, 266)
        Me.cboTagType.Name = "cboTagType"
        Me.cboTagType.Size = New System.Drawing.Size(114, 21)
        Me.cboTagType.TabIndex = 4
        '
        'dtEndDate
        '
        Me.dtEndDate.Enabled = False
        Me.dtEndDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtEndDate.Location = New System.Drawing.Point(331, 145)
        Me.dtEndDate.Name = "dtEndDate"
        Me.dtEndDate.Size = New System.Drawing.Size(100, 20)
        Me.dtEndDate.TabIndex = 7
        Me.dtEndDate.Value = New Date(2011, 3, 28, 11, 5, 28, 0)
        '
        'dtStartDate
        '
        Me.dtStartDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtStartDate.Location = New System.Drawing.Point(121, 144)
        Me.dtStartDate.Name = "dtStartDate"
        Me.dtStartDate.Size = New System.Drawing.Size(100, 20)
        Me.dtStartDate.TabIndex = 6
        Me.dtStartDate.Value = New Date(2011, 3, 28, 11, 5, 28, 0)
        '
        'lblSize
        '
        Me.lblSize.Location = New System.Drawing.Point(40, 171)
        Me.lblSize.Name = "lblSize"
        Me.lblSize.Size = New System.Drawing.Size(75, 18)
        Me.lblSize.TabIndex = 10
        Me.lblSize.Text = "Size :"
        Me.lblSize.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblEndDate
        '
        Me.lblEndDate.Location = New System.Drawing.Point(227, 149)
        Me.lblEndDate.Name = "lblEndDate"
        Me.lblEndDate.Size = New System.Drawing.Size(98, 13)
        Me.lblEndDate.TabIndex = 3
        Me.lblEndDate.Text = "End Date : "
        Me.lblEndDate.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblStartDate
        '
        Me.lblStartDate.Location = New System.Drawing.Point(12, 147)
        Me.lblStartDate.Name = "lblStartDate"
        Me.lblStartDate.Size = New System.Drawing.Size(103, 18)
        Me.lblStartDate.TabIndex = 2
        Me.lblStartDate.Text = "Start Date :"
        Me.lblStartDate.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(281, 270)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(59, 13)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "Tag Type :"
        '
        'lblTagTitle
        '
        Me.lblTagTitle.Location = New System.Drawing.Point(15, 123)
        Me.lblTagTitle.Name = "lblTagTitle"
        Me.lblTagTitle.Size = New System.Drawing.Size(100, 17)
        Me.lblTagTitle.TabIndex = 0
        Me.lblTagTitle.Text = "Tag Title : "
        Me.lblTagTitle.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblExp
        '
        Me.lblExp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExp.Location = New System.Drawing.Point(4, 10)
        Me.lblExp.Name = "lblExp"
        Me.lblExp.Size = New System.Drawing.Size(565, 89)
        Me.lblExp.TabIndex = 19
        Me.lblExp.Text = resources.GetString("lblExp.Text")
        '
        'fraBarcode
        '
        Me.fraBarcode.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.fraBarcode.BackColor = System.Drawing.Color.Transparent
        Me.fraBarcode.Controls.Add(Me.cboSize)
        Me.fraBarcode.Controls.Add(Me.lblBarSize)
        Me.fraBarcode.Controls.Add(Me.txtText)
        Me.fraBarcode.Controls.Add(Me.lblText)
        Me.fraBarcode.Location = New System.Drawing.Point(4, 62)
        Me.fraBarcode.Name = "fraBarcode"
        Me.fraBarcode.Size = New System.Drawing.Size(571, 196)
        Me.fraBarcode.TabIndex = 6
        Me.fraBarcode.TabStop = False
        '
        'cboSize
        '
        Me.cboSize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSize.FormattingEnabled = True
        Me.cboSize.Location = New System.Drawing.Point(91, 41)
        Me.cboSize.Name = "cboSize"
        Me.cboSize.Size = New System.Drawing.Size(114, 21)
        Me.cboSize.TabIndex = 4
        '
        'lblBarSize
        '
        Me.lblBarSize.Location = New System.Drawing.Point(21, 44)
        Me.lblBarSize.Name = "lblBarSize"
        Me.lblBarSize.Size = New System.Drawing.Size(64, 18)
        Me.lblBarSize.TabIndex = 8
        Me.lblBarSize.Text = "Size"
        Me.lblBarSize.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtText
        '
        Me.txtText.Location = New System.Drawing.Point(91, 15)
        Me.txtText.MaxLength = 200
        Me.txtText.Name = "txtText"
        Me.txtText.Size = New System.Drawing.Size(436, 20)
        Me.txtText.TabIndex = 3
        '
        'lblText
        '
        Me.lblText.Location = New System.Drawing.Point(19, 18)
        Me.lblText.Name = "lblText"
        Me.lblText.Size = New System.Drawing.Size(66, 17)
        Me.lblText.TabIndex = 6
        Me.lblText.Text = "Text"
        Me.lblText.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Panel1
        '
        Me.Panel1.AutoScroll = True
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.picResult)
        Me.Panel1.Location = New System.Drawing.Point(7, 271)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(581, 160)
        Me.Panel1.TabIndex = 6
        '
        'picResult
        '
        Me.picResult.Location = New System.Drawing.Point(4, 8)
        Me.picResult.Name = "picResult"
        Me.picResult.Size = New System.Drawing.Size(101, 90)
        Me.picResult.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picResult.TabIndex = 1
        Me.picResult.TabStop = False
        '
        'frmBarcode
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(594, 472)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnApply)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmBarcode"
        Me.ShowInTaskbar = False
        Me.Text = "Add Barcode"
        Me.TopMost = True
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.fraMsTag.ResumeLayout(False)
        Me.fraMsTag.PerformLayout()
        Me.fraBarcode.ResumeLayout(False)
        Me.fraBarcode.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.picResult, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnPreview As System.Windows.Forms.Button
    Friend WithEvents btnApply As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents OptQRCodes As System.Windows.Forms.RadioButton
    Friend WithEvents optsimpleBarcodes As System.Windows.Forms.RadioButton
    Friend WithEvents optMsTag As System.Windows.Forms.RadioButton
    Friend WithEvents fraMsTag As System.Windows.Forms.GroupBox
    Friend WithEvents fraBarcode As System.Windows.Forms.GroupBox
    Friend WithEvents cboSize As System.Windows.Forms.ComboBox
    Friend WithEvents lblBarSize As System.Windows.Forms.Label
    Friend WithEvents txtText As System.Windows.Forms.TextBox
    Friend WithEvents lblText As System.Windows.Forms.Label
    Friend WithEvents lblInput As System.Windows.Forms.Label
    Friend WithEvents txtInput As System.Windows.Forms.TextBox
    Friend WithEvents txtTitle As System.Windows.Forms.TextBox
    Friend WithEvents cboTagType As System.Windows.Forms.ComboBox
    Friend WithEvents dtEndDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtStartDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblSize As System.Windows.Forms.Label
    Friend WithEvents lblEndDate As System.Windows.Forms.Label
    Friend WithEvents lblStartDate As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblTagTitle As System.Windows.Forms.Label
    Friend WithEvents chkEndDate As System.Windows.Forms.CheckBox
    Friend WithEvents lblExp As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents picResult As System.Windows.Forms.PictureBox
    Friend WithEvents btnConfiguration As System.Windows.Forms.Button
    Friend WithEvents cboTagSize As System.Windows.Forms.ComboBox

End Class
