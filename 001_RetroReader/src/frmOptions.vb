Imports AgentObjects


Partial Friend Class frmOptions
    Inherits System.Windows.Forms.Form

    Public WithEvents _lblOptions_4 As System.Windows.Forms.Label
    Friend WithEvents nudAgentSpeed As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudAgentPitch As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdBookmarkColorChange As System.Windows.Forms.Button
    Friend WithEvents pbBookmarkColorChip As System.Windows.Forms.PictureBox
    Public WithEvents _chbOptions_9 As System.Windows.Forms.CheckBox
    Public WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Public WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents VoiceRateSldr As System.Windows.Forms.TrackBar
    Friend WithEvents VoiceVolumeSldr As System.Windows.Forms.TrackBar
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents tbTextEditorPathTo As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rbSelectTextEditor As System.Windows.Forms.RadioButton
    Friend WithEvents rbDefaultTextEditor As System.Windows.Forms.RadioButton
    Friend WithEvents lblTexEditorName As System.Windows.Forms.Label
    Friend WithEvents cmdLocateTextEditor As System.Windows.Forms.Button
    Friend WithEvents coldiagBookmark As System.Windows.Forms.ColorDialog
    Friend WithEvents BookMarkColorPickerPanel As System.Windows.Forms.Panel
    Friend WithEvents cmdOkayBookMarkColor As System.Windows.Forms.Button
    Friend WithEvents WebColorPicker1 As RetroReader.WebColorPicker
    Friend WithEvents cmdCancelBookMarkColor As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents MobileForegroundColorPickerPanel As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmdCancelMobileFontColor As System.Windows.Forms.Button
    Friend WithEvents cmdOkayMobileFontColor As System.Windows.Forms.Button
    Friend WithEvents WebColorPicker2 As RetroReader.WebColorPicker
    Friend WithEvents MobileBackgroundColorPickerPanel As System.Windows.Forms.Panel
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cmdCancelMobileBackgroundColor As System.Windows.Forms.Button
    Friend WithEvents cmdOkayMobileBackgroundColor As System.Windows.Forms.Button
    Friend WithEvents WebColorPicker3 As RetroReader.WebColorPicker

    Public Event WebColorPickerClosed As WebColorPickerClosedEventHandler

    ''' <summary>
    ''' Declared WithEvents so Agent events can be handled in this class with Handles clauses.
    ''' </summary>
    Private WithEvents MSAgent As AgentObjects.Agent
    Private mblnAgentAlwaysFast As Boolean
    ''' <summary>
    ''' Declared WithEvents so SpVoice events can be handled with Handles clauses.
    ''' </summary>
    Private WithEvents objVoice As SpeechLib.SpVoice

    ''' <summary>
    ''' Runs when the dialog loads, which is before it is first shown, so the restored position and
    ''' the cleared flag are in place before the user sees it.
    ''' </summary>
    Private Sub frmOptions_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' Restores the saved screen position here rather than after showing, so the dialog does
        ' not visibly jump from its default spot.
        FormPosRestore(Me)

        ' New instances already start with this False; setting it here makes every load begin with
        ' "assistant always fast" cleared.
        mblnAgentAlwaysFast = False

    End Sub

End Class
