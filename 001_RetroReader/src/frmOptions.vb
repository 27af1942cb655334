' Part of an options dialog: it declares the controls, the agent and speech objects the dialog
' works with, and string copies of the settings it edits. The colour-name lookup is delegated to
' the first web colour picker, so that control must already exist when the lookup is called. On
' load, the form is passed to FormPosRestore, and then the agent always-fast flag is reset.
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

    ''' <summary>
    ''' Other code subscribes to this event through the WebColorPickerClosedEventHandler delegate
    ''' type, so any handler must match that delegate's signature.
    ''' </summary>
    Public Event WebColorPickerClosed As WebColorPickerClosedEventHandler

    ''' <summary>
    ''' WithEvents lets methods of this form catch the agent's events through Handles clauses, and
    ''' it detaches them when the field is reassigned.
    ''' </summary>
    Private WithEvents MSAgent As AgentObjects.Agent
    ''' <summary>
    ''' This flag is set back to False on every load, so each showing of the form starts with it
    ''' off.
    ''' </summary>
    Private mblnAgentAlwaysFast As Boolean
    ''' <summary>
    ''' WithEvents works the same way here, so the form can handle the SAPI voice's events through
    ''' Handles clauses.
    ''' </summary>
    Private WithEvents objVoice As SpeechLib.SpVoice
    Private AgentChar As AgentObjects.IAgentCtlCharacterEx
    ''' <summary>
    ''' This names a SAPI audio format in the standard style: 22 kHz sample rate, 16-bit samples,
    ''' mono.
    ''' </summary>
    Private Const DefaultFmt As String = "SAFT22kHz16BitMono"
    ''' <summary>
    ''' Fixed text kept in one place for the case where no audio output device is available.
    ''' </summary>
    Private Const NoAudioOutput As String = "No audio ouput device available"
    ''' <summary>
    ''' These are SAPI speak flags, which can be combined bitwise, to pass to the voice's Speak
    ''' call.
    ''' </summary>
    Private m_speakFlags As SpeechLib.SpeechVoiceSpeakFlags
    Private m_bPaused As Boolean
    Private testSAPIWords As String
    Private blnFormInitializing As Boolean
    Private blnItChanged As Boolean
    Private fontnames() As String
    Private fontpaths() As String

    ' The settings as this form edits them, copied from the pulled* settings when it opens.
    Dim tmpColorBookmark As Color
    ''' <summary>
    ''' The bookmark colour as text, next to the Color value above, because every other setting in
    ''' this group is also held as a String.
    ''' </summary>
    Dim tmpBookmark_Color As String
    Dim tmpFontSize As String
    Dim tmpComment As String
    Dim tmpMinimizeWhenReading As String
    Dim tmpSingleClickPageTurning As String
    Dim tmpShowAgentCharacter As String
    Dim tmpScreenSizeAtStartup As String
    Dim tmpAutoBookmark As String
    Dim tmpAIFirstName As String
    Dim tmpTTSType As String
    Dim tmpAgentScale As String
    Dim tmpAgentSpeed As String
    Dim tmpAgentPitch As String
    Dim tmpAgentVoice As String
    Dim tmpMobilePageWidth As String
    Dim tmpMobilePageHeight As String
    Dim tmpMobileFontface As String
    Dim tmpMobileFontSize As String
    Dim tmpMobileMaintainLineBreaks As String
    Dim tmpMobileFontFileAndPath As String
    Dim tmpSapiVoice As String
    Dim tmpSapiRate As String
    Dim tmpSapiVolume As String
    Dim tmpSapiFormat As String
    Dim tmpSapiAudioOutput As String
    Dim tmpSapiHighlightWordsPreference As String
    Dim tmpShowComment As String
    Dim tmpShowRightPanel As String
    Dim tmpShowPreviewDuringClick As String
    Dim tmpUseDefPreviewPic As String
    Dim tmpPreviewPicPath As String
    Dim tmpUseDefCommentPic As String
    Dim tmpCommentPicPath As String
    Dim tmpUseDefCategoriesPic As String
    Dim tmpCategoriesPicPath As String

    ''' <summary>
    ''' The web colour name of an AARRGGBB code, as the colour pickers name it.
    ''' </summary>
    Private Function ProperNameFromColor(ByVal mycolor As String) As String
        ' The call goes straight to WebColorPicker1, so if that control is still Nothing, it
        ' throws a NullReferenceException.
        Return WebColorPicker1.ProperNameFromColor(mycolor)
    End Function

    ''' <summary>
    ''' Load runs once for each form instance, just before the form is first shown.
    ''' </summary>
    Private Sub frmOptions_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        FormPosRestore(Me)

        ' Forcing False here drops any value left over from an earlier use of the same instance.
        mblnAgentAlwaysFast = False

    End Sub

End Class
