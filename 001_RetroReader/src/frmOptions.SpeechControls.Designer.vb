Partial Class frmOptions
    Inherits System.Windows.Forms.Form

    Public WithEvents _lblOptions_17 As System.Windows.Forms.Label
    Public WithEvents _lblOptions_18 As System.Windows.Forms.Label
    Public WithEvents fraAgentControls As System.Windows.Forms.Panel
    Public WithEvents chkHighlightWordsPreference As System.Windows.Forms.CheckBox
    Public WithEvents AudioOutputCB As System.Windows.Forms.ComboBox
    Public WithEvents FormatCB As System.Windows.Forms.ComboBox
    Public WithEvents VoiceCB As System.Windows.Forms.ComboBox
    Public WithEvents StopBtn As System.Windows.Forms.Button
    Public WithEvents SpeakBtn As System.Windows.Forms.Button
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents _lblOptions_3 As System.Windows.Forms.Label
    Public WithEvents fraSAPIControls As System.Windows.Forms.Panel
    Public WithEvents _optSpeechPlatform_1 As System.Windows.Forms.RadioButton
    Public WithEvents _optSpeechPlatform_0 As System.Windows.Forms.RadioButton
    Public WithEvents _lblOptions_7 As System.Windows.Forms.Label
    Public WithEvents _lblOptions_5 As System.Windows.Forms.Label
    Public WithEvents _fraOptions_0 As System.Windows.Forms.Panel
    Public WithEvents _cmdFrames_3 As System.Windows.Forms.Button
    Public WithEvents tbdummy As System.Windows.Forms.TextBox
End Class
