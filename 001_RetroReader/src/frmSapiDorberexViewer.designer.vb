<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSapiDorberexViewer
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
    Public ComDlgOpen As System.Windows.Forms.OpenFileDialog
    Public ComDlgSave As System.Windows.Forms.SaveFileDialog
    Public WithEvents mnuFileMenu As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuPrint As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuImportText As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuOpenBook As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuHyphen1 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuClose As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuExit As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuLibrary As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuView As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuMinimize As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuHyphen95 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuUIpageturn As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuSpeech As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuStartReading As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuStopReading As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuReadFromCursor As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuReadSelection As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuPauseReading As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuDisableSpeech As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuFileSaveToWave As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuNextChapter As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuPreviousChapter As System.Windows.Forms.ToolStripMenuItem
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
