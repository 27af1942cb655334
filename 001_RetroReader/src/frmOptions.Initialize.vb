' Loads the options dialog from the pulled* settings into tmp* working copies and into the
' controls, and writes later control changes back into those tmp* values. myInitialize sets
' blnFormInitializing for its whole run, and every change handler here returns at once while that
' flag is True, so the selections made while loading do not overwrite the tmp* values. Settings
' are held as strings such as "True"/"False", sizes and voice descriptions, and each is matched to
' a control state by exact comparison. It also builds an SpVoice, fills the voice and audio-output
' lists from it, and applies the stored SAPI settings. Closing saves the form position, reopens
' and reinitialises frmDorberexLibrary, and releases the voice and agent objects.
Imports SpeechLib

Partial Friend Class frmOptions
	Inherits System.Windows.Forms.Form


	''' <summary>
	''' Copies every pulled* setting into its tmp* twin and sets the matching control, so the dialog
	''' edits the tmp* copies and not the pulled* values. The flag is set first because later lines
	''' change SelectedIndex and CheckState, which raise the handlers below.
	''' </summary>
	Public Sub myInitialize()
		blnFormInitializing = True

        ' From here on any failing statement is skipped and the next one runs. A non-numeric speed
        ' in CInt, or setting SelectedIndex 0 on an empty list, leaves that control as it was and
        ' loading goes on.
        On Error Resume Next

		tmpFontSize = pulledFontSize
		tmpMobilePageWidth = pulledMobilePageWidth
		tmpMobilePageHeight = pulledMobilePageHeight
		tmpMobileFontface = pulledMobileFontface
		tmpMobileFontSize = pulledMobileFontSize
		tmpMobileBG_Color = pulledMobileBG_Color
		' Colours are stored as names and rebuilt with Color.FromName. The same colour goes to the
		' sample text and to both the original and chosen colour of the picker, so the picker
		' opens showing no change.
		tmpColorMobileBackground = Color.FromName(pulledMobileBG_Color)
		tbMobileSampleText.BackColor = tmpColorMobileBackground
		Me.tbMobileSampleText.BackColor = tmpColorMobileBackground
		WebColorPicker3.UCI_OriginalColor = tmpColorMobileBackground
        WebColorPicker3.UCI_ChosenColor = tmpColorMobileBackground
		tmpMobileFG_Color = pulledMobileFG_Color
		tmpColorMobileFont = Color.FromName(pulledMobileFG_Color)
		tbMobileSampleText.ForeColor = tmpColorMobileFont
		Me.tbMobileSampleText.ForeColor = tmpColorMobileFont
		WebColorPicker2.UCI_OriginalColor = tmpColorMobileFont
        WebColorPicker2.UCI_ChosenColor = tmpColorMobileFont
		tmpBookmark_Color = pulledBookmark_Color
		tmpColorBookmark = Color.FromName(pulledBookmark_Color)
		coldiagBookmark.Color = tmpColorBookmark
		pbBookmarkColorChip.BackColor = tmpColorBookmark
        WebColorPicker1.UCI_OriginalColor = tmpColorBookmark
        WebColorPicker1.UCI_ChosenColor = tmpColorBookmark

		tmpMobileFontFileAndPath = pulledMobileFontFileAndPath
		tmpMobileMaintainLineBreaks = pulledMobileMaintainLineBreaks

		iuc_FontPicker1.UCI_KeyGuess = "YOUR_FONTPICKER_KEY"
		iuc_FontPicker1.gatherTheFonts()
		' The two lists are split in parallel, so index n of fontnames pairs with index n of
		' fontpaths. The face and path combo boxes rely on that shared index.
		fontnames = Split(iuc_FontPicker1.UCI_FontNames, "|")
		fontpaths = Split(iuc_FontPicker1.UCI_FontFileNamesAndPaths, "|")

		Dim intCounter As Short
		cmbMobileFontFace.Items.Clear()
		cmbMobileFontPath.Items.Clear()
		' The loop stops one short of UBound, so the last split element is never added. For
		' example, "A|B|" splits into three elements with UBound 2, and only A and B are added.
		For intCounter = 0 To UBound(fontnames) - 1
			cmbMobileFontFace.Items.Add(fontnames(intCounter))
			cmbMobileFontPath.Items.Add(fontpaths(intCounter))
		Next intCounter

		' Selects the first face whose text equals the stored face exactly. If none matches, the
		' face box keeps no selection.
		For intCounter = 0 To UBound(fontnames) - 1
			If cmbMobileFontFace.Items.Item(intCounter).ToString = tmpMobileFontface Then
				cmbMobileFontFace.SelectedIndex = intCounter
				Exit For
			End If
		Next intCounter

		cmbMobileFontSize.Items.Clear()
		cmbMobileFontSize.Items.Add("6")
		cmbMobileFontSize.Items.Add("7")
		cmbMobileFontSize.Items.Add("8")
		cmbMobileFontSize.Items.Add("9")
		cmbMobileFontSize.Items.Add("10")
		cmbMobileFontSize.Items.Add("11")
		cmbMobileFontSize.Items.Add("12")
		cmbMobileFontSize.Items.Add("14")
		cmbMobileFontSize.Items.Add("16")
		cmbMobileFontSize.Items.Add("18")
		cmbMobileFontSize.Items.Add("20")
		cmbMobileFontSize.Items.Add("24")
		cmbMobileFontSize.Items.Add("26")
		cmbMobileFontSize.Items.Add("28")

		' Picks the first listed size that is equal to or larger than the stored size. A stored
		' "13" passes 6 to 12 and stops at "14" (index 7). A stored "30" exceeds "28", so nothing
		' is selected.
		For intCounter = 0 To cmbMobileFontSize.Items.Count - 1
			If CDbl(cmbMobileFontSize.Items.Item(intCounter).ToString) = CDbl(tmpMobileFontSize) Then
				cmbMobileFontSize.SelectedIndex = intCounter
				Exit For
			ElseIf CDbl(cmbMobileFontSize.Items.Item(intCounter).ToString) > CDbl(tmpMobileFontSize) Then
				cmbMobileFontSize.SelectedIndex = intCounter
				Exit For
			End If
		Next intCounter

		' Screen sizes are matched by building the item text, as in "240 By 320" from width 240
		' and height 320. Any other spelling leaves the box unselected.
		For intCounter = 0 To cmbMobileScreenSize.Items.Count - 1
			If cmbMobileScreenSize.Items.Item(intCounter).ToString = (tmpMobilePageWidth & " By " & tmpMobilePageHeight) Then
				cmbMobileScreenSize.SelectedIndex = intCounter
				Exit For
			End If
		Next intCounter

		tmpMobileMaintainLineBreaks = pulledMobileMaintainLineBreaks

		' Only the exact text "True" checks the box. Every other value, empty included, unchecks
		' it.
		If tmpMobileMaintainLineBreaks = "True" Then
			chkMobileMaintainLineBreaks.CheckState = CheckState.Checked
		Else
			chkMobileMaintainLineBreaks.CheckState = CheckState.Unchecked
		End If

		'bring in the mdi's global variables
		tmpComment = pulledComment
		' These remaining settings are copied before any control is set, so each block below reads
		' only tmp* values.
		tmpMinimizeWhenReading = pulledMinimizeWhenReading
		tmpSingleClickPageTurning = pulledSingleClickPageTurning
		tmpShowAgentCharacter = pulledShowAgentCharacter
		tmpScreenSizeAtStartup = pulledScreenSizeAtStartup
		tmpAutoBookmark = pulledAutoBookmark
		tmpAIFirstName = pulledAIFirstName

		tmpTTSType = pulledTTSType
		tmpAgentScale = pulledAgentScale
		tmpAgentSpeed = pulledAgentSpeed
		tmpAgentPitch = pulledAgentPitch
		tmpAgentVoice = pulledAgentVoice
		tmpSapiVoice = pulledSapiVoice
		tmpSapiRate = pulledSapiRate
		tmpSapiVolume = pulledSapiVolume
		tmpSapiFormat = pulledSapiFormat
		tmpSapiAudioOutput = pulledSapiAudioOutput
		tmpSapiHighlightWordsPreference = pulledSapiHighlightWordsPreference
		tmpShowComment = pulledShowComment
		tmpShowRightPanel = pulledShowRightPanel
		tmpShowPreviewDuringClick = pulledShowPreviewDuringClick

		tmpUseDefPreviewPic = pulledUseDefPreviewPic
		tmpPreviewPicPath = pulledPreviewPicPath
		tmpUseDefCommentPic = pulledUseDefCommentPic
		tmpCommentPicPath = pulledCommentPicPath
		tmpUseDefCategoriesPic = pulledUseDefCategoriesPic
		tmpCategoriesPicPath = pulledCategoriesPicPath

        'frmOptions
        '_optOptionsFontSize_0 = 7
        '_optOptionsFontSize_1 = 8
        '_optOptionsFontSize_2 = 9
        '_optOptionsFontSize_3 = 10
        If tmpFontSize = "7" Then
            ' Only "7" to "10" select a radio button (_0 to _3). Any other stored size leaves
            ' every button as the designer set it.
            _optOptionsFontSize_0.Checked = True
        ElseIf tmpFontSize = "8" Then
            _optOptionsFontSize_1.Checked = True
        ElseIf tmpFontSize = "9" Then
            _optOptionsFontSize_2.Checked = True
        ElseIf tmpFontSize = "10" Then
            _optOptionsFontSize_3.Checked = True
        End If

		'frmOptions
		'tbOptions(1)
		If Trim(tmpComment) <> "" Then
			' A blank or whitespace-only comment is not copied, so the text box keeps its designer
			' text.
			_tbOptions_1.Text = tmpComment
		End If
		'frmOptions
		'chbOptions(1)
		If tmpMinimizeWhenReading = "False" Then
			'not checked
			_chbOptions_1.CheckState = System.Windows.Forms.CheckState.Unchecked
		ElseIf tmpMinimizeWhenReading = "True" Then
			'checked
			_chbOptions_1.CheckState = System.Windows.Forms.CheckState.Checked
		End If

		'frmOptions
		'chbOptions(2)
		'now "single click page turning"
		If tmpSingleClickPageTurning = "False" Then
			'not checked
			_chbOptions_2.CheckState = System.Windows.Forms.CheckState.Unchecked
		ElseIf tmpSingleClickPageTurning = "True" Then
			'checked
			_chbOptions_2.CheckState = System.Windows.Forms.CheckState.Checked
        End If

		'frmOptions
		'chbOptions(0)
		If tmpShowAgentCharacter = "False" Then
			'not checked
			_chbOptions_0.CheckState = System.Windows.Forms.CheckState.Unchecked
		ElseIf tmpShowAgentCharacter = "True" Then
			'checked
			_chbOptions_0.CheckState = System.Windows.Forms.CheckState.Checked
        End If

		'frmOptions
		'chbOptions(3)
		If tmpAutoBookmark = "False" Then
			'not checked
			_chbOptions_3.CheckState = System.Windows.Forms.CheckState.Unchecked
		ElseIf tmpAutoBookmark = "True" Then
			'checked
			_chbOptions_3.CheckState = System.Windows.Forms.CheckState.Checked
		End If

		'frmOptions
		'tbOptions(0)
		If Trim(tmpAIFirstName) <> "" Then
			' In each of the checkbox blocks above, only "True" or "False" changes the box. Any
			' other value leaves it in its designer state.
			_tbOptions_0.Text = tmpAIFirstName
		End If
		'frmOptions
		'optAgentScale(0)=small
		'optAgentScale(1)=medium
		'optAgentScale(2)=large
		If tmpAgentScale = "small" Then
			' The code matches "normal", not "medium", for the middle button _optAgentScale_1. Any
			' other text selects no scale.
			_optAgentScale_0.Checked = True
		ElseIf tmpAgentScale = "normal" Then
			_optAgentScale_1.Checked = True
		ElseIf tmpAgentScale = "large" Then
			_optAgentScale_2.Checked = True
		End If

		'frmOptions
		'optSpeechPlatform(0)=Agent
		'optSpeechPlatform(1)=SAPI

		If tmpTTSType = "Agent" Then
			' Only the exact text "Agent" picks the Agent platform. Every other value, empty
			' included, falls to SAPI and shows the SAPI panel instead.
			_optSpeechPlatform_0.Checked = True
			fraAgentControls.Visible = True
			fraSAPIControls.Visible = False
		Else
			_optSpeechPlatform_1.Checked = True
			fraAgentControls.Visible = False
			fraSAPIControls.Visible = True
		End If

		' Index n of cbAgentVoices pairs with the string ending in n.
		' cbAgentVoices_SelectedIndexChanged holds the reverse mapping, so the two lists must stay
		' in step. An unknown string leaves the selection unchanged.
		Select Case tmpAgentVoice
			Case "{CA141FD0-AC7F-11D1-97A3-006008273000}"
				cbAgentVoices.SelectedIndex = 0
			Case "{CA141FD0-AC7F-11D1-97A3-006008273001}"
				cbAgentVoices.SelectedIndex = 1
			Case "{CA141FD0-AC7F-11D1-97A3-006008273002}"
				cbAgentVoices.SelectedIndex = 2
			Case "{CA141FD0-AC7F-11D1-97A3-006008273003}"
				cbAgentVoices.SelectedIndex = 3
			Case "{CA141FD0-AC7F-11D1-97A3-006008273004}"
				cbAgentVoices.SelectedIndex = 4
			Case "{CA141FD0-AC7F-11D1-97A3-006008273005}"
				cbAgentVoices.SelectedIndex = 5
			Case "{CA141FD0-AC7F-11D1-97A3-006008273006}"
				cbAgentVoices.SelectedIndex = 6
			Case "{CA141FD0-AC7F-11D1-97A3-006008273007}"
				cbAgentVoices.SelectedIndex = 7
			Case "{CA141FD0-AC7F-11D1-97A3-006008273008}"
				cbAgentVoices.SelectedIndex = 8
			Case "{CA141FD0-AC7F-11D1-97A3-006008273009}"
				cbAgentVoices.SelectedIndex = 9
		End Select

		' A value outside the NumericUpDown range, or one that is not numeric, raises an error,
		' and On Error Resume Next skips the assignment.
		nudAgentSpeed.Value = CInt(tmpAgentSpeed)
		nudAgentPitch.Value = CInt(tmpAgentPitch)

		'frmOptions
		'chbOptions(5)
		'show bookmark comments?
		If tmpShowComment = "False" Then
			' Picture blocks below share one rule. "True" means the default picture. Otherwise an
			' existing file is shown as a custom picture. Otherwise the code falls back to the
			' default.
			_chbOptions_5.CheckState = System.Windows.Forms.CheckState.Unchecked
		ElseIf tmpShowComment = "True" Then
			_chbOptions_5.CheckState = System.Windows.Forms.CheckState.Checked
		End If

		'frmOptions
		'chbOptions, index 6 = "show right panel at startup"
		If tmpShowRightPanel = "False" Then
			'not checked
			_chbOptions_6.CheckState = System.Windows.Forms.CheckState.Unchecked
		ElseIf tmpShowRightPanel = "True" Then
			'checked
			_chbOptions_6.CheckState = System.Windows.Forms.CheckState.Checked
		End If

		'frmOptions, index 7 = Show pics when mouse hovers
		If tmpShowPreviewDuringClick = "False" Then
			'not checked
			_chbOptions_7.CheckState = System.Windows.Forms.CheckState.Unchecked
		ElseIf tmpShowPreviewDuringClick = "True" Then
			'checked
			_chbOptions_7.CheckState = System.Windows.Forms.CheckState.Checked
		End If


		'frmOptions
		'optPreviewPic(0)= "Use default pic"
		If tmpUseDefPreviewPic = "True" Then
			_optPreviewPic_0.Checked = True
			'let's ensure that the other indexes are not checked
			cmdSetPreviewPic.Enabled = False
			_imgPreviewDefault_1.Visible = False
		ElseIf System.IO.File.Exists(tmpPreviewPicPath) = True Then
			' Custom picture path exists: selects the custom option, enables the button to change
			' it, and shows the picture loaded by LoadPictureCopy.
			_optPreviewPic_1.Checked = True
			cmdSetPreviewPic.Enabled = True
			_imgPreviewDefault_1.Image = LoadPictureCopy(tmpPreviewPicPath)
			_imgPreviewDefault_1.Visible = True
		Else
			'the user does not have the pic that came with the app
			'we will force the num to zero...
			_optPreviewPic_0.Checked = True
			' The flag is rewritten to "True" so the saved choice matches the default option now
			' shown, not a file that is missing.
			tmpUseDefPreviewPic = "True"
			'let's ensure that the other indexes are not checked
			cmdSetPreviewPic.Enabled = False
			_imgPreviewDefault_1.Visible = False
		End If

		'frmOptions
		'optCommentPic(0) = "Use default pic"
		If tmpUseDefCommentPic = "True" Then
			_optCommentPic_0.Checked = True
			'let's ensure that the other indexes are not checked
			cmdSetCommentPic.Enabled = False
			_imgCommentDefault_1.Visible = False
		ElseIf System.IO.File.Exists(tmpCommentPicPath) = True Then
			_optCommentPic_1.Checked = True
			cmdSetCommentPic.Enabled = True
			_imgCommentDefault_1.Image = LoadPictureCopy(tmpCommentPicPath)
			_imgCommentDefault_1.Visible = True
		Else
			'the user does not have the pic that came with the app
			'we will force the num to zero...
			_optCommentPic_0.Checked = True
			' Same fallback as the preview picture: a missing comment picture file resets the
			' stored choice to the default.
			tmpUseDefCommentPic = "True"
			'let's ensure that the other indexes are not checked
			cmdSetCommentPic.Enabled = False
			_imgCommentDefault_1.Visible = False
		End If

		'frmOptions
		'optCategoriesPic(0) = "Use default pic"

		If tmpUseDefCategoriesPic = "True" Then
			_optCategoriesPic_0.Checked = True
			'let's ensure that the other indexes are not checked
			cmdSetCategoriesPic.Enabled = False
			_imgCategoriesDefault_1.Visible = False
		ElseIf System.IO.File.Exists(tmpCategoriesPicPath) = True Then
			_optCategoriesPic_1.Checked = True
			cmdSetCategoriesPic.Enabled = True
			_imgCategoriesDefault_1.Image = LoadPictureCopy(tmpCategoriesPicPath)
			_imgCategoriesDefault_1.Visible = True
		Else
			'the user does not have the pic that came with the app
			'we will force the num to zero...
			_optCategoriesPic_0.Checked = True
			' Same fallback for the categories picture: the stored flag becomes "True" when the
			' custom file is absent.
			tmpUseDefCategoriesPic = "True"
			'let's ensure that the other indexes are not checked
			cmdSetCategoriesPic.Enabled = False
			_imgCategoriesDefault_1.Visible = False
		End If

		'Crack open the hood of SAPI
		'and apply the user's archived settings
		objVoice = New SpVoice

		'Set the events to be handled at start up

		objVoice.EventInterests = objVoice.EventInterests Or SpeechLib.SpeechVoiceEvents.SVEPhoneme


		' Xor toggles the bit, so it clears viseme events only after this test shows they are on.
		' Without the test, Xor would switch them on.
		If (objVoice.EventInterests And SpeechLib.SpeechVoiceEvents.SVEViseme) = SpeechLib.SpeechVoiceEvents.SVEViseme Then
			objVoice.EventInterests = objVoice.EventInterests Xor SpeechLib.SpeechVoiceEvents.SVEViseme
		End If


		' Clearing first keeps repeated calls to myInitialize from listing the same voice twice.
		VoiceCB.Items.Clear()

        ' Get the set of voices and populate the drop down list
        Dim VoiceToken As ISpeechObjectToken

        For Each VoiceToken In objVoice.GetVoices
		    ' Voices whose description is "Sample TTS Voice" are left out, so list indexes count
		    ' only the voices that remain.
		    If (VoiceToken.GetDescription() <> "Sample TTS Voice") Then
			    VoiceCB.Items.Add(VoiceToken.GetDescription())
		    End If
        Next

		' The second voice is preferred when there is more than one. With no voices, SelectedIndex
		' 0 raises an error, which is skipped.
		If VoiceCB.Items.Count > 1 Then
			VoiceCB.SelectedIndex = 1
		Else
			VoiceCB.SelectedIndex = 0
		End If

		'Load the sample-rate formats list
		AddItemToFmtCB()

		'Set the initial state of the Rate and Volume sliders to the default.
		VoiceRateSldr.Value = objVoice.Rate
		' These slider values are provisional. They are set again near the end, after the stored
		' rate and volume are applied to objVoice.
		VoiceVolumeSldr.Value = objVoice.Volume

		'Set the displayed format
		FormatCB.Text = DefaultFmt

		'Set the default audio output list items
        Dim AudioOutputToken As ISpeechObjectToken

        ' With no audio outputs, a single NoAudioOutput entry is added and the box is disabled, so
        ' SelectedIndex 0 below still has an item to select.
        If objVoice.GetAudioOutputs().Count > 0 Then
            For Each AudioOutputToken In objVoice.GetAudioOutputs()
                AudioOutputCB.Items.Add(AudioOutputToken.GetDescription())
            Next
        Else
            AudioOutputCB.Items.Add(NoAudioOutput)
            AudioOutputCB.Enabled = False
        End If
        ' The first output is the default. A stored output set further down replaces it by text.
        AudioOutputCB.SelectedIndex = 0

		'Set the actual properties to match the displayed defaults.
		m_speakFlags = SpeechLib.SpeechVoiceSpeakFlags.SVSFlagsAsync Or SpeechLib.SpeechVoiceSpeakFlags.SVSFPurgeBeforeSpeak Or SpeechLib.SpeechVoiceSpeakFlags.SVSFIsXML

		'verify your global vars are not empty...
		If tmpSapiVolume <> "" Then
			' Empty strings mean no stored value, and the voice's own default is kept. A
			' non-numeric value fails in CInt and is skipped.
			objVoice.Volume = CInt(tmpSapiVolume)
		End If

		If tmpSapiRate <> "" Then
			objVoice.Rate = CInt(tmpSapiRate)
		End If

		If tmpSapiVoice <> "" Then
			' Setting Text picks the list entry with that description when one exists. That is why
			' the voice list is filled before this line.
			VoiceCB.Text = tmpSapiVoice
		End If

		If tmpSapiFormat <> "" Then
			FormatCB.Text = tmpSapiFormat
		End If


		If tmpSapiAudioOutput <> "" Then
			AudioOutputCB.Text = tmpSapiAudioOutput
		End If

		' Only "True" checks word highlighting. Any other value unchecks it.
		If tmpSapiHighlightWordsPreference = "True" Then
            chkHighlightWordsPreference.CheckState = System.Windows.Forms.CheckState.Checked
		Else
            chkHighlightWordsPreference.CheckState = System.Windows.Forms.CheckState.Unchecked
		End If

		'reset the sliders...

		'Set the initial state of the Rate and Volume sliders to the default.
		VoiceRateSldr.Value = objVoice.Rate
		' The sliders now show the stored rate and volume. Both were written to objVoice above and
		' are read back here, so the sliders match the voice.
		VoiceVolumeSldr.Value = objVoice.Volume

		'Since the Speech platform is idle at startup, set
		'the UI to reflect that state.
		SetSpeakingState(False, False)

		'at the very end...
		'..set his flag
		blnFormInitializing = False

	End Sub
	''' <summary>
	''' Releases the COM objects the dialog owns. GC.Collect runs after each release so the objects
	''' can be freed right away rather than at a later collection.
	''' </summary>
	Private Sub frmOptions_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

		' "Is Nothing = False" is a not-Nothing test. Setting objVoice to Nothing lets a later
		' test treat it as gone.
		If objVoice Is Nothing = False Then
			objVoice = Nothing
			GC.Collect()
		End If

		' A visible agent character is stopped and hidden before its reference is dropped, so it
		' does not stay on screen after the dialog closes.
		If AgentChar Is Nothing = False Then
			If AgentChar.Visible = True Then
				AgentChar.StopAll()
				AgentChar.Hide(mblnAgentAlwaysFast)
			End If
			AgentChar = Nothing
			GC.Collect()
		End If
		' The character is unloaded by name from the MSAgent Characters collection before MSAgent
		' itself is released.
		If MSAgent Is Nothing = False Then
			MSAgent.Characters.Unload("MitchCharacter")
			MSAgent = Nothing
			GC.Collect()
		End If

	End Sub


    ''' <summary>
    ''' Runs before FormClosed. It saves the window position and then shows and reinitialises the
    ''' library form, so that form reloads its settings each time this dialog closes.
    ''' </summary>
    Private Sub frmOptions_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Cancel is read and written back unchanged, so closing always goes ahead.
        Dim Cancel As Boolean = eventArgs.Cancel
        FormPosSave(Me)

        frmDorberexLibrary.Show()
        frmDorberexLibrary.myInitialize()

        eventArgs.Cancel = Cancel
    End Sub


    ''' <summary>
    ''' Maps the selected index back to the voice string, the reverse of the Select Case in
    ''' myInitialize. An index of -1 or above 9 leaves tmpAgentVoice unchanged.
    ''' </summary>
    Private Sub cbAgentVoices_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cbAgentVoices.SelectedIndexChanged

        ' Skipped while loading, so setting SelectedIndex in myInitialize does not rewrite
        ' tmpAgentVoice.
        If blnFormInitializing = True Then
            Exit Sub
        End If

        Select Case cbAgentVoices.SelectedIndex

            Case Is = 0
                tmpAgentVoice = "{CA141FD0-AC7F-11D1-97A3-006008273000}"
            Case Is = 1
                tmpAgentVoice = "{CA141FD0-AC7F-11D1-97A3-006008273001}"
            Case Is = 2
                tmpAgentVoice = "{CA141FD0-AC7F-11D1-97A3-006008273002}"
            Case Is = 3
                tmpAgentVoice = "{CA141FD0-AC7F-11D1-97A3-006008273003}"
            Case Is = 4
                tmpAgentVoice = "{CA141FD0-AC7F-11D1-97A3-006008273004}"
            Case Is = 5
                tmpAgentVoice = "{CA141FD0-AC7F-11D1-97A3-006008273005}"
            Case Is = 6
                tmpAgentVoice = "{CA141FD0-AC7F-11D1-97A3-006008273006}"
            Case Is = 7
                tmpAgentVoice = "{CA141FD0-AC7F-11D1-97A3-006008273007}"
            Case Is = 8
                tmpAgentVoice = "{CA141FD0-AC7F-11D1-97A3-006008273008}"
            Case Is = 9
                tmpAgentVoice = "{CA141FD0-AC7F-11D1-97A3-006008273009}"
        End Select
    End Sub
	'handles many of the chooseable options

    Private Sub chbOptions_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _chbOptions_3.CheckStateChanged, _chbOptions_2.CheckStateChanged, _chbOptions_7.CheckStateChanged, _chbOptions_5.CheckStateChanged, _chbOptions_6.CheckStateChanged, _chbOptions_1.CheckStateChanged, _chbOptions_0.CheckStateChanged
        ' One handler serves checkboxes 0, 1, 2, 3, 5, 6 and 7. It tells them apart by control
        ' Name, so renaming a control would silently stop its setting from being saved.
        Dim strOption As String

        ' Skipped while loading, so restoring saved states in myInitialize does not write them
        ' back to the tmp* values.
        If blnFormInitializing = True Then
            Exit Sub
        End If

        ' The sender's Name is matched against literal control names. Index 4 has no case and is
        ' not in the Handles list.
        strOption = CType(eventSender, Control).Name

        'frmOptions
        'chbOptions(0)
        Select Case strOption

            '*************************************
            'agent options....................
            '*************************************
            Case "_chbOptions_0"
                If _chbOptions_0.CheckState = System.Windows.Forms.CheckState.Checked Then
                    tmpShowAgentCharacter = "True"
                Else
                    tmpShowAgentCharacter = "False"
                End If

            Case "_chbOptions_1"
                '*************************************
                'minimize on read
                '*************************************
                If _chbOptions_1.CheckState = System.Windows.Forms.CheckState.Checked Then
                    tmpMinimizeWhenReading = "True"
                Else
                    tmpMinimizeWhenReading = "False"
                End If

            Case "_chbOptions_2"
                '*************************************
                'single click page turning
                '*************************************
                If _chbOptions_2.CheckState = System.Windows.Forms.CheckState.Checked Then
                    tmpSingleClickPageTurning = "True"
                Else
                    tmpSingleClickPageTurning = "False"
                End If

            Case "_chbOptions_3"
                '*************************************
                'auto bookmark
                '*************************************
                If _chbOptions_3.CheckState = System.Windows.Forms.CheckState.Checked Then
                    tmpAutoBookmark = "True"
                Else
                    tmpAutoBookmark = "False"
                End If


            Case "_chbOptions_5"
                'frmOptions
                'chbOptions(5)
                'show bookmark comments?...
                If _chbOptions_5.CheckState = System.Windows.Forms.CheckState.Checked Then
                    tmpShowComment = "True"
                Else
                    tmpShowComment = "False"
                End If

            Case "_chbOptions_6"
                'frmOptions
                'chbOptions(6)
                'show right panel on startup?
                If _chbOptions_6.CheckState = System.Windows.Forms.CheckState.Checked Then
                    tmpShowRightPanel = "True"
                Else
                    tmpShowRightPanel = "False"
                End If

            Case "_chbOptions_7"
                'frmOptions
                'chbOptions(7)
                'show pics when mouse hovers?
                If _chbOptions_7.CheckState = System.Windows.Forms.CheckState.Checked Then
                    tmpShowPreviewDuringClick = "True"
                Else
                    tmpShowPreviewDuringClick = "False"
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Stores "True" only for Checked. Any other state is stored as "False", the same pair of
    ''' strings myInitialize reads back.
    ''' </summary>
    Private Sub chkHighlightWordsPreference_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkHighlightWordsPreference.CheckStateChanged

        If blnFormInitializing = True Then
            Exit Sub
        End If

        If chkHighlightWordsPreference.CheckState = System.Windows.Forms.CheckState.Checked Then
            tmpSapiHighlightWordsPreference = "True"
        Else
            tmpSapiHighlightWordsPreference = "False"
        End If
    End Sub

    ''' <summary>
    ''' Keeps tmpMobileMaintainLineBreaks as "True" or "False", the same strings myInitialize
    ''' compares against when the dialog opens.
    ''' </summary>
    Private Sub chkMobileMaintainLineBreaks_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkMobileMaintainLineBreaks.CheckStateChanged


        If blnFormInitializing = True Then
            Exit Sub
        End If

        ' Only Checked gives "True". Unchecked, and any other state, gives "False".
        If chkMobileMaintainLineBreaks.CheckState = System.Windows.Forms.CheckState.Checked Then
            tmpMobileMaintainLineBreaks = "True"
        Else
            tmpMobileMaintainLineBreaks = "False"
        End If

    End Sub

End Class
