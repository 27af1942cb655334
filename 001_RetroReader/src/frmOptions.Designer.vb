<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOptions
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public comdiagLocatePictureOpen As System.Windows.Forms.OpenFileDialog
    Friend WithEvents iuc_FontPicker1 As RetroReader.FontPicker
    Public WithEvents chkMobileMaintainLineBreaks As System.Windows.Forms.CheckBox
    Public WithEvents _optOptionsFontSize_0 As System.Windows.Forms.RadioButton
    Public WithEvents _optOptionsFontSize_1 As System.Windows.Forms.RadioButton
    Public WithEvents _optOptionsFontSize_2 As System.Windows.Forms.RadioButton
    Public WithEvents _tbOptions_1 As System.Windows.Forms.TextBox
    Public WithEvents _cmdOptions_0 As System.Windows.Forms.Button
    Public WithEvents _cmdOptions_1 As System.Windows.Forms.Button
    Public WithEvents _cmdFrames_0 As System.Windows.Forms.Button
    Public WithEvents _cmdFrames_1 As System.Windows.Forms.Button
    Public WithEvents _cmdFrames_2 As System.Windows.Forms.Button
	Public WithEvents _optOptionsFontSize_3 As System.Windows.Forms.RadioButton
	Public WithEvents _lblOptions_2 As System.Windows.Forms.Label
	Public WithEvents _lblOptions_1 As System.Windows.Forms.Label
    Public WithEvents fraFontSize As System.Windows.Forms.Panel
    Public WithEvents cmbMobileScreenSize As System.Windows.Forms.ComboBox
    Public WithEvents cmbMobileFontFace As System.Windows.Forms.ComboBox
    Public WithEvents cmbMobileFontSize As System.Windows.Forms.ComboBox
    Public WithEvents tbMobileSampleText As System.Windows.Forms.TextBox
    Public WithEvents cmdShowMobileBackColorSelector As System.Windows.Forms.Button
    Public WithEvents cmdShowMobileForeColorSelector As System.Windows.Forms.Button
	Public WithEvents _lblOptions_19 As System.Windows.Forms.Label
	Public WithEvents _lblOptions_20 As System.Windows.Forms.Label
	Public WithEvents _lblOptions_21 As System.Windows.Forms.Label
	Public WithEvents _lblOptions_22 As System.Windows.Forms.Label
	Public WithEvents _lblOptions_6 As System.Windows.Forms.Label
	Public WithEvents _lblOptions_12 As System.Windows.Forms.Label
	Public WithEvents _fraOptions_1 As System.Windows.Forms.Panel
    Public WithEvents cmbMobileFontPath As System.Windows.Forms.ComboBox
	Public WithEvents _chbOptions_3 As System.Windows.Forms.CheckBox
	Public WithEvents _chbOptions_4 As System.Windows.Forms.CheckBox
    Public WithEvents _chbOptions_2 As System.Windows.Forms.CheckBox
	Public WithEvents _fraOptions_3 As System.Windows.Forms.Panel
	Public WithEvents _chbOptions_7 As System.Windows.Forms.CheckBox
	Public WithEvents _chbOptions_8 As System.Windows.Forms.CheckBox
	Public WithEvents cmdSetCategoriesPic As System.Windows.Forms.Button
	Public WithEvents _optCategoriesPic_1 As System.Windows.Forms.RadioButton
	Public WithEvents _optCategoriesPic_0 As System.Windows.Forms.RadioButton
	Public WithEvents cmdSetPreviewPic As System.Windows.Forms.Button
	Public WithEvents _optPreviewPic_1 As System.Windows.Forms.RadioButton
	Public WithEvents _optPreviewPic_0 As System.Windows.Forms.RadioButton
	Public WithEvents _lblOptions_14 As System.Windows.Forms.Label
	Public WithEvents _imgPreviewDefault_1 As System.Windows.Forms.PictureBox
	Public WithEvents _imgPreviewDefault_0 As System.Windows.Forms.PictureBox
	Public WithEvents Frame1 As System.Windows.Forms.Panel
	Public WithEvents cmdSetCommentPic As System.Windows.Forms.Button
	Public WithEvents _optCommentPic_1 As System.Windows.Forms.RadioButton
	Public WithEvents _optCommentPic_0 As System.Windows.Forms.RadioButton
	Public WithEvents _lblOptions_15 As System.Windows.Forms.Label
	Public WithEvents _imgCommentDefault_1 As System.Windows.Forms.PictureBox
	Public WithEvents _imgCommentDefault_0 As System.Windows.Forms.PictureBox
	Public WithEvents fraCommentPic As System.Windows.Forms.Panel
	Public WithEvents _chbOptions_5 As System.Windows.Forms.CheckBox
	Public WithEvents _chbOptions_6 As System.Windows.Forms.CheckBox
	Public WithEvents _imgCategoriesDefault_1 As System.Windows.Forms.PictureBox
	Public WithEvents _imgCategoriesDefault_0 As System.Windows.Forms.PictureBox
	Public WithEvents _lblOptions_16 As System.Windows.Forms.Label
	Public WithEvents _lblOptions_13 As System.Windows.Forms.Label
	Public WithEvents _fraOptions_2 As System.Windows.Forms.Panel
	Public WithEvents _tbOptions_0 As System.Windows.Forms.TextBox
	Public WithEvents _chbOptions_1 As System.Windows.Forms.CheckBox
	Public WithEvents cmdTestVoice As System.Windows.Forms.Button
	Public WithEvents cbAgentVoices As System.Windows.Forms.ComboBox
	Public WithEvents _optAgentScale_2 As System.Windows.Forms.RadioButton
	Public WithEvents _optAgentScale_1 As System.Windows.Forms.RadioButton
	Public WithEvents _optAgentScale_0 As System.Windows.Forms.RadioButton
	Public WithEvents _lblOptions_8 As System.Windows.Forms.Label
	Public WithEvents fraScaleAgent As System.Windows.Forms.Panel
	Public WithEvents cmdInstallAgent As System.Windows.Forms.Button
	Public WithEvents _chbOptions_0 As System.Windows.Forms.CheckBox
	Public WithEvents _lblOptions_0 As System.Windows.Forms.Label
	Public WithEvents _lblOptions_11 As System.Windows.Forms.Label
	Public WithEvents _lblOptions_10 As System.Windows.Forms.Label
	Public WithEvents _lblOptions_9 As System.Windows.Forms.Label
End Class
