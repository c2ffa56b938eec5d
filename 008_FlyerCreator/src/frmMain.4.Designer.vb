Partial Class frmMain
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code"
    Friend WithEvents lblUpdateText As System.Windows.Forms.Label
    Friend WithEvents rdoLeftAlign As System.Windows.Forms.RadioButton
    Friend WithEvents cmbStyle As System.Windows.Forms.ComboBox
    Friend WithEvents cmbFontName As System.Windows.Forms.ComboBox
    Friend WithEvents cboSize As System.Windows.Forms.ComboBox
    Friend WithEvents lblTextColor As System.Windows.Forms.Label
    Friend WithEvents lblFont As System.Windows.Forms.Label
    Friend WithEvents btnTextForeColor As System.Windows.Forms.Button
    Friend WithEvents cgRotation As EvleTix.CollapsableGroup
    Friend WithEvents lblTextLocation As System.Windows.Forms.Label
    Friend WithEvents lblTextRotate As System.Windows.Forms.Label
    Friend WithEvents TrackTextRotate As System.Windows.Forms.TrackBar
    Friend WithEvents Label3 As Windows.Forms.Label
    Friend WithEvents txtTextRotate As Windows.Forms.TextBox
    Friend WithEvents Label9 As Windows.Forms.Label
    Friend WithEvents picCWRotateIcon As Windows.Forms.PictureBox
    Friend WithEvents txtTextY As Windows.Forms.TextBox
    Friend WithEvents txtTextX As Windows.Forms.TextBox
    Friend WithEvents picACWRotateIcon As Windows.Forms.PictureBox
    Friend WithEvents cgOutlineandShadow As EvleTix.CollapsableGroup
    Friend WithEvents lblTextShadow As Windows.Forms.Label
    Friend WithEvents btnTextShadowColor As Windows.Forms.Button
    Friend WithEvents lblShadowDirection As Windows.Forms.Label
    Friend WithEvents rdoTextTopRight As Windows.Forms.RadioButton
    Friend WithEvents TrackTextShadow As Windows.Forms.TrackBar
    Friend WithEvents rdoTextbottomRight As Windows.Forms.RadioButton
    Friend WithEvents txtTextShadow As Windows.Forms.TextBox
    Friend WithEvents rdoTextbottomLeft As Windows.Forms.RadioButton
    Friend WithEvents ChkTextOutline As Windows.Forms.CheckBox
    Friend WithEvents picHaveShadowIcon As Windows.Forms.PictureBox
    Friend WithEvents btnTextOutlineColor As Windows.Forms.Button
    Friend WithEvents rdoButtonMiddle As Windows.Forms.RadioButton
    Friend WithEvents rdoTextTopLeft As Windows.Forms.RadioButton
    Friend WithEvents picNoShadowIcon As Windows.Forms.PictureBox
    Friend WithEvents cgImage As EvleTix.CollapsableGroup
    Friend WithEvents txtImgLocation As Windows.Forms.TextBox
    Friend WithEvents btnImgBrowse As Windows.Forms.Button
    Friend WithEvents lblCaptionImageLocation As Windows.Forms.Label
    Friend WithEvents cgImgOutlineandShadow As EvleTix.CollapsableGroup
    Friend WithEvents rdoImgCenter As Windows.Forms.RadioButton
    Friend WithEvents rdoImgRightBottom As Windows.Forms.RadioButton
    Friend WithEvents lblImgOutline As Windows.Forms.Label
    Friend WithEvents rdoImgRightTop As Windows.Forms.RadioButton
    Friend WithEvents lblImgShadow As Windows.Forms.Label
    Friend WithEvents rdoImgLeftBottom As Windows.Forms.RadioButton
    Friend WithEvents lblImgShadowDirection As Windows.Forms.Label
    Friend WithEvents rdoImgLeftTop As Windows.Forms.RadioButton
    Friend WithEvents btnImgOutLineColor As Windows.Forms.Button
    Friend WithEvents txtImgShadowWidth As Windows.Forms.TextBox
    Friend WithEvents btnImgShadowColor As Windows.Forms.Button
    Friend WithEvents txtImgOutlineWidth As Windows.Forms.TextBox
    Friend WithEvents TrackImgOutline As Windows.Forms.TrackBar
#End Region
End Class
