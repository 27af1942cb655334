Partial Class frmAgentDorberexViewer
    Inherits System.Windows.Forms.Form

    Public WithEvents mnuMore As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
    Public WithEvents timerSecondsDown As System.Windows.Forms.Timer
    Public WithEvents tbToSearchFor As System.Windows.Forms.TextBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents fraToSearchFor As System.Windows.Forms.GroupBox
    Public WithEvents Text2 As System.Windows.Forms.TextBox
    Public WithEvents Text1 As System.Windows.Forms.TextBox
    Public WithEvents cmdDummie As System.Windows.Forms.Button
    Public WithEvents lstbxRandomNums As System.Windows.Forms.ListBox
    Public WithEvents timerBoring As System.Windows.Forms.Timer
    Public WithEvents timerJumpAround As System.Windows.Forms.Timer
End Class
