<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.btnMapLatLong = New System.Windows.Forms.Button
        Me.webBrowser1 = New System.Windows.Forms.WebBrowser
        Me.splitContainer1 = New System.Windows.Forms.SplitContainer
        Me.gbSearch = New System.Windows.Forms.GroupBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtZoomLevel = New System.Windows.Forms.TextBox
        Me.btnGetCoordinates = New System.Windows.Forms.Button
        Me.optLatitude = New System.Windows.Forms.RadioButton
        Me.txtLong = New System.Windows.Forms.TextBox
        Me.txtLat = New System.Windows.Forms.TextBox
        Me.lblLongitude = New System.Windows.Forms.Label
        Me.optAddress = New System.Windows.Forms.RadioButton
        Me.btnApply = New System.Windows.Forms.Button
        Me.btnMapIt = New System.Windows.Forms.Button
        Me.txtStreet = New System.Windows.Forms.TextBox
        Me.splitContainer1.Panel1.SuspendLayout()
        Me.splitContainer1.Panel2.SuspendLayout()
        Me.splitContainer1.SuspendLayout()
        Me.gbSearch.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnMapLatLong
        '
        Me.btnMapLatLong.Location = New System.Drawing.Point(601, 42)
        Me.btnMapLatLong.Name = "btnMapLatLong"
        Me.btnMapLatLong.Size = New System.Drawing.Size(52, 23)
        Me.btnMapLatLong.TabIndex = 13
        Me.btnMapLatLong.Text = "Map Lat/Long"
        Me.btnMapLatLong.UseVisualStyleBackColor = True
        '
        'webBrowser1
        '
        Me.webBrowser1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.webBrowser1.Location = New System.Drawing.Point(0, 0)
        Me.webBrowser1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.webBrowser1.Name = "webBrowser1"
        Me.webBrowser1.Size = New System.Drawing.Size(784, 361)
        Me.webBrowser1.TabIndex = 9
        Me.webBrowser1.TabStop = False
        '
        'splitContainer1
        '
        Me.splitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.splitContainer1.IsSplitterFixed = True
        Me.splitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.splitContainer1.Name = "splitContainer1"
        Me.splitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'splitContainer1.Panel1
        '
        Me.splitContainer1.Panel1.BackColor = System.Drawing.Color.LightSteelBlue
        Me.splitContainer1.Panel1.Controls.Add(Me.gbSearch)
        Me.splitContainer1.Panel1.Controls.Add(Me.btnMapLatLong)
        Me.splitContainer1.Panel1MinSize = 80
        '
        'splitContainer1.Panel2
        '
        Me.splitContainer1.Panel2.AutoScroll = True
        Me.splitContainer1.Panel2.Controls.Add(Me.webBrowser1)
        Me.splitContainer1.Panel2MinSize = 0
        Me.splitContainer1.Size = New System.Drawing.Size(784, 442)
        Me.splitContainer1.SplitterDistance = 80
        Me.splitContainer1.SplitterWidth = 1
        Me.splitContainer1.TabIndex = 1
        '
        'gbSearch
        '
        Me.gbSearch.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbSearch.Controls.Add(Me.Label3)
        Me.gbSearch.Controls.Add(Me.txtZoomLevel)
        Me.gbSearch.Controls.Add(Me.btnGetCoordinates)
        Me.gbSearch.Controls.Add(Me.optLatitude)
        Me.gbSearch.Controls.Add(Me.txtLong)
        Me.gbSearch.Controls.Add(Me.txtLat)
        Me.gbSearch.Controls.Add(Me.lblLongitude)
        Me.gbSearch.Controls.Add(Me.optAddress)
        Me.gbSearch.Controls.Add(Me.btnApply)
        Me.gbSearch.Controls.Add(Me.btnMapIt)
        Me.gbSearch.Controls.Add(Me.txtStreet)
        Me.gbSearch.Location = New System.Drawing.Point(3, 0)
        Me.gbSearch.Name = "gbSearch"
        Me.gbSearch.Size = New System.Drawing.Size(777, 72)
        Me.gbSearch.TabIndex = 31
        Me.gbSearch.TabStop = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(16, 732)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(66, 13)
        Me.Label3.TabIndex = 40
        Me.Label3.Text = " Zoom Level"
        Me.Label3.Visible = False
        '
        'txtZoomLevel
        '
        Me.txtZoomLevel.Location = New System.Drawing.Point(88, 728)
        Me.txtZoomLevel.MinimumSize = New System.Drawing.Size(300, 20)
        Me.txtZoomLevel.Name = "txtZoomLevel"
        Me.txtZoomLevel.Size = New System.Drawing.Size(300, 20)
        Me.txtZoomLevel.TabIndex = 7
        Me.txtZoomLevel.Visible = False
        '
        'btnGetCoordinates
        '
        Me.btnGetCoordinates.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnGetCoordinates.Location = New System.Drawing.Point(674, 726)
        Me.btnGetCoordinates.Name = "btnGetCoordinates"
        Me.btnGetCoordinates.Size = New System.Drawing.Size(100, 23)
        Me.btnGetCoordinates.TabIndex = 8
        Me.btnGetCoordinates.Text = "Get Coordinates"
        Me.btnGetCoordinates.UseVisualStyleBackColor = True
        Me.btnGetCoordinates.Visible = False
        '
        'optLatitude
        '
        Me.optLatitude.AutoSize = True
        Me.optLatitude.Location = New System.Drawing.Point(10, 41)
        Me.optLatitude.Name = "optLatitude"
        Me.optLatitude.Size = New System.Drawing.Size(63, 17)
        Me.optLatitude.TabIndex = 2
        Me.optLatitude.Text = "Latitude"
        Me.optLatitude.UseVisualStyleBackColor = True
        '
        'txtLong
        '
        Me.txtLong.Enabled = False
        Me.txtLong.Location = New System.Drawing.Point(261, 39)
        Me.txtLong.MaxLength = 25
        Me.txtLong.MinimumSize = New System.Drawing.Size(100, 4)
        Me.txtLong.Name = "txtLong"
        Me.txtLong.Size = New System.Drawing.Size(100, 20)
        Me.txtLong.TabIndex = 4
        '
        'txtLat
        '
        Me.txtLat.Enabled = False
        Me.txtLat.Location = New System.Drawing.Point(88, 39)
        Me.txtLat.MaxLength = 25
        Me.txtLat.MinimumSize = New System.Drawing.Size(100, 4)
        Me.txtLat.Name = "txtLat"
        Me.txtLat.Size = New System.Drawing.Size(100, 20)
        Me.txtLat.TabIndex = 3
        '
        'lblLongitude
        '
        Me.lblLongitude.AutoSize = True
        Me.lblLongitude.Location = New System.Drawing.Point(201, 44)
        Me.lblLongitude.Name = "lblLongitude"
        Me.lblLongitude.Size = New System.Drawing.Size(54, 13)
        Me.lblLongitude.TabIndex = 36
        Me.lblLongitude.Text = "Longitude"
        '
        'optAddress
        '
        Me.optAddress.AutoSize = True
        Me.optAddress.Checked = True
        Me.optAddress.Location = New System.Drawing.Point(10, 15)
        Me.optAddress.Name = "optAddress"
        Me.optAddress.Size = New System.Drawing.Size(63, 17)
        Me.optAddress.TabIndex = 0
        Me.optAddress.TabStop = True
        Me.optAddress.Text = "Address"
        Me.optAddress.UseVisualStyleBackColor = True
        '
        'btnApply
        '
        Me.btnApply.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnApply.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnApply.Location = New System.Drawing.Point(669, 39)
        Me.btnApply.Name = "btnApply"
        Me.btnApply.Size = New System.Drawing.Size(100, 23)
        Me.btnApply.TabIndex = 6
        Me.btnApply.Text = "Apply"
        Me.btnApply.UseVisualStyleBackColor = False
        '
        'btnMapIt
        '
        Me.btnMapIt.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnMapIt.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnMapIt.Location = New System.Drawing.Point(669, 14)
        Me.btnMapIt.Name = "btnMapIt"
        Me.btnMapIt.Size = New System.Drawing.Size(100, 23)
        Me.btnMapIt.TabIndex = 5
        Me.btnMapIt.Text = "Search"
        Me.btnMapIt.UseVisualStyleBackColor = False
        '
        'txtStreet
        '
        Me.txtStreet.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtStreet.Location = New System.Drawing.Point(88, 16)
        Me.txtStreet.MaxLength = 100
        Me.txtStreet.MinimumSize = New System.Drawing.Size(273, 4)
        Me.txtStreet.Name = "txtStreet"
        Me.txtStreet.Size = New System.Drawing.Size(487, 20)
        Me.txtStreet.TabIndex = 1
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 442)
        Me.Controls.Add(Me.splitContainer1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(500, 480)
        Me.Name = "Form1"
        Me.Text = "Add Map"
        Me.splitContainer1.Panel1.ResumeLayout(False)
        Me.splitContainer1.Panel2.ResumeLayout(False)
        Me.splitContainer1.ResumeLayout(False)
        Me.gbSearch.ResumeLayout(False)
        Me.gbSearch.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents btnMapLatLong As System.Windows.Forms.Button
    Private WithEvents webBrowser1 As System.Windows.Forms.WebBrowser
    Private WithEvents splitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents gbSearch As System.Windows.Forms.GroupBox
    Private WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtZoomLevel As System.Windows.Forms.TextBox
    Friend WithEvents btnGetCoordinates As System.Windows.Forms.Button
    Friend WithEvents optLatitude As System.Windows.Forms.RadioButton
    Private WithEvents txtLong As System.Windows.Forms.TextBox
    Private WithEvents txtLat As System.Windows.Forms.TextBox
    Private WithEvents lblLongitude As System.Windows.Forms.Label
    Friend WithEvents optAddress As System.Windows.Forms.RadioButton
    Friend WithEvents btnApply As System.Windows.Forms.Button
    Private WithEvents btnMapIt As System.Windows.Forms.Button
    Private WithEvents txtStreet As System.Windows.Forms.TextBox

End Class
