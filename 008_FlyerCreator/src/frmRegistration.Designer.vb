<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRegistration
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRegistration))
        Me.lblHD = New System.Windows.Forms.Label()
        Me.lblHDSerial = New System.Windows.Forms.Label()
        Me.Register = New System.Windows.Forms.Button()
        Me.txtLicenseNumber = New System.Windows.Forms.TextBox()
        Me.txtSerialNumber = New System.Windows.Forms.TextBox()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnCopy = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.txtCompany = New System.Windows.Forms.TextBox()
        Me.txtEmail = New System.Windows.Forms.TextBox()
        Me.txtLastName = New System.Windows.Forms.TextBox()
        Me.txtFirstname = New System.Windows.Forms.TextBox()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.grbEfcRegistration = New System.Windows.Forms.GroupBox()
        Me.CmbCountry = New System.Windows.Forms.ComboBox()
        Me.CmbState = New System.Windows.Forms.ComboBox()
        Me.lblSendMailSrNo = New System.Windows.Forms.Label()
        Me.LinklblSalesEmail = New System.Windows.Forms.LinkLabel()
        Me.LinklblRegLink = New System.Windows.Forms.LinkLabel()
        Me.LinklblPolicy = New System.Windows.Forms.LinkLabel()
        Me.lblEnterInformation = New System.Windows.Forms.Label()
        Me.lblVisitRegLink = New System.Windows.Forms.Label()
        Me.btnBuyNow = New System.Windows.Forms.Button()
        Me.txtZip = New System.Windows.Forms.TextBox()
        Me.txtCity = New System.Windows.Forms.TextBox()
        Me.lblCountry = New System.Windows.Forms.Label()
        Me.lblZip = New System.Windows.Forms.Label()
        Me.lblState = New System.Windows.Forms.Label()
        Me.lblCity = New System.Windows.Forms.Label()
        Me.txtAddress = New System.Windows.Forms.TextBox()
        Me.txtPhone = New System.Windows.Forms.TextBox()
        Me.lblPhone = New System.Windows.Forms.Label()
        Me.lblLicenseNumber = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lblAddress = New System.Windows.Forms.Label()
        Me.lblCompanyName = New System.Windows.Forms.Label()
        Me.lblEmail = New System.Windows.Forms.Label()
        Me.lblLastName = New System.Windows.Forms.Label()
        Me.lblFirstName = New System.Windows.Forms.Label()
        Me.lblSerialNumber = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.lblBuyNowHint = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.lblRequiredFieldsHint = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.grbEfcRegistration.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblHD
        '
        Me.lblHD.AutoSize = True
        Me.lblHD.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHD.Location = New System.Drawing.Point(7, 133)
        Me.lblHD.Name = "lblHD"
        Me.lblHD.Size = New System.Drawing.Size(0, 13)
        Me.lblHD.TabIndex = 21
        Me.lblHD.Visible = False
        '
        'lblHDSerial
        '
        Me.lblHDSerial.AutoSize = True
        Me.lblHDSerial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHDSerial.Location = New System.Drawing.Point(24, 189)
        Me.lblHDSerial.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblHDSerial.Name = "lblHDSerial"
        Me.lblHDSerial.Size = New System.Drawing.Size(0, 13)
        Me.lblHDSerial.TabIndex = 24
        '
        'Register
        '
        Me.Register.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Register.Location = New System.Drawing.Point(458, 409)
        Me.Register.Name = "Register"
        Me.Register.Size = New System.Drawing.Size(79, 31)
        Me.Register.TabIndex = 33
        Me.Register.Text = "Register"
        Me.Register.UseVisualStyleBackColor = True
        '
        'txtLicenseNumber
        '
        Me.txtLicenseNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLicenseNumber.Location = New System.Drawing.Point(195, 230)
        Me.txtLicenseNumber.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtLicenseNumber.Name = "txtLicenseNumber"
        Me.txtLicenseNumber.Size = New System.Drawing.Size(325, 20)
        Me.txtLicenseNumber.TabIndex = 22
        '
        'txtSerialNumber
        '
        Me.txtSerialNumber.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtSerialNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSerialNumber.Location = New System.Drawing.Point(95, 260)
        Me.txtSerialNumber.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtSerialNumber.Name = "txtSerialNumber"
        Me.txtSerialNumber.ReadOnly = True
        Me.txtSerialNumber.Size = New System.Drawing.Size(425, 20)
        Me.txtSerialNumber.TabIndex = 25
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.Location = New System.Drawing.Point(543, 409)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(79, 31)
        Me.btnCancel.TabIndex = 34
        Me.btnCancel.Text = "&Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnCopy
        '
        Me.btnCopy.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCopy.Location = New System.Drawing.Point(527, 258)
        Me.btnCopy.Name = "btnCopy"
        Me.btnCopy.Size = New System.Drawing.Size(65, 22)
        Me.btnCopy.TabIndex = 26
        Me.btnCopy.Text = "&Copy"
        Me.btnCopy.UseVisualStyleBackColor = True
        '
        'txtCompany
        '
        Me.txtCompany.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCompany.Location = New System.Drawing.Point(95, 104)
        Me.txtCompany.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtCompany.Name = "txtCompany"
        Me.txtCompany.Size = New System.Drawing.Size(379, 20)
        Me.txtCompany.TabIndex = 9
        Me.ToolTip1.SetToolTip(Me.txtCompany, "Enter Company")
        '
        'txtEmail
        '
        Me.txtEmail.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmail.Location = New System.Drawing.Point(95, 74)
        Me.txtEmail.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(200, 20)
        Me.txtEmail.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.txtEmail, "Enter Email")
        '
        'txtLastName
        '
        Me.txtLastName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLastName.Location = New System.Drawing.Point(392, 47)
        Me.txtLastName.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtLastName.Name = "txtLastName"
        Me.txtLastName.Size = New System.Drawing.Size(200, 20)
        Me.txtLastName.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.txtLastName, "Enter Last Name")
        '
        'txtFirstname
        '
        Me.txtFirstname.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFirstname.Location = New System.Drawing.Point(95, 46)
        Me.txtFirstname.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtFirstname.Name = "txtFirstname"
        Me.txtFirstname.Size = New System.Drawing.Size(200, 20)
        Me.txtFirstname.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.txtFirstname, "Enter First Name" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        '
        'btnHelp
        '
        Me.btnHelp.BackgroundImage = CType(resources.GetObject("btnHelp.BackgroundImage"), System.Drawing.Image)
        Me.btnHelp.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnHelp.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHelp.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnHelp.Location = New System.Drawing.Point(404, 409)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(48, 31)
        Me.btnHelp.TabIndex = 35
        Me.btnHelp.UseVisualStyleBackColor = True
        '
        'grbEfcRegistration
        '
        Me.grbEfcRegistration.Controls.Add(Me.CmbCountry)
        Me.grbEfcRegistration.Controls.Add(Me.CmbState)
        Me.grbEfcRegistration.Controls.Add(Me.lblSendMailSrNo)
        Me.grbEfcRegistration.Controls.Add(Me.LinklblSalesEmail)
        Me.grbEfcRegistration.Controls.Add(Me.LinklblRegLink)
        Me.grbEfcRegistration.Controls.Add(Me.LinklblPolicy)
        Me.grbEfcRegistration.Controls.Add(Me.lblEnterInformation)
        Me.grbEfcRegistration.Controls.Add(Me.lblVisitRegLink)
        Me.grbEfcRegistration.Controls.Add(Me.btnBuyNow)
        Me.grbEfcRegistration.Controls.Add(Me.txtZip)
        Me.grbEfcRegistration.Controls.Add(Me.txtCity)
        Me.grbEfcRegistration.Controls.Add(Me.lblCountry)
        Me.grbEfcRegistration.Controls.Add(Me.lblZip)
        Me.grbEfcRegistration.Controls.Add(Me.lblState)
        Me.grbEfcRegistration.Controls.Add(Me.lblCity)
        Me.grbEfcRegistration.Controls.Add(Me.txtAddress)
        Me.grbEfcRegistration.Controls.Add(Me.txtPhone)
        Me.grbEfcRegistration.Controls.Add(Me.lblPhone)
        Me.grbEfcRegistration.Controls.Add(Me.lblLicenseNumber)
        Me.grbEfcRegistration.Controls.Add(Me.Label14)
        Me.grbEfcRegistration.Controls.Add(Me.Label13)
        Me.grbEfcRegistration.Controls.Add(Me.Label12)
        Me.grbEfcRegistration.Controls.Add(Me.btnCopy)
        Me.grbEfcRegistration.Controls.Add(Me.Label11)
        Me.grbEfcRegistration.Controls.Add(Me.Label10)
        Me.grbEfcRegistration.Controls.Add(Me.lblAddress)
        Me.grbEfcRegistration.Controls.Add(Me.lblCompanyName)
        Me.grbEfcRegistration.Controls.Add(Me.txtCompany)
        Me.grbEfcRegistration.Controls.Add(Me.txtSerialNumber)
        Me.grbEfcRegistration.Controls.Add(Me.txtLicenseNumber)
        Me.grbEfcRegistration.Controls.Add(Me.lblEmail)
        Me.grbEfcRegistration.Controls.Add(Me.txtEmail)
        Me.grbEfcRegistration.Controls.Add(Me.lblLastName)
        Me.grbEfcRegistration.Controls.Add(Me.txtLastName)
        Me.grbEfcRegistration.Controls.Add(Me.lblFirstName)
        Me.grbEfcRegistration.Controls.Add(Me.txtFirstname)
        Me.grbEfcRegistration.Controls.Add(Me.lblSerialNumber)
        Me.grbEfcRegistration.Controls.Add(Me.Label15)
        Me.grbEfcRegistration.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grbEfcRegistration.Location = New System.Drawing.Point(12, 12)
        Me.grbEfcRegistration.Name = "grbEfcRegistration"
        Me.grbEfcRegistration.Size = New System.Drawing.Size(610, 352)
        Me.grbEfcRegistration.TabIndex = 65
        Me.grbEfcRegistration.TabStop = False
        Me.grbEfcRegistration.Text = "Product Registration"
        '
        'CmbCountry
        '
        Me.CmbCountry.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbCountry.FormattingEnabled = True
        Me.CmbCountry.Location = New System.Drawing.Point(95, 184)
        Me.CmbCountry.Name = "CmbCountry"
        Me.CmbCountry.Size = New System.Drawing.Size(164, 21)
        Me.CmbCountry.TabIndex = 85
        '
        'CmbState
        '
        Me.CmbState.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbState.FormattingEnabled = True
        Me.CmbState.Location = New System.Drawing.Point(306, 158)
        Me.CmbState.Name = "CmbState"
        Me.CmbState.Size = New System.Drawing.Size(149, 21)
        Me.CmbState.TabIndex = 84
        '
        'lblSendMailSrNo
        '
        Me.lblSendMailSrNo.AutoSize = True
        Me.lblSendMailSrNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSendMailSrNo.Location = New System.Drawing.Point(6, 321)
        Me.lblSendMailSrNo.Name = "lblSendMailSrNo"
        Me.lblSendMailSrNo.Size = New System.Drawing.Size(152, 13)
        Me.lblSendMailSrNo.TabIndex = 29
        Me.lblSendMailSrNo.Text = "OR email the Serial Number to "
        '
        'LinklblSalesEmail
        '
        Me.LinklblSalesEmail.AutoSize = True
        Me.LinklblSalesEmail.Location = New System.Drawing.Point(164, 321)
        Me.LinklblSalesEmail.Name = "LinklblSalesEmail"
        Me.LinklblSalesEmail.Size = New System.Drawing.Size(128, 13)
        Me.LinklblSalesEmail.TabIndex = 30
        Me.LinklblSalesEmail.TabStop = True
        Me.LinklblSalesEmail.Text = "sales@flyerdesk.example"
        '
        'LinklblRegLink
        '
        Me.LinklblRegLink.AutoSize = True
        Me.LinklblRegLink.Location = New System.Drawing.Point(215, 301)
        Me.LinklblRegLink.Name = "LinklblRegLink"
        Me.LinklblRegLink.Size = New System.Drawing.Size(203, 13)
        Me.LinklblRegLink.TabIndex = 28
        Me.LinklblRegLink.TabStop = True
        Me.LinklblRegLink.Text = "http://www.flyerdesk.example/reg/"
        '
        'LinklblPolicy
        '
        Me.LinklblPolicy.AutoSize = True
        Me.LinklblPolicy.Location = New System.Drawing.Point(481, 107)
        Me.LinklblPolicy.Name = "LinklblPolicy"
        Me.LinklblPolicy.Size = New System.Drawing.Size(111, 13)
        Me.LinklblPolicy.TabIndex = 10
        Me.LinklblPolicy.TabStop = True
        Me.LinklblPolicy.Text = "Our Privacy Policy"
        '
        'lblEnterInformation
        '
        Me.lblEnterInformation.AutoSize = True
        Me.lblEnterInformation.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEnterInformation.Location = New System.Drawing.Point(6, 16)
        Me.lblEnterInformation.Name = "lblEnterInformation"
        Me.lblEnterInformation.Size = New System.Drawing.Size(454, 13)
        Me.lblEnterInformation.TabIndex = 83
        Me.lblEnterInformation.Text = "Please enter the information along with License number provided to you at the tim" & _
            "e of purchase"
        '
        'lblVisitRegLink
        '
        Me.lblVisitRegLink.AutoSize = True
        Me.lblVisitRegLink.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVisitRegLink.Location = New System.Drawing.Point(6, 301)
        Me.lblVisitRegLink.Name = "lblVisitRegLink"
        Me.lblVisitRegLink.Size = New System.Drawing.Size(203, 13)
        Me.lblVisitRegLink.TabIndex = 27
        Me.lblVisitRegLink.Text = "In case of registration problem please visit"
        '
        'btnBuyNow
        '
        Me.btnBuyNow.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBuyNow.Location = New System.Drawing.Point(527, 228)
        Me.btnBuyNow.Name = "btnBuyNow"
        Me.btnBuyNow.Size = New System.Drawing.Size(65, 23)
        Me.btnBuyNow.TabIndex = 23
        Me.btnBuyNow.Text = "Buy Now"
        Me.btnBuyNow.UseVisualStyleBackColor = True
        '
        'txtZip
        '
        Me.txtZip.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtZip.Location = New System.Drawing.Point(492, 158)
        Me.txtZip.Name = "txtZip"
        Me.txtZip.Size = New System.Drawing.Size(100, 20)
        Me.txtZip.TabIndex = 18
        '
        'txtCity
        '
        Me.txtCity.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCity.Location = New System.Drawing.Point(95, 158)
        Me.txtCity.Name = "txtCity"
        Me.txtCity.Size = New System.Drawing.Size(164, 20)
        Me.txtCity.TabIndex = 14
        '
        'lblCountry
        '
        Me.lblCountry.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCountry.Location = New System.Drawing.Point(7, 187)
        Me.lblCountry.Name = "lblCountry"
        Me.lblCountry.Size = New System.Drawing.Size(80, 17)
        Me.lblCountry.TabIndex = 19
        Me.lblCountry.Text = "Country:"
        Me.lblCountry.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblZip
        '
        Me.lblZip.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblZip.Location = New System.Drawing.Point(461, 161)
        Me.lblZip.Name = "lblZip"
        Me.lblZip.Size = New System.Drawing.Size(25, 13)
        Me.lblZip.TabIndex = 17
        Me.lblZip.Text = "Zip:"
        Me.lblZip.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblState
        '
        Me.lblState.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblState.Location = New System.Drawing.Point(265, 161)
        Me.lblState.Name = "lblState"
        Me.lblState.Size = New System.Drawing.Size(35, 13)
        Me.lblState.TabIndex = 15
        Me.lblState.Text = "State:"
        Me.lblState.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblCity
        '
        Me.lblCity.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCity.Location = New System.Drawing.Point(7, 161)
        Me.lblCity.Name = "lblCity"
        Me.lblCity.Size = New System.Drawing.Size(80, 17)
        Me.lblCity.TabIndex = 13
        Me.lblCity.Text = "City:"
        Me.lblCity.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtAddress
        '
        Me.txtAddress.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAddress.Location = New System.Drawing.Point(95, 132)
        Me.txtAddress.Name = "txtAddress"
        Me.txtAddress.Size = New System.Drawing.Size(497, 20)
        Me.txtAddress.TabIndex = 12
        '
        'txtPhone
        '
        Me.txtPhone.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPhone.Location = New System.Drawing.Point(392, 74)
        Me.txtPhone.Name = "txtPhone"
        Me.txtPhone.Size = New System.Drawing.Size(200, 20)
        Me.txtPhone.TabIndex = 7
        '
        'lblPhone
        '
        Me.lblPhone.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPhone.Location = New System.Drawing.Point(306, 77)
        Me.lblPhone.Name = "lblPhone"
        Me.lblPhone.Size = New System.Drawing.Size(80, 17)
        Me.lblPhone.TabIndex = 6
        Me.lblPhone.Text = "Phone:"
        Me.lblPhone.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblLicenseNumber
        '
        Me.lblLicenseNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLicenseNumber.Location = New System.Drawing.Point(7, 232)
        Me.lblLicenseNumber.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblLicenseNumber.Name = "lblLicenseNumber"
        Me.lblLicenseNumber.Size = New System.Drawing.Size(154, 13)
        Me.lblLicenseNumber.TabIndex = 21
        Me.lblLicenseNumber.Text = "License Number (License Key):"
        Me.lblLicenseNumber.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Red
        Me.Label14.Location = New System.Drawing.Point(168, 230)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(20, 16)
        Me.Label14.TabIndex = 63
        Me.Label14.Text = "**"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Red
        Me.Label13.Location = New System.Drawing.Point(74, 105)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(14, 16)
        Me.Label13.TabIndex = 62
        Me.Label13.Text = "*"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Red
        Me.Label12.Location = New System.Drawing.Point(74, 78)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(14, 16)
        Me.Label12.TabIndex = 61
        Me.Label12.Text = "*"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Red
        Me.Label11.Location = New System.Drawing.Point(371, 48)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(14, 16)
        Me.Label11.TabIndex = 60
        Me.Label11.Text = "*"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Red
        Me.Label10.Location = New System.Drawing.Point(74, 47)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(14, 16)
        Me.Label10.TabIndex = 59
        Me.Label10.Text = "*"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblAddress
        '
        Me.lblAddress.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAddress.Location = New System.Drawing.Point(7, 135)
        Me.lblAddress.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblAddress.Name = "lblAddress"
        Me.lblAddress.Size = New System.Drawing.Size(80, 17)
        Me.lblAddress.TabIndex = 11
        Me.lblAddress.Text = "Address:"
        Me.lblAddress.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblCompanyName
        '
        Me.lblCompanyName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCompanyName.Location = New System.Drawing.Point(7, 107)
        Me.lblCompanyName.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblCompanyName.Name = "lblCompanyName"
        Me.lblCompanyName.Size = New System.Drawing.Size(60, 17)
        Me.lblCompanyName.TabIndex = 8
        Me.lblCompanyName.Text = "Company:"
        Me.lblCompanyName.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblEmail
        '
        Me.lblEmail.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEmail.Location = New System.Drawing.Point(7, 77)
        Me.lblEmail.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblEmail.Name = "lblEmail"
        Me.lblEmail.Size = New System.Drawing.Size(60, 17)
        Me.lblEmail.TabIndex = 4
        Me.lblEmail.Text = "Email:"
        Me.lblEmail.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblLastName
        '
        Me.lblLastName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLastName.Location = New System.Drawing.Point(303, 50)
        Me.lblLastName.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblLastName.Name = "lblLastName"
        Me.lblLastName.Size = New System.Drawing.Size(61, 13)
        Me.lblLastName.TabIndex = 2
        Me.lblLastName.Text = "Last Name:"
        Me.lblLastName.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblFirstName
        '
        Me.lblFirstName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFirstName.Location = New System.Drawing.Point(7, 49)
        Me.lblFirstName.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblFirstName.Name = "lblFirstName"
        Me.lblFirstName.Size = New System.Drawing.Size(60, 17)
        Me.lblFirstName.TabIndex = 0
        Me.lblFirstName.Text = "First Name:"
        Me.lblFirstName.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblSerialNumber
        '
        Me.lblSerialNumber.AutoSize = True
        Me.lblSerialNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSerialNumber.Location = New System.Drawing.Point(11, 263)
        Me.lblSerialNumber.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblSerialNumber.Name = "lblSerialNumber"
        Me.lblSerialNumber.Size = New System.Drawing.Size(76, 13)
        Me.lblSerialNumber.TabIndex = 24
        Me.lblSerialNumber.Text = "Serial Number:"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(14, 187)
        Me.Label15.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(0, 13)
        Me.Label15.TabIndex = 24
        '
        'lblBuyNowHint
        '
        Me.lblBuyNowHint.AutoSize = True
        Me.lblBuyNowHint.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBuyNowHint.Location = New System.Drawing.Point(36, 387)
        Me.lblBuyNowHint.Name = "lblBuyNowHint"
        Me.lblBuyNowHint.Size = New System.Drawing.Size(496, 13)
        Me.lblBuyNowHint.TabIndex = 32
        Me.lblBuyNowHint.Text = "If you have NOT purchased Easy Flyer Creator already then click Buy Now to purcha" & _
            "se License number"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Red
        Me.Label17.Location = New System.Drawing.Point(12, 387)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(15, 13)
        Me.Label17.TabIndex = 79
        Me.Label17.Text = "**"
        '
        'lblRequiredFieldsHint
        '
        Me.lblRequiredFieldsHint.AutoSize = True
        Me.lblRequiredFieldsHint.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRequiredFieldsHint.Location = New System.Drawing.Point(36, 367)
        Me.lblRequiredFieldsHint.Name = "lblRequiredFieldsHint"
        Me.lblRequiredFieldsHint.Size = New System.Drawing.Size(80, 13)
        Me.lblRequiredFieldsHint.TabIndex = 31
        Me.lblRequiredFieldsHint.Text = "Required Fields"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Red
        Me.Label19.Location = New System.Drawing.Point(12, 367)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(11, 13)
        Me.Label19.TabIndex = 81
        Me.Label19.Text = "*"
        '
        'frmRegistration
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(634, 452)
        Me.Controls.Add(Me.grbEfcRegistration)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.lblRequiredFieldsHint)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.lblBuyNowHint)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.Register)
        Me.Controls.Add(Me.lblHDSerial)
        Me.Controls.Add(Me.lblHD)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmRegistration"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Easy Flyer Creator 3.0 Registration"
        Me.grbEfcRegistration.ResumeLayout(False)
        Me.grbEfcRegistration.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblHD As System.Windows.Forms.Label
    Friend WithEvents lblHDSerial As System.Windows.Forms.Label
    Friend WithEvents Register As System.Windows.Forms.Button
    Friend WithEvents txtLicenseNumber As System.Windows.Forms.TextBox
    Friend WithEvents txtSerialNumber As System.Windows.Forms.TextBox
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnCopy As System.Windows.Forms.Button
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents grbEfcRegistration As System.Windows.Forms.GroupBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lblAddress As System.Windows.Forms.Label
    Friend WithEvents lblCompanyName As System.Windows.Forms.Label
    Friend WithEvents txtCompany As System.Windows.Forms.TextBox
    Friend WithEvents lblEmail As System.Windows.Forms.Label
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents lblLastName As System.Windows.Forms.Label
    Friend WithEvents txtLastName As System.Windows.Forms.TextBox
    Friend WithEvents lblFirstName As System.Windows.Forms.Label
    Friend WithEvents txtFirstname As System.Windows.Forms.TextBox
    Friend WithEvents lblSerialNumber As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents lblLicenseNumber As System.Windows.Forms.Label
    Friend WithEvents txtPhone As System.Windows.Forms.TextBox
    Friend WithEvents lblPhone As System.Windows.Forms.Label
    Friend WithEvents lblEnterInformation As System.Windows.Forms.Label
    Friend WithEvents lblVisitRegLink As System.Windows.Forms.Label
    Friend WithEvents btnBuyNow As System.Windows.Forms.Button
    Friend WithEvents txtZip As System.Windows.Forms.TextBox
    Friend WithEvents txtCity As System.Windows.Forms.TextBox
    Friend WithEvents lblCountry As System.Windows.Forms.Label
    Friend WithEvents lblZip As System.Windows.Forms.Label
    Friend WithEvents lblState As System.Windows.Forms.Label
    Friend WithEvents lblCity As System.Windows.Forms.Label
    Friend WithEvents txtAddress As System.Windows.Forms.TextBox
    Friend WithEvents lblBuyNowHint As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents lblRequiredFieldsHint As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents LinklblPolicy As System.Windows.Forms.LinkLabel
    Friend WithEvents lblSendMailSrNo As System.Windows.Forms.Label
    Friend WithEvents LinklblSalesEmail As System.Windows.Forms.LinkLabel
    Friend WithEvents LinklblRegLink As System.Windows.Forms.LinkLabel
    Friend WithEvents CmbCountry As System.Windows.Forms.ComboBox
    Friend WithEvents CmbState As System.Windows.Forms.ComboBox
End Class
