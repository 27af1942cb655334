' Handles events for the options dialog. It fills the SAPI audio format list and applies voice
' output, format, rate and volume changes to objVoice as soon as they are made. Radio buttons,
' text boxes and the color pickers record their values in tmp* fields. TestNewValues is the exit
' check: it checks the comment length, copies the remaining SAPI control values into tmp* fields,
' compares every tmp* field with its pulled* counterpart and asks whether to save. The selection
' and text handlers return early while blnFormInitializing is set, so loading stored values into
' the controls is not treated as a user edit.
Option Strict Off
Option Explicit On
Partial Friend Class frmOptions
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Fills FormatCB in a fixed order: sample rate, then bit depth, then mono before stereo.
	''' FormatCB_SelectedIndexChanged and TestNewValues read items back by SelectedIndex and cast
	''' them to SapiFormatListItem, so every entry must be of that type. Each display name is also
	''' the value saved as tmpSapiFormat.
	''' </summary>
	Private Sub AddItemToFmtCB()
		FormatCB.Items.Add(New SapiFormatListItem("SAFT8kHz8BitMono", SpeechLib.SpeechAudioFormatType.SAFT8kHz8BitMono))
		FormatCB.Items.Add(New SapiFormatListItem("SAFT8kHz8BitStereo", SpeechLib.SpeechAudioFormatType.SAFT8kHz8BitStereo))
		FormatCB.Items.Add(New SapiFormatListItem("SAFT8kHz16BitMono", SpeechLib.SpeechAudioFormatType.SAFT8kHz16BitMono))
		FormatCB.Items.Add(New SapiFormatListItem("SAFT8kHz16BitStereo", SpeechLib.SpeechAudioFormatType.SAFT8kHz16BitStereo))
		FormatCB.Items.Add(New SapiFormatListItem("SAFT11kHz8BitMono", SpeechLib.SpeechAudioFormatType.SAFT11kHz8BitMono))
		FormatCB.Items.Add(New SapiFormatListItem("SAFT11kHz8BitStereo", SpeechLib.SpeechAudioFormatType.SAFT11kHz8BitStereo))
		FormatCB.Items.Add(New SapiFormatListItem("SAFT11kHz16BitMono", SpeechLib.SpeechAudioFormatType.SAFT11kHz16BitMono))
		FormatCB.Items.Add(New SapiFormatListItem("SAFT11kHz16BitStereo", SpeechLib.SpeechAudioFormatType.SAFT11kHz16BitStereo))
		FormatCB.Items.Add(New SapiFormatListItem("SAFT12kHz8BitMono", SpeechLib.SpeechAudioFormatType.SAFT12kHz8BitMono))
		FormatCB.Items.Add(New SapiFormatListItem("SAFT12kHz8BitStereo", SpeechLib.SpeechAudioFormatType.SAFT12kHz8BitStereo))
		FormatCB.Items.Add(New SapiFormatListItem("SAFT12kHz16BitMono", SpeechLib.SpeechAudioFormatType.SAFT12kHz16BitMono))
		FormatCB.Items.Add(New SapiFormatListItem("SAFT12kHz16BitStereo", SpeechLib.SpeechAudioFormatType.SAFT12kHz16BitStereo))
		FormatCB.Items.Add(New SapiFormatListItem("SAFT16kHz8BitMono", SpeechLib.SpeechAudioFormatType.SAFT16kHz8BitMono))
		FormatCB.Items.Add(New SapiFormatListItem("SAFT16kHz8BitStereo", SpeechLib.SpeechAudioFormatType.SAFT16kHz8BitStereo))
		FormatCB.Items.Add(New SapiFormatListItem("SAFT16kHz16BitMono", SpeechLib.SpeechAudioFormatType.SAFT16kHz16BitMono))
		FormatCB.Items.Add(New SapiFormatListItem("SAFT16kHz16BitStereo", SpeechLib.SpeechAudioFormatType.SAFT16kHz16BitStereo))
		FormatCB.Items.Add(New SapiFormatListItem("SAFT22kHz8BitMono", SpeechLib.SpeechAudioFormatType.SAFT22kHz8BitMono))
		FormatCB.Items.Add(New SapiFormatListItem("SAFT22kHz8BitStereo", SpeechLib.SpeechAudioFormatType.SAFT22kHz8BitStereo))
		FormatCB.Items.Add(New SapiFormatListItem("SAFT22kHz16BitMono", SpeechLib.SpeechAudioFormatType.SAFT22kHz16BitMono))
		FormatCB.Items.Add(New SapiFormatListItem("SAFT22kHz16BitStereo", SpeechLib.SpeechAudioFormatType.SAFT22kHz16BitStereo))
		FormatCB.Items.Add(New SapiFormatListItem("SAFT24kHz8BitMono", SpeechLib.SpeechAudioFormatType.SAFT24kHz8BitMono))
		FormatCB.Items.Add(New SapiFormatListItem("SAFT24kHz8BitStereo", SpeechLib.SpeechAudioFormatType.SAFT24kHz8BitStereo))
		FormatCB.Items.Add(New SapiFormatListItem("SAFT24kHz16BitMono", SpeechLib.SpeechAudioFormatType.SAFT24kHz16BitMono))
		' This entry takes its display name from DefaultFmt rather than a literal. Whatever
		' DefaultFmt holds is the name shown and saved for the 24kHz 16-bit stereo format, and it
		' is what SpeakBtn_Click speaks after removing "SAFT".
		FormatCB.Items.Add(New SapiFormatListItem(DefaultFmt, SpeechLib.SpeechAudioFormatType.SAFT24kHz16BitStereo))
		FormatCB.Items.Add(New SapiFormatListItem("SAFT32kHz8BitMono", SpeechLib.SpeechAudioFormatType.SAFT32kHz8BitMono))
		FormatCB.Items.Add(New SapiFormatListItem("SAFT32kHz8BitStereo", SpeechLib.SpeechAudioFormatType.SAFT32kHz8BitStereo))
		FormatCB.Items.Add(New SapiFormatListItem("SAFT32kHz16BitMono", SpeechLib.SpeechAudioFormatType.SAFT32kHz16BitMono))
		FormatCB.Items.Add(New SapiFormatListItem("SAFT32kHz16BitStereo", SpeechLib.SpeechAudioFormatType.SAFT32kHz16BitStereo))
		FormatCB.Items.Add(New SapiFormatListItem("SAFT44kHz8BitMono", SpeechLib.SpeechAudioFormatType.SAFT44kHz8BitMono))
		FormatCB.Items.Add(New SapiFormatListItem("SAFT44kHz8BitStereo", SpeechLib.SpeechAudioFormatType.SAFT44kHz8BitStereo))
		FormatCB.Items.Add(New SapiFormatListItem("SAFT44kHz16BitMono", SpeechLib.SpeechAudioFormatType.SAFT44kHz16BitMono))
		FormatCB.Items.Add(New SapiFormatListItem("SAFT44kHz16BitStereo", SpeechLib.SpeechAudioFormatType.SAFT44kHz16BitStereo))
		FormatCB.Items.Add(New SapiFormatListItem("SAFT48kHz8BitMono", SpeechLib.SpeechAudioFormatType.SAFT48kHz8BitMono))
		FormatCB.Items.Add(New SapiFormatListItem("SAFT48kHz8BitStereo", SpeechLib.SpeechAudioFormatType.SAFT48kHz8BitStereo))
		FormatCB.Items.Add(New SapiFormatListItem("SAFT48kHz16BitMono", SpeechLib.SpeechAudioFormatType.SAFT48kHz16BitMono))
		FormatCB.Items.Add(New SapiFormatListItem("SAFT48kHz16BitStereo", SpeechLib.SpeechAudioFormatType.SAFT48kHz16BitStereo))
	End Sub
	
	''' <summary>
	''' Returns base with the flag bits cleared when cond is 0 and set for any other value. For
	''' example, with base 5 and flag 4, cond 0 gives 1 and cond 1 gives 5; with base 1 and flag 4,
	''' cond 1 gives 5.
	''' </summary>
	Private Function SetOrClearFlag(ByVal cond As Integer, ByVal base As Integer, ByVal flag As Integer) As Integer
		If cond = 0 Then
			SetOrClearFlag = base And Not flag
		Else
			SetOrClearFlag = base Or flag
		End If
	End Function
	
	''' <summary>
	''' The Speak button is re-enabled in every case, while the Stop button follows bSpeaking. The
	''' pause state is only stored here.
	''' </summary>
	Private Sub SetSpeakingState(ByVal bSpeaking As Boolean, ByVal bPaused As Boolean)
        SpeakBtn.Enabled = True
		StopBtn.Enabled = bSpeaking
		m_bPaused = bPaused
	End Sub
	
    Private Sub AudioOutputCB_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles AudioOutputCB.SelectedIndexChanged
		' Skipped while the form loads its controls, so filling the combo does not reassign the
		' output device.
		If blnFormInitializing Then Exit Sub
		' Any failure below, including an index with no matching output, jumps to the message at
		' AudioCBError and leaves the current output unchanged.
		On Error GoTo AudioCBError
		' GetAudioOutputs with two empty arguments applies no filter. The combo's SelectedIndex is
		' used directly as the index into that collection, so AudioOutputCB must list the outputs
		' in the same order as the enumeration.
		objVoice.AudioOutput = objVoice.GetAudioOutputs("", "").Item(AudioOutputCB.SelectedIndex)
		'You can set the format and pitch of the audio stream right now
		FormatCB_SelectedIndexChanged(FormatCB, New System.EventArgs())
        ' Keeps the success path from falling through into the error label and showing a message.
        Exit Sub
AudioCBError:
        MsgBox("Set audio output error: " & vbNewLine & Err.Description)
	End Sub
	
    Private Sub FormatCB_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles FormatCB.SelectedIndexChanged
        ' Skipped during initialization, so loading a stored format does not touch the stream
        ' before the form is ready.
        If blnFormInitializing Then Exit Sub
        Try
            ' With this set to False, SAPI does not swap in its own preferred format when the
            ' stream is assigned on the next line, so the type chosen below is kept.
            objVoice.AllowAudioOutputFormatChangesOnNextSet = False
            ' A SelectedIndex of -1, or an item that is not a SapiFormatListItem, throws here and
            ' ends up in the Catch.
            objVoice.AudioOutputStream.Format.Type = CType(FormatCB.Items.Item(FormatCB.SelectedIndex), SapiFormatListItem).SapiFormatID
            ' The stream is assigned back to the voice so that the changed Format.Type takes
            ' effect on the output.
            objVoice.AudioOutputStream = objVoice.AudioOutputStream
        Catch ex As Exception
            ' Nothing resets FormatCB after a failure, so the failed selection stays in the combo
            ' and TestNewValues will still record its name.
            MsgBox("There was an Error setting the Format: " & vbNewLine & "Try setting the Format one level lower, like from 48KHz to 44KHz and then trying it again" & vbNewLine & "Here is the technical description of the error." & vbNewLine & ex.Message)
        End Try
    End Sub

    Private Sub SpeakBtn_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SpeakBtn.Click
        Try
            ' Builds the test sentence from the current selections, removing "SAFT" from the
            ' format name; for example, "SAFT22kHz16BitMono" is spoken as "22kHz16BitMono". If
            ' VoiceCB or FormatCB has no selection, the item lookup throws and the Catch handles
            ' it.
            testSAPIWords = "This is what I sound like with my voice set to " & VoiceCB.Items.Item(VoiceCB.SelectedIndex) & " with my rate set to " & VoiceRateSldr.Value & ", volume at " & VoiceVolumeSldr.Value & " and my format set to " & CType(FormatCB.Items.Item(FormatCB.SelectedIndex), SapiFormatListItem).SapiFormatName.Replace("SAFT", "") & " ."
            ' The condition is True whatever the value of m_bPaused, so Speak runs on every click.
            If Not (m_bPaused And False) Then
                objVoice.Speak(testSAPIWords, m_speakFlags)
            End If
            ' Runs only after Speak returns without throwing, and enables the Stop button.
            SetSpeakingState(True, False)
        Catch ex As Exception
            MsgBox("There was an Error: " & vbNewLine & "Try setting the Format one level lower, like from 48KHz to 44KHz and then trying it again" & vbNewLine & "Here is the technical description of the error." & vbNewLine & ex.Message)
            ' After an error the Stop button is disabled and the existing pause state is kept.
            SetSpeakingState(False, m_bPaused)
        End Try
    End Sub

    Private Sub VoiceRateSldr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VoiceRateSldr.Scroll
        ' The rate applies to the live voice right away so the next test sentence uses it. It is
        ' only recorded for saving when TestNewValues reads the slider.
        objVoice.Rate = VoiceRateSldr.Value
    End Sub

    ''' <summary>
    ''' CheckedChanged fires both for the button that loses its check and the one that gains it.
    ''' Only the checked sender is acted on, so exactly one of "small", "normal" or "large" ends up
    ''' in tmpAgentScale.
    ''' </summary>
    Private Sub optAgentScale_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _optAgentScale_0.CheckedChanged, _optAgentScale_1.CheckedChanged, _optAgentScale_2.CheckedChanged
        If blnFormInitializing Then Exit Sub
        ' eventSender is typed Object, so Checked is resolved by late binding, which Option Strict
        ' Off allows.
        If eventSender.Checked Then
            Dim senderName As String = CType(eventSender, Control).Name
            Select Case senderName
                Case "_optAgentScale_0"
                    tmpAgentScale = "small"
                Case "_optAgentScale_1"
                    tmpAgentScale = "normal"
                Case "_optAgentScale_2"
                    tmpAgentScale = "large"
            End Select
        End If
    End Sub

    ''' <summary>
    ''' The choice is stored as the strings "True" or "False" because TestNewValues compares it as
    ''' text with pulledUseDefCategoriesPic. Choosing the default disables the custom-picture button
    ''' and hides the image; choosing custom enables the button and shows it.
    ''' </summary>
    Private Sub optCategoriesPic_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _optCategoriesPic_0.CheckedChanged, _optCategoriesPic_1.CheckedChanged
        If blnFormInitializing Then Exit Sub
        If eventSender.Checked Then
            Dim senderName As String = CType(eventSender, Control).Name
            Select Case senderName
                Case "_optCategoriesPic_0"
                    tmpUseDefCategoriesPic = "True"
                    cmdSetCategoriesPic.Enabled = False
                    _imgCategoriesDefault_1.Visible = False
                Case "_optCategoriesPic_1"
                    tmpUseDefCategoriesPic = "False"
                    cmdSetCategoriesPic.Enabled = True
                    _imgCategoriesDefault_1.Visible = True
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Works the same way as the categories handler, but for the comment picture: the
    ''' "True"/"False" string goes into tmpUseDefCommentPic, and the set button and image are
    ''' toggled to match.
    ''' </summary>
    Private Sub optCommentPic_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _optCommentPic_0.CheckedChanged, _optCommentPic_1.CheckedChanged
        If blnFormInitializing Then Exit Sub
        If eventSender.Checked Then
            Dim senderName As String = CType(eventSender, Control).Name
            Select Case senderName
                Case "_optCommentPic_0"
                    tmpUseDefCommentPic = "True"
                    cmdSetCommentPic.Enabled = False
                    _imgCommentDefault_1.Visible = False
                Case "_optCommentPic_1"
                    tmpUseDefCommentPic = "False"
                    cmdSetCommentPic.Enabled = True
                    _imgCommentDefault_1.Visible = True
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Changes the font of the sample label so the size can be previewed, and records the size as
    ''' the string "7" to "10" so it can be compared with pulledFontSize.
    ''' </summary>
    Private Sub optOptionsFontSize_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _optOptionsFontSize_0.CheckedChanged, _optOptionsFontSize_1.CheckedChanged, _optOptionsFontSize_2.CheckedChanged, _optOptionsFontSize_3.CheckedChanged
        If blnFormInitializing Then Exit Sub
        If eventSender.Checked Then
            Dim senderName As String = CType(eventSender, Control).Name
            Select Case senderName
                Case "_optOptionsFontSize_0"
                    _lblOptions_2.Font = New Font("Arial Unicode MS", 7)
                    tmpFontSize = "7"
                Case "_optOptionsFontSize_1"
                    _lblOptions_2.Font = New Font("Arial Unicode MS", 8)
                    tmpFontSize = "8"
                Case "_optOptionsFontSize_2"
                    _lblOptions_2.Font = New Font("Arial Unicode MS", 9)
                    tmpFontSize = "9"
                Case "_optOptionsFontSize_3"
                    _lblOptions_2.Font = New Font("Arial Unicode MS", 10)
                    tmpFontSize = "10"
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Works the same way as the categories handler, but for the preview picture: the
    ''' "True"/"False" string goes into tmpUseDefPreviewPic, and the set button and image are
    ''' toggled to match.
    ''' </summary>
    Private Sub optPreviewPic_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _optPreviewPic_0.CheckedChanged, _optPreviewPic_1.CheckedChanged
        If blnFormInitializing Then Exit Sub
        If eventSender.Checked Then
            Dim senderName As String = CType(eventSender, Control).Name
            Select Case senderName
                Case "_optPreviewPic_0"
                    tmpUseDefPreviewPic = "True"
                    cmdSetPreviewPic.Enabled = False
                    _imgPreviewDefault_1.Visible = False
                Case "_optPreviewPic_1"
                    tmpUseDefPreviewPic = "False"
                    cmdSetPreviewPic.Enabled = True
                    _imgPreviewDefault_1.Visible = True
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Records "Agent" or "Sapi" in tmpTTSType and shows only the frame of controls for the chosen
    ''' platform.
    ''' </summary>
    Private Sub optSpeechPlatform_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _optSpeechPlatform_0.CheckedChanged, _optSpeechPlatform_1.CheckedChanged
        If blnFormInitializing Then Exit Sub
        If eventSender.Checked Then
            Dim senderName As String = CType(eventSender, Control).Name
            Select Case senderName
                Case "_optSpeechPlatform_0"
                    tmpTTSType = "Agent"
                    fraAgentControls.Visible = True
                    fraSAPIControls.Visible = False
                Case "_optSpeechPlatform_1"
                    tmpTTSType = "Sapi"
                    fraAgentControls.Visible = False
                    fraSAPIControls.Visible = True
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Both text boxes share one handler, which is dispatched by control name.
    ''' </summary>
    Private Sub tbOptions_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _tbOptions_0.TextChanged, _tbOptions_1.TextChanged
        If blnFormInitializing Then Exit Sub
        Dim senderName As String = CType(eventSender, Control).Name
        Select Case senderName
            Case "_tbOptions_0"
                ' The first name is trimmed here, and TestNewValues trims pulledAIFirstName too,
                ' so changes that only add or remove surrounding spaces do not count as a change.
                tmpAIFirstName = Trim(_tbOptions_0.Text)
            Case "_tbOptions_1"
                ' The comment is kept untrimmed, so leading and trailing spaces count toward the
                ' 600-character limit.
                tmpComment = _tbOptions_1.Text
        End Select
	End Sub
	
	''' <summary>
	''' Returns False to keep the dialog open, either because the user rejected an over-long comment
	''' or declined to save. Otherwise it returns True, including when nothing changed and no save
	''' prompt appears.
	''' </summary>
	Public Function TestNewValues() As Boolean
        TestNewValues = True
        ' The limit is exclusive: a 600-character comment passes, while 601 characters triggers
        ' the prompt.
        If Len(tmpComment) > 600 Then
            Dim iCommentConfirmation As MsgBoxResult = MsgBox("Comment is more than 600 characters long and may not fit on the inside cover" & vbNewLine & "Continue anyway?", MsgBoxStyle.YesNo)
            If iCommentConfirmation = MsgBoxResult.Yes Then
                TestNewValues = True
            ElseIf iCommentConfirmation = MsgBoxResult.No Then
                ' Declining puts focus on the comment box and exits before any values are captured
                ' or compared.
                _tbOptions_1.Focus()
                TestNewValues = False
                Exit Function
            Else
                TestNewValues = True
            End If
        End If

        ' These values are copied from the controls only here, not in event handlers, so slider,
        ' voice, format and output choices count as changes only once this runs.
        tmpAgentPitch = nudAgentPitch.Value
        tmpAgentSpeed = nudAgentSpeed.Text
        ' If VoiceCB, FormatCB or AudioOutputCB has no selection, the item lookup in these lines
        ' throws, and nothing in this function catches it.
        tmpSapiVoice = VoiceCB.Items.Item(VoiceCB.SelectedIndex).ToString
        tmpSapiRate = VoiceRateSldr.Value
        tmpSapiVolume = VoiceVolumeSldr.Value
        tmpSapiFormat = CType(FormatCB.Items.Item(FormatCB.SelectedIndex), SapiFormatListItem).SapiFormatName
        tmpSapiAudioOutput = AudioOutputCB.Items.Item(AudioOutputCB.SelectedIndex)
        ' The checkbox state is turned into the strings "True" or "False" to match how the stored
        ' value is compared.
        If chkHighlightWordsPreference.CheckState = CheckState.Checked Then
            tmpSapiHighlightWordsPreference = "True"
        Else
            tmpSapiHighlightWordsPreference = "False"
        End If

        ' The chain stops at the first field that differs. Its order only decides which comparison
        ' sets the flag, not the result. blnItChanged is a field, so its value is still readable
        ' after the function returns.
        blnItChanged = False
        'options cascading ifthenelse statement
        If tmpFontSize <> pulledFontSize Then
            blnItChanged = True
        ElseIf tmpMobilePageWidth <> pulledMobilePageWidth Then
            blnItChanged = True
        ElseIf tmpMobilePageHeight <> pulledMobilePageHeight Then
            blnItChanged = True
        ElseIf tmpMobileFontface <> pulledMobileFontface Then
            blnItChanged = True
        ElseIf tmpMobileFontSize <> pulledMobileFontSize Then
            blnItChanged = True
        ElseIf tmpMobileBG_Color <> pulledMobileBG_Color Then
            blnItChanged = True
        ElseIf tmpMobileFG_Color <> pulledMobileFG_Color Then
            blnItChanged = True
        ElseIf tmpMobileMaintainLineBreaks <> pulledMobileMaintainLineBreaks Then
            blnItChanged = True
        ElseIf tmpBookmark_Color <> pulledBookmark_Color Then
            blnItChanged = True
        ElseIf tmpComment <> pulledComment Then
            blnItChanged = True
        ElseIf tmpMinimizeWhenReading <> pulledMinimizeWhenReading Then
            blnItChanged = True
        ElseIf tmpSingleClickPageTurning <> pulledSingleClickPageTurning Then
            blnItChanged = True
        ElseIf tmpShowAgentCharacter <> pulledShowAgentCharacter Then
            blnItChanged = True
        ElseIf tmpScreenSizeAtStartup <> pulledScreenSizeAtStartup Then
            blnItChanged = True
        ElseIf tmpAutoBookmark <> pulledAutoBookmark Then
            blnItChanged = True
        ElseIf tmpAIFirstName <> Trim(pulledAIFirstName) Then
            blnItChanged = True
        ElseIf tmpAgentScale <> pulledAgentScale Then
            blnItChanged = True
        ElseIf tmpAgentVoice <> pulledAgentVoice Then
            blnItChanged = True
        ElseIf tmpAgentSpeed <> pulledAgentSpeed Then
            blnItChanged = True
        ElseIf tmpAgentPitch <> pulledAgentPitch Then
            blnItChanged = True
        ElseIf tmpSapiVoice <> pulledSapiVoice Then
            blnItChanged = True
        ElseIf tmpSapiRate <> pulledSapiRate Then
            blnItChanged = True
        ElseIf tmpSapiVolume <> pulledSapiVolume Then
            blnItChanged = True
        ElseIf tmpSapiFormat <> pulledSapiFormat Then
            blnItChanged = True
        ElseIf tmpSapiAudioOutput <> pulledSapiAudioOutput Then
            blnItChanged = True
        ElseIf tmpSapiHighlightWordsPreference <> pulledSapiHighlightWordsPreference Then
            blnItChanged = True
        ElseIf tmpShowComment <> pulledShowComment Then
            blnItChanged = True
        ElseIf tmpShowRightPanel <> pulledShowRightPanel Then
            blnItChanged = True
        ElseIf tmpShowPreviewDuringClick <> pulledShowPreviewDuringClick Then
            blnItChanged = True
        ElseIf tmpTTSType <> pulledTTSType Then
            blnItChanged = True
        ElseIf tmpUseDefPreviewPic <> pulledUseDefPreviewPic Then
            blnItChanged = True
        ElseIf tmpPreviewPicPath <> pulledPreviewPicPath Then
            blnItChanged = True
        ElseIf tmpUseDefCommentPic <> pulledUseDefCommentPic Then
            blnItChanged = True
        ElseIf tmpCommentPicPath <> pulledCommentPicPath Then
            blnItChanged = True
        ElseIf tmpUseDefCategoriesPic <> pulledUseDefCategoriesPic Then
            blnItChanged = True
        ElseIf tmpCategoriesPicPath <> pulledCategoriesPicPath Then
            blnItChanged = True
        End If
        ' When nothing differs, no prompt appears and the function returns the True it already
        ' holds.
        If blnItChanged Then
            ' A No answer returns False and a Yes answer returns True.
            Dim iReallyChanged As MsgBoxResult = MsgBox("Save changes?", MsgBoxStyle.YesNo)
            If iReallyChanged = MsgBoxResult.No Then
                TestNewValues = False
            ElseIf iReallyChanged = MsgBoxResult.Yes Then
                TestNewValues = True
            Else
                TestNewValues = False
            End If
        End If
    End Function

    Private Sub VoiceVolumeSldr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VoiceVolumeSldr.Scroll
        ' Like the rate slider, the volume applies to the live voice immediately and is recorded
        ' for saving only in TestNewValues.
        objVoice.Volume = VoiceVolumeSldr.Value
    End Sub

    Private Sub cmdBookmarkColorChange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBookmarkColorChange.Click
        ' Opens the bookmark picker with the current tmpColorBookmark as both its original and
        ' chosen color. The label reads as name, then " - R,G,B"; for example, pure red shows "-
        ' 255,0,0" after its name.
        Me.WebColorPicker1.UCI_OriginalColor = tmpColorBookmark
        Me.WebColorPicker1.UCI_ChosenColor = tmpColorBookmark
        Me.WebColorPicker1.lblChosenColor.Text = ProperNameFromColor(tmpColorBookmark.Name) & " - " & tmpColorBookmark.R.ToString & "," & tmpColorBookmark.G.ToString & "," & tmpColorBookmark.B.ToString
        Me.WebColorPicker1.pbSelectedColorChip.BackColor = tmpColorBookmark
        Me.BookMarkColorPickerPanel.Visible = True
    End Sub

    Private Sub cmdOkayBookMarkColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOkayBookMarkColor.Click
        ' Commits the picker's choice. It also becomes the picker's new original color, so
        ' reopening the picker starts from the committed color.
        tmpColorBookmark = Me.WebColorPicker1.UCI_ChosenColor
        Me.WebColorPicker1.UCI_OriginalColor = tmpColorBookmark
        Me.WebColorPicker1.pbSelectedColorChip.BackColor = tmpColorBookmark
        ' Unlike the open and cancel handlers, this label uses the raw Color.Name rather than
        ' ProperNameFromColor.
        Me.WebColorPicker1.lblChosenColor.Text = WebColorPicker1.UCI_ChosenColor.Name & " - " & WebColorPicker1.UCI_ChosenColor.R.ToString & "," & WebColorPicker1.UCI_ChosenColor.G.ToString & "," & WebColorPicker1.UCI_ChosenColor.B.ToString

        ' The name string is the value TestNewValues compares with pulledBookmark_Color; the Color
        ' itself is not compared.
        tmpBookmark_Color = ProperNameFromColor(tmpColorBookmark.Name)
        Me.pbBookmarkColorChip.BackColor = tmpColorBookmark
        Me.BookMarkColorPickerPanel.Visible = False
    End Sub

    Private Sub cmdCancelBookMarkColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelBookMarkColor.Click
        ' Resets the picker to the last committed color and discards the pending choice.
        ' tmpBookmark_Color and the chip on the form are left unchanged.
        Me.WebColorPicker1.UCI_OriginalColor = tmpColorBookmark
        Me.WebColorPicker1.UCI_ChosenColor = tmpColorBookmark
        Me.WebColorPicker1.lblChosenColor.Text = ProperNameFromColor(tmpColorBookmark.Name) & " - " & tmpColorBookmark.R.ToString & "," & tmpColorBookmark.G.ToString & "," & tmpColorBookmark.B.ToString
        Me.WebColorPicker1.pbSelectedColorChip.BackColor = tmpColorBookmark
        Me.BookMarkColorPickerPanel.Visible = False
    End Sub

    Private Sub cmdShowMobileForeColorSelector_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdShowMobileForeColorSelector.Click
        ' Hides the background picker so only one mobile color panel is open at a time.
        Me.MobileBackgroundColorPickerPanel.Visible = False
        ' Takes WebColorPicker2's current chosen color as the font color before the panel is
        ' shown, so the value committed is whatever that picker already held.
        tmpColorMobileFont = Me.WebColorPicker2.UCI_ChosenColor
        Me.WebColorPicker2.UCI_OriginalColor = tmpColorMobileFont
        Me.WebColorPicker2.pbSelectedColorChip.BackColor = tmpColorMobileFont
        Me.WebColorPicker2.lblChosenColor.Text = WebColorPicker2.UCI_ChosenColor.Name & " - " & WebColorPicker2.UCI_ChosenColor.R.ToString & "," & WebColorPicker2.UCI_ChosenColor.G.ToString & "," & WebColorPicker2.UCI_ChosenColor.B.ToString

        ' Stores the color's name string for comparison in TestNewValues, and shows the color on
        ' the sample text.
        tmpMobileFG_Color = ProperNameFromColor(tmpColorMobileFont.Name)
        Me.tbMobileSampleText.ForeColor = tmpColorMobileFont

        Me.MobileForegroundColorPickerPanel.Visible = True
    End Sub
End Class
