<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTemplateConvertor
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTemplateConvertor))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.optFile = New System.Windows.Forms.RadioButton
        Me.optDirectory = New System.Windows.Forms.RadioButton
        Me.lblNewTemplatePath = New System.Windows.Forms.Label
        Me.cmdBrowseSource = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtSourceTemplate = New System.Windows.Forms.TextBox
        Me.cmdConvertor = New System.Windows.Forms.Button
        Me.lblLoading = New System.Windows.Forms.Label
        Me.picProgressLoading = New System.Windows.Forms.PictureBox
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.GroupBox1.SuspendLayout()
        CType(Me.picProgressLoading, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.lblLoading)
        Me.GroupBox1.Controls.Add(Me.picProgressLoading)
        Me.GroupBox1.Controls.Add(Me.lblNewTemplatePath)
        Me.GroupBox1.Controls.Add(Me.cmdBrowseSource)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.optFile)
        Me.GroupBox1.Controls.Add(Me.optDirectory)
        Me.GroupBox1.Controls.Add(Me.txtSourceTemplate)
        Me.GroupBox1.Location = New System.Drawing.Point(5, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(434, 114)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Template Information"
        '
        'optFile
        '
        Me.optFile.AutoSize = True
        Me.optFile.Checked = True
        Me.optFile.Location = New System.Drawing.Point(315, 19)
        Me.optFile.Name = "optFile"
        Me.optFile.Size = New System.Drawing.Size(41, 17)
        Me.optFile.TabIndex = 5
        Me.optFile.TabStop = True
        Me.optFile.Text = "File"
        Me.optFile.UseVisualStyleBackColor = True
        '
        'optDirectory
        '
        Me.optDirectory.AutoSize = True
        Me.optDirectory.Location = New System.Drawing.Point(242, 19)
        Me.optDirectory.Name = "optDirectory"
        Me.optDirectory.Size = New System.Drawing.Size(67, 17)
        Me.optDirectory.TabIndex = 4
        Me.optDirectory.Text = "Directory"
        Me.optDirectory.UseVisualStyleBackColor = True
        '
        'lblNewTemplatePath
        '
        Me.lblNewTemplatePath.AutoEllipsis = True
        Me.lblNewTemplatePath.ForeColor = System.Drawing.Color.Red
        Me.lblNewTemplatePath.Location = New System.Drawing.Point(19, 63)
        Me.lblNewTemplatePath.Name = "lblNewTemplatePath"
        Me.lblNewTemplatePath.Size = New System.Drawing.Size(406, 47)
        Me.lblNewTemplatePath.TabIndex = 3
        Me.lblNewTemplatePath.Visible = False
        '
        'cmdBrowseSource
        '
        Me.cmdBrowseSource.Location = New System.Drawing.Point(362, 33)
        Me.cmdBrowseSource.Name = "cmdBrowseSource"
        Me.cmdBrowseSource.Size = New System.Drawing.Size(64, 20)
        Me.cmdBrowseSource.TabIndex = 2
        Me.cmdBrowseSource.Text = "Browse"
        Me.cmdBrowseSource.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 40)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(47, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Source :"
        '
        'txtSourceTemplate
        '
        Me.txtSourceTemplate.Location = New System.Drawing.Point(62, 19)
        Me.txtSourceTemplate.Multiline = True
        Me.txtSourceTemplate.Name = "txtSourceTemplate"
        Me.txtSourceTemplate.Size = New System.Drawing.Size(294, 41)
        Me.txtSourceTemplate.TabIndex = 0
        '
        'cmdConvertor
        '
        Me.cmdConvertor.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdConvertor.Location = New System.Drawing.Point(285, 132)
        Me.cmdConvertor.Name = "cmdConvertor"
        Me.cmdConvertor.Size = New System.Drawing.Size(154, 35)
        Me.cmdConvertor.TabIndex = 1
        Me.cmdConvertor.Text = "Convert Template"
        Me.cmdConvertor.UseVisualStyleBackColor = True
        '
        'lblLoading
        '
        Me.lblLoading.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblLoading.AutoSize = True
        Me.lblLoading.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblLoading.Location = New System.Drawing.Point(102, 88)
        Me.lblLoading.Name = "lblLoading"
        Me.lblLoading.Size = New System.Drawing.Size(131, 13)
        Me.lblLoading.TabIndex = 60
        Me.lblLoading.Text = "Processing Please Wait...."
        Me.lblLoading.Visible = False
        '
        'picProgressLoading
        '
        Me.picProgressLoading.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.picProgressLoading.Image = CType(resources.GetObject("picProgressLoading.Image"), System.Drawing.Image)
        Me.picProgressLoading.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.picProgressLoading.Location = New System.Drawing.Point(62, 66)
        Me.picProgressLoading.Name = "picProgressLoading"
        Me.picProgressLoading.Size = New System.Drawing.Size(262, 19)
        Me.picProgressLoading.TabIndex = 59
        Me.picProgressLoading.TabStop = False
        Me.picProgressLoading.Visible = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'frmTemplateConvertor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(442, 179)
        Me.Controls.Add(Me.cmdConvertor)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmTemplateConvertor"
        Me.ShowInTaskbar = False
        Me.Text = "Easy Flyer Creator Template Convertor"
        Me.TopMost = True
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.picProgressLoading, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdBrowseSource As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtSourceTemplate As System.Windows.Forms.TextBox
    Friend WithEvents cmdConvertor As System.Windows.Forms.Button
    Friend WithEvents lblLoading As System.Windows.Forms.Label
    Friend WithEvents picProgressLoading As System.Windows.Forms.PictureBox
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents lblNewTemplatePath As System.Windows.Forms.Label
    Friend WithEvents optDirectory As System.Windows.Forms.RadioButton
    Friend WithEvents optFile As System.Windows.Forms.RadioButton
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
End Class
