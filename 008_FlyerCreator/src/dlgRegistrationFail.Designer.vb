<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgRegistrationFail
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
        Me.lblRegFailMessage = New System.Windows.Forms.Label()
        Me.LinklblRegLink = New System.Windows.Forms.LinkLabel()
        Me.LinklblSalesEmail = New System.Windows.Forms.LinkLabel()
        Me.lblSendMailSrNo = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 79.16666!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(12, 96)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(480, 29)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(206, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        '
        'lblRegFailMessage
        '
        Me.lblRegFailMessage.AutoSize = True
        Me.lblRegFailMessage.Location = New System.Drawing.Point(12, 9)
        Me.lblRegFailMessage.Name = "lblRegFailMessage"
        Me.lblRegFailMessage.Size = New System.Drawing.Size(0, 13)
        Me.lblRegFailMessage.TabIndex = 1
        '
        'LinklblRegLink
        '
        Me.LinklblRegLink.AutoSize = True
        Me.LinklblRegLink.Location = New System.Drawing.Point(24, 70)
        Me.LinklblRegLink.Name = "LinklblRegLink"
        Me.LinklblRegLink.Size = New System.Drawing.Size(170, 13)
        Me.LinklblRegLink.TabIndex = 2
        Me.LinklblRegLink.TabStop = True
        Me.LinklblRegLink.Text = "http://www.registration.example/reg/"
        '
        'LinklblSalesEmail
        '
        Me.LinklblSalesEmail.AutoSize = True
        Me.LinklblSalesEmail.Location = New System.Drawing.Point(358, 70)
        Me.LinklblSalesEmail.Name = "LinklblSalesEmail"
        Me.LinklblSalesEmail.Size = New System.Drawing.Size(109, 13)
        Me.LinklblSalesEmail.TabIndex = 3
        Me.LinklblSalesEmail.TabStop = True
        Me.LinklblSalesEmail.Text = "sales@vendor.example"
        '
        'lblSendMailSrNo
        '
        Me.lblSendMailSrNo.AutoSize = True
        Me.lblSendMailSrNo.Location = New System.Drawing.Point(200, 70)
        Me.lblSendMailSrNo.Name = "lblSendMailSrNo"
        Me.lblSendMailSrNo.Size = New System.Drawing.Size(152, 13)
        Me.lblSendMailSrNo.TabIndex = 4
        Me.lblSendMailSrNo.Text = "OR email the Serial Number to "
        '
        'dlgRegistrationFail
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(504, 137)
        Me.Controls.Add(Me.lblSendMailSrNo)
        Me.Controls.Add(Me.LinklblSalesEmail)
        Me.Controls.Add(Me.LinklblRegLink)
        Me.Controls.Add(Me.lblRegFailMessage)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgRegistrationFail"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Dialog1"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents lblRegFailMessage As System.Windows.Forms.Label
    Friend WithEvents LinklblRegLink As System.Windows.Forms.LinkLabel
    Friend WithEvents LinklblSalesEmail As System.Windows.Forms.LinkLabel
    Friend WithEvents lblSendMailSrNo As System.Windows.Forms.Label

End Class
