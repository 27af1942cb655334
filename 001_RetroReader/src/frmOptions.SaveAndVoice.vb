Option Strict Off
Option Explicit On
Imports SpeechLib

Partial Friend Class frmOptions
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Passed as the last argument of every WriteIni call in SaveNewValues, so all settings saved
    ''' from this form go through WriteIni with the same key.
    ''' </summary>
    Private Const m_CryptoKey As String = "2wAtadOusIhTaeyr"

    ''' <summary>
    ''' The four buttons are the tabs: the clicked one's frame is shown and the button disabled, as
    ''' _cmdFrames_1 and its frame start.
    ''' </summary>
    Private Sub cmdFrames_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _cmdFrames_0.Click, _cmdFrames_1.Click, _cmdFrames_2.Click, _cmdFrames_3.Click
        ' The two arrays pair frame i with button i by position, so adding a tab means adding to
        ' both arrays at the same index and to the Handles list.
        Dim frames() As Panel = {_fraOptions_0, _fraOptions_1, _fraOptions_2, _fraOptions_3}
        Dim buttons() As Button = {_cmdFrames_0, _cmdFrames_1, _cmdFrames_2, _cmdFrames_3}
        For i As Integer = 0 To 3
            ' The sender is compared by identity, so exactly one frame is shown and its button
            ' disabled while the rest are hidden and enabled. For example, clicking _cmdFrames_2
            ' shows only _fraOptions_2 and disables only that button.
            frames(i).Visible = buttons(i) Is eventSender
            buttons(i).Enabled = buttons(i) IsNot eventSender
        Next
    End Sub

    ''' <summary>
    ''' Cancel closes the form, and the tmp values go with it. Save keeps them when TestNewValues
    ''' agrees, in the pulled settings and the INI that LoadPulledSettings reads at the next start;
    ''' when the user declines, the form stays open.
    ''' </summary>
    Private Sub cmdOptions_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _cmdOptions_0.Click, _cmdOptions_1.Click
        ' The buttons are told apart by control name, so renaming one in the designer leaves its
        ' click doing nothing.
        Select Case CType(eventSender, Control).Name
            Case "_cmdOptions_0"
                Me.Close()
            Case "_cmdOptions_1"
                If TestNewValues() Then
                    ' Writing happens only when blnItChanged is set, but the form closes either
                    ' way once TestNewValues agrees.
                    If blnItChanged Then SaveNewValues()
                    Me.Close()
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Each step copies one tmp value into its pulled variable and then writes that pulled value,
    ''' so memory and the INI hold the same text. Keys 01, 15, 33 and 34 are never written here.
    ''' </summary>
    Private Sub SaveNewValues()
        ' The path is built once from the data folder and INI name and reused for every write
        ' below.
        Dim sIni As String = sApplicationDataPath & sIniPath
        pulledFontSize = tmpFontSize
        WriteIni(sIni, "Settings", "UserSetting02", pulledFontSize, m_CryptoKey)
        pulledComment = tmpComment
        WriteIni(sIni, "Settings", "UserSetting03", pulledComment, m_CryptoKey)
        pulledMinimizeWhenReading = tmpMinimizeWhenReading
        WriteIni(sIni, "Settings", "UserSetting04", pulledMinimizeWhenReading, m_CryptoKey)
        ' This is the only converted value. CBool turns text such as "1" or "true" into a Boolean,
        ' which is then stored as "True" or "False". Text that is neither throws here, after keys
        ' 02 to 04 are already written.
        pulledSingleClickPageTurning = CBool(tmpSingleClickPageTurning)
        WriteIni(sIni, "Settings", "UserSetting05", CStr(pulledSingleClickPageTurning), m_CryptoKey)
        pulledShowAgentCharacter = tmpShowAgentCharacter
        WriteIni(sIni, "Settings", "UserSetting06", pulledShowAgentCharacter, m_CryptoKey)
        pulledScreenSizeAtStartup = tmpScreenSizeAtStartup
        WriteIni(sIni, "Settings", "UserSetting07", pulledScreenSizeAtStartup, m_CryptoKey)
        pulledAutoBookmark = tmpAutoBookmark
        WriteIni(sIni, "Settings", "UserSetting08", pulledAutoBookmark, m_CryptoKey)
        pulledAIFirstName = tmpAIFirstName
        WriteIni(sIni, "Settings", "UserSetting09", pulledAIFirstName, m_CryptoKey)
        pulledTTSType = tmpTTSType
        WriteIni(sIni, "Settings", "UserSetting10", pulledTTSType, m_CryptoKey)
        pulledAgentScale = tmpAgentScale
        WriteIni(sIni, "Settings", "UserSetting11", pulledAgentScale, m_CryptoKey)
        pulledAgentSpeed = tmpAgentSpeed
        WriteIni(sIni, "Settings", "UserSetting12", pulledAgentSpeed, m_CryptoKey)
        pulledAgentPitch = tmpAgentPitch
        WriteIni(sIni, "Settings", "UserSetting13", pulledAgentPitch, m_CryptoKey)
        pulledAgentVoice = tmpAgentVoice
        WriteIni(sIni, "Settings", "UserSetting14", pulledAgentVoice, m_CryptoKey)
        pulledBookmark_Color = tmpBookmark_Color
        WriteIni(sIni, "Settings", "UserSetting16", pulledBookmark_Color, m_CryptoKey)
        pulledMobilePageWidth = tmpMobilePageWidth
        WriteIni(sIni, "Settings", "UserSetting17", pulledMobilePageWidth, m_CryptoKey)
        pulledMobilePageHeight = tmpMobilePageHeight
        WriteIni(sIni, "Settings", "UserSetting18", pulledMobilePageHeight, m_CryptoKey)
        pulledMobileFontface = tmpMobileFontface
        WriteIni(sIni, "Settings", "UserSetting19", pulledMobileFontface, m_CryptoKey)
        pulledMobileFontSize = tmpMobileFontSize
        WriteIni(sIni, "Settings", "UserSetting20", pulledMobileFontSize, m_CryptoKey)
        pulledMobileBG_Color = tmpMobileBG_Color
        WriteIni(sIni, "Settings", "UserSetting21", pulledMobileBG_Color, m_CryptoKey)
        pulledMobileFG_Color = tmpMobileFG_Color
        WriteIni(sIni, "Settings", "UserSetting22", pulledMobileFG_Color, m_CryptoKey)
        pulledMobileMaintainLineBreaks = tmpMobileMaintainLineBreaks
        WriteIni(sIni, "Settings", "UserSetting23", pulledMobileMaintainLineBreaks, m_CryptoKey)
        pulledSapiVoice = tmpSapiVoice
        WriteIni(sIni, "Settings", "UserSetting24", pulledSapiVoice, m_CryptoKey)
        pulledSapiRate = tmpSapiRate
        WriteIni(sIni, "Settings", "UserSetting25", pulledSapiRate, m_CryptoKey)
        pulledSapiVolume = tmpSapiVolume
        WriteIni(sIni, "Settings", "UserSetting26", pulledSapiVolume, m_CryptoKey)
        pulledSapiFormat = tmpSapiFormat
        WriteIni(sIni, "Settings", "UserSetting27", pulledSapiFormat, m_CryptoKey)
        pulledSapiAudioOutput = tmpSapiAudioOutput
        WriteIni(sIni, "Settings", "UserSetting28", pulledSapiAudioOutput, m_CryptoKey)
        pulledSapiHighlightWordsPreference = tmpSapiHighlightWordsPreference
        WriteIni(sIni, "Settings", "UserSetting29", pulledSapiHighlightWordsPreference, m_CryptoKey)
        pulledShowComment = tmpShowComment
        WriteIni(sIni, "Settings", "UserSetting30", pulledShowComment, m_CryptoKey)
        pulledShowRightPanel = tmpShowRightPanel
        WriteIni(sIni, "Settings", "UserSetting31", pulledShowRightPanel, m_CryptoKey)
        pulledShowPreviewDuringClick = tmpShowPreviewDuringClick
        WriteIni(sIni, "Settings", "UserSetting32", pulledShowPreviewDuringClick, m_CryptoKey)
        ' The picture settings come in pairs of a use-default flag and the custom path chosen in
        ' cmdSetPic_Click.
        pulledUseDefPreviewPic = tmpUseDefPreviewPic
        WriteIni(sIni, "Settings", "UserSetting35", pulledUseDefPreviewPic, m_CryptoKey)
        pulledPreviewPicPath = tmpPreviewPicPath
        WriteIni(sIni, "Settings", "UserSetting36", pulledPreviewPicPath, m_CryptoKey)
        pulledUseDefCommentPic = tmpUseDefCommentPic
        WriteIni(sIni, "Settings", "UserSetting37", pulledUseDefCommentPic, m_CryptoKey)
        pulledCommentPicPath = tmpCommentPicPath
        WriteIni(sIni, "Settings", "UserSetting38", pulledCommentPicPath, m_CryptoKey)
        pulledUseDefCategoriesPic = tmpUseDefCategoriesPic
        WriteIni(sIni, "Settings", "UserSetting39", pulledUseDefCategoriesPic, m_CryptoKey)
        pulledCategoriesPicPath = tmpCategoriesPicPath
        WriteIni(sIni, "Settings", "UserSetting40", pulledCategoriesPicPath, m_CryptoKey)
        ' The full font file path set by cmbMobileFontFace_SelectedIndexChanged is written last,
        ' under key 41.
        pulledMobileFontFileAndPath = tmpMobileFontFileAndPath
        WriteIni(sIni, "Settings", "UserSetting41", pulledMobileFontFileAndPath, m_CryptoKey)
    End Sub

    ''' <summary>
    ''' The list leaves the sample voice out, so the voice is found by its description, not by the
    ''' index. It follows the list also while the form loads, so the test speaks with the saved
    ''' voice; the choice is recorded in TestNewValues.
    ''' </summary>
    Private Sub VoiceCB_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles VoiceCB.SelectedIndexChanged
        Dim VoiceToken As ISpeechObjectToken
        ' Every installed voice is compared, not only up to the first match. If two voices share a
        ' description the last one wins, and if none matches the voice stays unchanged.
        For Each VoiceToken In objVoice.GetVoices
            If VoiceToken.GetDescription() = CStr(VoiceCB.SelectedItem) Then objVoice.Voice = VoiceToken
        Next
    End Sub

    Private Sub StopBtn_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles StopBtn.Click
        ' Speaking nothing with the purge flag ends the test sentence.
        objVoice.Speak(vbNullString, SpeechLib.SpeechVoiceSpeakFlags.SVSFPurgeBeforeSpeak)
        ' After the purge, the speaking state is cleared with both flags False.
        SetSpeakingState(False, False)
    End Sub

    ''' <summary>
    ''' Loads the character as the Agent viewer does, once, and lets it say a line with the voice,
    ''' speed and pitch on the form.
    ''' </summary>
    Private Sub cmdTestVoice_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdTestVoice.Click
        ' The character is loaded on the first test only. Later clicks reuse MSAgent and AgentChar
        ' and only change the voice, speed and pitch.
        If MSAgent Is Nothing Then
            MSAgent = New AgentObjects.AgentClass
            MSAgent.Characters.Load("MitchCharacter", My.Application.Info.DirectoryPath & "\bin\MitchCharacter.acs")
            AgentChar = MSAgent.Characters("MitchCharacter")
            ' &H409 is the Windows language ID for US English.
            AgentChar.LanguageID = &H409
        End If
        ' The voice comes from tmpAgentVoice, the unsaved choice, so the test uses what the form
        ' shows even before Save.
        AgentChar.TTSModeID = tmpAgentVoice
        AgentChar.Show(mblnAgentAlwaysFast)
        ' The speed and pitch tags come from the two up-downs and the name from the first text
        ' box. For example, speed 150 and pitch 100 give "\Spd=150\\Pit=100\Hello " followed by
        ' the name.
        AgentChar.Speak("\Spd=" & nudAgentSpeed.Value & "\\Pit=" & nudAgentPitch.Value & "\Hello " & _tbOptions_0.Text & ", this is how I will sound when I read to you.")
    End Sub

    ''' <summary>
    ''' The same two installers that registration offers, each after its own question.
    ''' </summary>
    Private Sub cmdInstallAgent_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdInstallAgent.Click
        ' The two questions are independent, so declining the first still asks the second. Each
        ' installer runs through ExecCmd from the bin folder under the program directory.
        If MsgBox("This will install the Microsoft Agent 2.0 Windows component." & vbNewLine & "Proceed?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            ExecCmd(My.Application.Info.DirectoryPath & "\bin\MSAgent.exe")
        End If
        If MsgBox("This will install the Microsoft Agent Text to Speech Windows component." & vbNewLine & "Proceed?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            ExecCmd(My.Application.Info.DirectoryPath & "\bin\tv_enua.exe")
        End If
    End Sub

    ''' <summary>
    ''' The face and its file path share the index; the path to keep is the whole one. The sample
    ''' text shows the face.
    ''' </summary>
    Private Sub cmbMobileFontFace_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbMobileFontFace.SelectedIndexChanged
        ' This is skipped while the form fills its controls, so loading the saved face does not
        ' overwrite tmp values or rebuild the sample font.
        If blnFormInitializing Then Exit Sub
        tmpMobileFontface = cmbMobileFontFace.Text
        ' Keeping the path list on the same index relies on both combos being filled in the same
        ' order.
        cmbMobileFontPath.SelectedIndex = cmbMobileFontFace.SelectedIndex
        ' The whole file name and path is looked up in the font picker by face name.
        tmpMobileFontFileAndPath = iuc_FontPicker1.getFontFilenameAndPath(tmpMobileFontface)
        ' The sample uses the current tmp size parsed by CSng, so a size text that is not numeric
        ' throws here.
        tbMobileSampleText.Font = New Font(tmpMobileFontface, CSng(tmpMobileFontSize))
    End Sub

    Private Sub cmbMobileFontSize_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbMobileFontSize.SelectedIndexChanged
        If blnFormInitializing Then Exit Sub
        ' The size is kept as text and parsed only when the sample font is built. For example,
        ' "12" becomes 12.0 points.
        tmpMobileFontSize = cmbMobileFontSize.Text
        tbMobileSampleText.Font = New Font(tmpMobileFontface, CSng(tmpMobileFontSize))
    End Sub

    Private Sub cmbMobileScreenSize_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbMobileScreenSize.SelectedIndexChanged
        If blnFormInitializing Then Exit Sub
        ' The items read width & " By " & height, as myInitialize matches them.
        Dim strSize() As String = Split(cmbMobileScreenSize.Text, " By ")
        tmpMobilePageWidth = strSize(0)
        tmpMobilePageHeight = strSize(1)
    End Sub

    ''' <summary>
    ''' The custom picture of the panel whose button was clicked, shown beside its option.
    ''' </summary>
    Private Sub cmdSetPic_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSetPreviewPic.Click, cmdSetCommentPic.Click, cmdSetCategoriesPic.Click
        ' The filter lists .jpeg in the pattern but not in the label, so both spellings of JPEG
        ' are offered.
        comdiagLocatePictureOpen.Filter = "Pictures (*.jpg;*.gif;*.bmp;*.png)|*.jpg;*.jpeg;*.gif;*.bmp;*.png"
        ' Cancel leaves the tmp path and the picture unchanged.
        If comdiagLocatePictureOpen.ShowDialog() <> DialogResult.OK Then Exit Sub
        ' The button is identified by control name, so each case pairs one button with its own tmp
        ' path and image box.
        Select Case CType(eventSender, Control).Name
            Case "cmdSetPreviewPic"
                tmpPreviewPicPath = comdiagLocatePictureOpen.FileName
                ' Image.FromFile keeps the file open while the image is in use. A file that is not
                ' a valid picture throws after the tmp path has already been set.
                _imgPreviewDefault_1.Image = Image.FromFile(tmpPreviewPicPath)
            Case "cmdSetCommentPic"
                tmpCommentPicPath = comdiagLocatePictureOpen.FileName
                _imgCommentDefault_1.Image = Image.FromFile(tmpCommentPicPath)
            Case "cmdSetCategoriesPic"
                tmpCategoriesPicPath = comdiagLocatePictureOpen.FileName
                _imgCategoriesDefault_1.Image = Image.FromFile(tmpCategoriesPicPath)
        End Select
    End Sub

End Class
