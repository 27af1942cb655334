Partial Class frmSapiDorberexViewer
    Inherits System.Windows.Forms.Form

    Public WithEvents mnuHyphen72 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuManageChapters As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuChapters As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuGoToPage As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuFindinText As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuFindNext As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuLocateMenu As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuHelpForm As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuAbout As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuMore As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
    Public WithEvents tbToSearchFor As System.Windows.Forms.TextBox
    Public WithEvents cmdAssignSearchText_Okay As System.Windows.Forms.Button
    Public WithEvents cmdAssignSearchText_Cancel As System.Windows.Forms.Button
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents fraToSearchFor As System.Windows.Forms.GroupBox
    Public WithEvents cmdDummie As System.Windows.Forms.Button
    Public WithEvents _cmdNav_0 As System.Windows.Forms.Button
    Public WithEvents _cmdNav_1 As System.Windows.Forms.Button
    Public WithEvents _cmdNav_2 As System.Windows.Forms.Button
    Public WithEvents _cmdNav_3 As System.Windows.Forms.Button
    Public WithEvents _cmdNav_4 As System.Windows.Forms.Button
    Public WithEvents _cmdNav_5 As System.Windows.Forms.Button
    Public WithEvents timerSecondsDown As System.Windows.Forms.Timer
    Public WithEvents VoiceCB As System.Windows.Forms.ComboBox
    Public WithEvents FormatCB As System.Windows.Forms.ComboBox
    Public WithEvents ResetBtn As System.Windows.Forms.Button
    Public WithEvents MainTxtBox As System.Windows.Forms.TextBox
    Public WithEvents AudioOutputCB As System.Windows.Forms.ComboBox
    Public WithEvents chkSpFlagNLPSpeakPunc As System.Windows.Forms.CheckBox
    Public WithEvents chkSpFlagPurgeBeforeSpeak As System.Windows.Forms.CheckBox
    Public WithEvents chkSpFlagAync As System.Windows.Forms.CheckBox
    Public WithEvents chkSpFlagIsFilename As System.Windows.Forms.CheckBox
    Public WithEvents chkSpFlagPersistXML As System.Windows.Forms.CheckBox
    Public WithEvents chkSpFlagIsXML As System.Windows.Forms.CheckBox
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents Text2 As System.Windows.Forms.TextBox
    Public WithEvents Text1 As System.Windows.Forms.TextBox
    Public WithEvents lblText2Footer As System.Windows.Forms.Label
    Public WithEvents lblText1Footer As System.Windows.Forms.Label
    Public WithEvents lblText2Header As System.Windows.Forms.Label
    Public WithEvents lblText1Header As System.Windows.Forms.Label
End Class
