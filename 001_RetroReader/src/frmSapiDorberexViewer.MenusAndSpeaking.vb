' Runs the viewer form's menu commands and its text-to-speech controls: reading the two page boxes
' aloud, pausing, stopping, skipping sentences, saving speech to a wave file and finding text in
' the book. The shared SpVoice in Voice is created on demand by the speak, read-from-cursor and
' wave-export paths, and is set to Nothing by stop, library and exit. Many handlers therefore
' check for Nothing first or run under On Error so that a missing voice is ignored. Within these
' handlers, m_bSpeaking and m_bPaused change only through SetSpeakingState, which also enables or
' disables the matching buttons and menu items. m_speakFlags is built from the flag check boxes
' and passed to every Speak of text, and tbWhichBox names the box being read, which StopBtnAction
' resets to Text1.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports Microsoft.Win32
Imports System.IO
Imports System.Runtime.InteropServices
Imports ADODB
Imports Ionic.Zip
Imports JRO
Imports SpeechLib

Partial Friend Class frmSapiDorberexViewer
    Inherits System.Windows.Forms.Form

#Region "Form Events"

    Public Sub mnuAbout_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuAbout.Click

        My.Forms.frmDorberexAbout.Show()

    End Sub

    Public Sub mnuBookmark_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuBookmark.Click

        ' Shows the bookmark marker and saves the current book and page. rsDorberexBook is then
        ' re-queried so the open recordset can pick up the saved bookmark.
        lnBookmark.Visible = True
        SetMyBookmark(lngCurrentBookID, nCurrentPage)
        If Not rsDorberexBook Is Nothing Then
            rsDorberexBook.Requery()
        End If

    End Sub

    Public Sub mnuClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuClose.Click

        ' Closing a book reuses the library command, so auto-bookmarking, releasing the voice and
        ' returning to the library all happen in one place.
        mnuLibrary_Click(mnuLibrary, New System.EventArgs())

    End Sub

    Public Sub mnuExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExit.Click

        ' pulledAutoBookmark is kept as a string and compared with "True". When it matches, the
        ' page is bookmarked before leaving, and DoEvents lets pending window messages run first.
        If pulledAutoBookmark = "True" Then
            mnuBookmark_Click(mnuBookmark, New System.EventArgs())
            Application.DoEvents()
        End If

        FlushTwice()

        ' Dropping the reference and forcing a collection lets the runtime release the COM voice
        ' before the application exits.
        If Not Voice Is Nothing Then
            Voice = Nothing
            System.GC.Collect()
        End If

        ' Exit is handed to the library form's own exit handler, with Nothing as the sender.
        My.Forms.frmDorberexLibrary.mnuExit_Click(Nothing, New System.EventArgs())

    End Sub

    Public Sub mnuFindinText_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFindinText.Click

        ' Speech is stopped so the voice does not keep moving the selection. The whole search box
        ' text is then selected, so typing replaces the previous term.
        StopBtnAction()
        fraToSearchFor.Visible = True
        tbToSearchFor.Focus()
        tbToSearchFor.SelectionStart = 0
        tbToSearchFor.SelectionLength = VB.Len(tbToSearchFor.Text)
        ' Clearing the term means Find Next has nothing to look for until the search frame sets a
        ' new one.
        strToSearchFor = ""

    End Sub

    ''' <summary>
    ''' rsLocationOfText holds rows with a PageNumber. The current spread is searched first, after
    ''' the current selection in Text1 and then in Text2. Only when neither has a further hit does
    ''' the search move to the next row, wrapping to the first row, show that page and select the
    ''' first hit there.
    ''' </summary>
    Public Sub mnuFindNext_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFindNext.Click
        Dim nStartPage As Short
        Dim nFoundAt As Short
        Dim nStartAt As Short

        StopBtnAction()

        nStartAt = 1
        If Not rsLocationOfText Is Nothing Then
            If (rsLocationOfText.State And ObjectStateEnum.adStateOpen) <> 0 Then
                If Not rsLocationOfText.EOF Then
                    nStartPage = CShort(rsLocationOfText.Fields("PageNumber").Value)

                    If Text1.SelectionStart >= 0 And Text1.SelectionLength > 0 Then
                        ' SelectionStart is zero-based and InStr is one-based. Example: "cat"
                        ' selected at SelectionStart 10 covers one-based positions 11 to 13, so
                        ' the search starts at 13, past the start of the current hit, and cannot
                        ' find the same hit again.
                        nStartAt = Text1.SelectionStart + VB.Len(strToSearchFor)
                        nFoundAt = VB.InStr(nStartAt, Text1.Text, strToSearchFor)
                        If nFoundAt <> 0 Then
                            Text1.Focus()
                            ' InStr's one-based result becomes a zero-based SelectionStart. A hit
                            ' at 20 gives SelectionStart 19.
                            Text1.SelectionStart = nFoundAt - 1
                            Text1.SelectionLength = VB.Len(strToSearchFor)
                            Text1.Refresh()
                            Exit Sub
                        End If
                    End If

                    If Text2.SelectionStart >= 0 And Text2.SelectionLength > 0 Then
                        nStartAt = Text2.SelectionStart + VB.Len(strToSearchFor)
                        nFoundAt = VB.InStr(nStartAt, Text2.Text, strToSearchFor)
                        If nFoundAt <> 0 Then
                            Text2.Focus()
                            Text2.SelectionStart = nFoundAt - 1
                            Text2.SelectionLength = VB.Len(strToSearchFor)
                            Text2.Refresh()
                            Exit Sub
                        End If
                    End If

                    ' No further hit on this spread, so the search advances to the next row.
                    rsLocationOfText.MoveNext()
                End If

                ' Moving back to the first row at the end makes Find Next cycle through the book.
                If rsLocationOfText.EOF Then
                    rsLocationOfText.MoveFirst()
                End If

                PresentASpeakingPage(CShort(rsLocationOfText.Fields("PageNumber").Value))

                nFoundAt = VB.InStr(1, Text1.Text, strToSearchFor)
                If nFoundAt <> 0 Then
                    ' When the search began on an even page and the new row is the very next page,
                    ' Text1 is not used and the hit is looked for in Text2 instead. Example: start
                    ' page 12 and new row 13 sends the search to Text2.
                    If Not ((nStartPage Mod 2 = 0) And (rsLocationOfText.Fields("PageNumber").Value = nStartPage + 1)) Then
                        Text1.Focus()
                        Text1.SelectionStart = nFoundAt - 1
                        Text1.SelectionLength = VB.Len(strToSearchFor)
                        Text1.Refresh()
                    Else
                        nFoundAt = VB.InStr(1, Text2.Text, strToSearchFor)
                        If nFoundAt <> 0 Then
                            Text2.Focus()
                            Text2.SelectionStart = nFoundAt - 1
                            Text2.SelectionLength = VB.Len(strToSearchFor)
                            Text2.Refresh()
                        End If
                    End If
                Else
                    ' The term is not in Text1 of the new page, so Text2 is tried.
                    nFoundAt = VB.InStr(1, Text2.Text, strToSearchFor)
                    If nFoundAt <> 0 Then
                        Text2.Focus()
                        Text2.SelectionStart = nFoundAt - 1
                        Text2.SelectionLength = VB.Len(strToSearchFor)
                        Text2.Refresh()
                    End If
                End If
            Else
                ' A recordset that is not open means there is nothing to search, so Find Next is
                ' disabled.
                mnuFindNext.Enabled = False
            End If
        Else
            mnuFindNext.Enabled = False
        End If

    End Sub

    Public Sub mnuGoToPage_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuGoToPage.Click
        Dim strPageNumber As String

        ' InputBox returns an empty string on Cancel, and IsNumeric rejects it, so Cancel shows
        ' the message.
        strPageNumber = InputBox("Page Number?")
        ' The bound keeps both CShort and the later +3 inside Short. Example: 32763 passes and
        ' becomes 32766, while 32764 is refused.
        If IsNumeric(strPageNumber) AndAlso Math.Abs(CDbl(strPageNumber)) < Short.MaxValue - 3 Then
            ' Entered page numbers are shifted so the page passed on is always even. For example,
            ' 10 becomes 12 and 11 becomes 14. Fractional input is rounded by CShort first.
            If CShort(strPageNumber) Mod 2 = 0 Then
                PresentASpeakingPage(CShort(strPageNumber) + 2)
            Else
                PresentASpeakingPage(CShort(strPageNumber) + 3)
            End If
        Else
            MsgBox("Please enter a number.", MsgBoxStyle.OkOnly)
        End If

    End Sub

    Public Sub mnuHelpForm_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHelpForm.Click

        My.Forms.frmHelpThem.Show()

    End Sub

    Public Sub mnuLibrary_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuLibrary.Click

        If pulledAutoBookmark = "True" Then
            mnuBookmark_Click(mnuBookmark, New System.EventArgs())
            Application.DoEvents()
        End If

        ' The library list's selected index is saved in nFormerIndex before the viewer hides.
        nFormerIndex = My.Forms.frmDorberexLibrary.lstbxBooks.SelectedIndex
        ' Resets the speaking flags and controls to idle. The voice reference itself is released
        ' just below.
        SetSpeakingState(False, False)

        If Not Voice Is Nothing Then
            Voice = Nothing
            System.GC.Collect()
        End If

        ' The viewer hides first, then the library is shown and re-initialised with myInitialize
        ' after Show.
        Me.Hide()
        My.Forms.frmDorberexLibrary.Show()
        My.Forms.frmDorberexLibrary.myInitialize()

    End Sub

    Public Sub mnuUIpageturn_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuUIpageturn.Click

        ' The setting is stored as the string "True" or "False". CBool parses it and CStr writes
        ' the toggled value back, and the menu check mark follows it.
        If CBool(pulledSingleClickPageTurning) Then
            pulledSingleClickPageTurning = CStr(False)
            mnuUIpageturn.Checked = False
        Else
            pulledSingleClickPageTurning = CStr(True)
            mnuUIpageturn.Checked = True
        End If

    End Sub

    Private Sub AudioOutputCB_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles AudioOutputCB.SelectedIndexChanged

        ' change the audio output, but leave the format as is

        If blnFormInitializing Then Exit Sub

        ' Any failure, including Voice being Nothing after Stop, jumps to the empty handler, so
        ' the change is silently ignored.
        On Error GoTo AudioOutputCB_SelectedIndexChanged_Error

        ' The combo index must match the order returned by GetAudioOutputs.
        Voice.AudioOutput = Voice.GetAudioOutputs().Item(AudioOutputCB.SelectedIndex)
        ' Re-applies the format chosen in FormatCB to the newly selected output's stream.
        FormatCB_SelectedIndexChanged(FormatCB, New System.EventArgs())

        Exit Sub

AudioOutputCB_SelectedIndexChanged_Error:

    End Sub

    Private Sub FormatCB_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles FormatCB.SelectedIndexChanged

        ' change the format, but leave the audio output as is

        If blnFormInitializing Then Exit Sub

        On Error GoTo FormatCB_SelectedIndexChanged_Error

        ' Prevents SAPI from replacing the stream format when the stream is assigned again below.
        Voice.AllowAudioOutputFormatChangesOnNextSet = False

        ' Each combo item is a SapiFormatListItem whose SapiFormatID holds a SpeechAudioFormatType
        ' value.
        Voice.AudioOutputStream.Format.Type = CType(CType(FormatCB.Items.Item(FormatCB.SelectedIndex), SapiFormatListItem).SapiFormatID, SpeechLib.SpeechAudioFormatType)

        ' Assigning the stream back to itself makes the voice take up the changed format.
        Voice.AudioOutputStream = Voice.AudioOutputStream

        If Visible Then
            ' Focus goes back to the box being read, so keyboard input lands there.
            tbWhichBox.Focus()
        End If

        Exit Sub

FormatCB_SelectedIndexChanged_Error:

    End Sub

    ''' <summary>
    ''' Reads the whole file as one string. The path argument is not changed, and ReadAllText's
    ''' exceptions, such as a missing file, pass to the caller.
    ''' </summary>
    Private Function TextFromFile(ByRef fInStream As String) As String
        Dim fToStream As String

        fToStream = System.IO.File.ReadAllText(fInStream)

        Return fToStream
    End Function


    Public Sub mnuFileSaveToWave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileSaveToWave.Click

        Dim outFileStream As SpFileStream
        Dim strTextToSpeak As String
        ' Failures jump to the cleanup at the end, which drops the file stream without showing a
        ' message.
        On Error GoTo mnuFileSaveToWAV_Error

        ComDlgSave.OverwritePrompt = True
        ComDlgSave.CheckPathExists = True
        ComDlgSave.Title = "Save to a Wave File"
        ComDlgSave.Filter = "All Files (*.*)|*.*|Wave Files (*.wav)|*.wav"
        ' FilterIndex is one-based, so 2 preselects the wave filter.
        ComDlgSave.FilterIndex = 2
        ' Cancelling the dialog leaves any speech running.
        If ComDlgSave.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Exit Sub

        ' StopBtnAction also sets Voice to Nothing, so a fresh voice is created below.
        If m_bSpeaking Then
            ' currently speaking, terminate that first
            StopBtnAction()
        End If

        ' Pending text from read-from-cursor or a selection takes priority. Otherwise the two page
        ' boxes are joined with a space.
        If strTempSpeechToOutput <> "" Then
            strTextToSpeak = strTempSpeechToOutput
        Else
            strTextToSpeak = VB.Trim(Text1.Text) & " " & VB.Trim(Text2.Text)
        End If

        outFileStream = New SpFileStream

        ' The file is written in the format selected in FormatCB.
        outFileStream.Format.Type = CType(CType(FormatCB.Items.Item(FormatCB.SelectedIndex), SapiFormatListItem).SapiFormatID, SpeechLib.SpeechAudioFormatType)
        outFileStream.Open(ComDlgSave.FileName, SpeechStreamFileMode.SSFMCreateForWrite, False)

        'Speak the message to the file
        If Voice Is Nothing Then
            Voice = New SpVoice
            instantiateVoice(Voice)
        End If
        ' The voice is pointed at the file without letting SAPI change the file's format.
        Voice.AllowAudioOutputFormatChangesOnNextSet = False
        Voice.AudioOutputStream = outFileStream


        Voice.Speak(strTextToSpeak, m_speakFlags)
        ' Waiting with -1 blocks until everything has been written, even when the async flag is
        ' set in m_speakFlags. Without it, the stream could be closed while speech is still being
        ' written.
        Voice.WaitUntilDone(-1)
        ' Running the output-combo handler puts the voice back on the selected audio device and
        ' format.
        AudioOutputCB_SelectedIndexChanged(AudioOutputCB, New System.EventArgs())

        'close the output file stream
        outFileStream.Close()
        outFileStream = Nothing
        System.GC.Collect()

        MsgBox("Wave sound file saved successfully.", MsgBoxStyle.OkOnly, "File Saved")
        Exit Sub

mnuFileSaveToWAV_Error:

        ' On failure, only the stream reference is dropped. The voice may still be pointed at the
        ' file stream.
        If (Not outFileStream Is Nothing) Then
            outFileStream = Nothing
            System.GC.Collect()
        End If
    End Sub

    Private Sub VoiceRateSldr_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles VoiceRateSldr.Scroll

        ' The rate applies live only if a voice exists. It is always kept in pulledSapiRate.
        If Not Voice Is Nothing Then Voice.Rate = VoiceRateSldr.Value
        ' The value is written to the ini file as UserSetting25, with m_CryptoKey, on every scroll
        ' event.
        WriteIni(sApplicationDataPath & sIniPath, "Settings", "UserSetting25", VoiceRateSldr.Value.ToString, m_CryptoKey)
        pulledSapiRate = VoiceRateSldr.Value.ToString

        If Visible Then
            tbWhichBox.Focus()
        End If
    End Sub

    Private Sub VoiceRateSldr_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles VoiceRateSldr.ValueChanged

        ' The Tag holds a readable label, for example "Voice Rate 3".
        VoiceRateSldr.Tag = "Voice Rate " & VoiceRateSldr.Value

    End Sub


    Private Sub SkipBtn_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SkipBtn.Click
        On Error GoTo SkipBtn_Click_Error

        Const ItemType As String = "Sentence"
        Dim Item As Short
        ' Convert.ToInt16 rounds the spinner's decimal value to a whole number of sentences.
        Item = Convert.ToInt16(nudSkipTxtBox.Value)

        ' Skips that many sentences. If no voice exists, the error goes to the empty handler and
        ' nothing happens.
        Voice.Skip(ItemType, Item)

        If Visible Then
            tbWhichBox.Focus()
        End If

        Exit Sub

SkipBtn_Click_Error:

    End Sub

    Public Sub SpeakBtnAction()
        Dim DoNormalSpeak As Boolean

        Dim DoSpeakSelection As Boolean

        On Error GoTo SpeakBtn_Click_Error
        ' A box that is empty or holds only spaces has nothing to read.
        If VB.Trim(tbWhichBox.Text) = "" Then Exit Sub

        If Voice Is Nothing Then
            Voice = New SpVoice
            instantiateVoice(Voice)
        End If

        ' Speaking a selection is only possible when not reading from the cursor and the trimmed
        ' selection has no space, meaning a single word or nothing.
        If m_bReadingFromCursor Or VB.InStr(1, VB.Trim(tbWhichBox.SelectedText), " ") <> 0 Then
            DoSpeakSelection = False
        Else
            DoSpeakSelection = True
        End If

        ' The whole box is spoken when selection speaking is possible and either the voice is idle
        ' with the caret at 1 or it is already speaking unpaused. StopBtnAction leaves
        ' SelectionStart at 1, so Speak right after Stop takes this path.
        DoNormalSpeak = (DoSpeakSelection And ((Not m_bPaused And Not m_bSpeaking And tbWhichBox.SelectionStart = 1) Or (Not m_bPaused And m_bSpeaking)))

        If DoNormalSpeak Then
            If chkHighlightWordsPreference.CheckState = System.Windows.Forms.CheckState.Checked Then
                m_bHighlightWords = True
            End If
            ' Reading from the start of the box needs no offset for mapping spoken positions.
            m_nPositionReadingFromCursor = 0
            Voice.Speak(tbWhichBox.Text, m_speakFlags)
            SetSpeakingState(True, False)
        Else
            ' The first matching case wins. A single-word or empty selection while idle, or any
            ' state while speaking unpaused, reads from the cursor. A multi-word selection is read
            ' on its own, a moved caret reads from the cursor, and a primed stop resumes from
            ' there. Otherwise a paused voice is resumed.
            If (VB.InStr(1, VB.Trim(tbSelectionBox.SelectedText), " ") = 0 And
                                Not m_bPaused And Not m_bSpeaking) Or (Not m_bPaused And m_bSpeaking) Then
                ReadFromCursor()

            ElseIf VB.InStr(1, VB.Trim(tbSelectionBox.SelectedText), " ") <> 0 And Not m_bPaused Then
                ' Selection was highlighted, read that selection
                strTempSpeechToOutput = tbSelectionBox.SelectedText
                ' The selected text is handed over in strTempSpeechToOutput before the
                ' read-selection command runs.
                mnuReadSelection_Click(mnuReadSelection, New System.EventArgs())

            ElseIf tbSelectionBox.SelectionStart <> 1 And Not m_bPaused Then
                ' Text is highlighted in Notepad, read that selection
                ReadFromCursor()

            ElseIf m_bPrimedReadingFromCursor Then
                'User hit the stop button and wants to continue from where left off.
                ReadFromCursor()

            Else
                ' Only a paused voice is resumed. In every case this branch sets the controls as
                ' they are during speech.
                If m_bPaused Then
                    If Visible Then
                        tbWhichBox.Focus()
                    End If

                    Voice.Resume()
                    SetSpeakingState(True, False)
                End If
                PauseBtn.Enabled = True
                SpeakBtn.Enabled = False
                mnuStartReading.Enabled = False
                mnuStopReading.Enabled = True
                mnuReadFromCursor.Enabled = True
            End If
        End If

        If Visible Then
            tbWhichBox.Focus()
        End If
        Exit Sub

SpeakBtn_Click_Error:
        ' On failure, the state is marked not speaking while the paused flag is kept.
        SetSpeakingState(False, m_bPaused)
    End Sub

    Private Sub SpeakBtn_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SpeakBtn.Click

        SpeakBtnAction()

    End Sub

    Private Sub StopBtn_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles StopBtn.Click

        StopBtnAction()

    End Sub

    Public Sub mnuStopReading_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuStopReading.Click

        StopBtnAction()

    End Sub

    Public Sub mnuStartReading_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuStartReading.Click
        SpeakBtn_Click(SpeakBtn, New System.EventArgs())
    End Sub

    Private Sub ReadFromCursor()
        Dim ix As Short
        Dim nPosToStart As Short

        nPosToStart = 0
        ' nPosToStart is where the search for the first readable character begins below.
        If tbWhichBox.SelectionStart > 0 Then
            nPosToStart = tbWhichBox.SelectionStart
        End If

        ' Only the length of the Mid result is used, extending the selection from the caret to two
        ' characters before the end. Example: 100 characters with the caret at 40 gives Mid(text,
        ' 40, 58), so 58 characters are selected.
        tbWhichBox.SelectionLength = VB.Len(VB.Mid(tbWhichBox.Text, VB.IIf(tbWhichBox.SelectionStart = 0, 1, tbWhichBox.SelectionStart), VB.Len(tbWhichBox.Text) - 2 - tbWhichBox.SelectionStart))
        ' The selection is captured as the text to speak.
        strTempSpeechToOutput = tbWhichBox.SelectedText
        tbWhichBox.Focus()

        ' The selection is collapsed after capture, so the box shows no highlight while reading.
        tbWhichBox.SelectionLength = 0
        m_bPrimedReadingFromCursor = False
        m_nPositionReadingFromCursor = 0


        ' Finds the first character that is not a space, tab or line break start. That offset is
        ' stored for mapping spoken positions back to the box.
        For ix = nPosToStart To tbWhichBox.TextLength - 1
            If tbWhichBox.Text.Substring(ix, 1) <> " " And tbWhichBox.Text.Substring(ix, 1) <> VB.Chr(9) And tbWhichBox.Text.Substring(ix, System.Environment.NewLine.Length) <> System.Environment.NewLine Then
                'Need to back up one for speaking.
                If Not m_bReadingFromCursor Then
                    ' Example: a first readable character at 40 stores 39 on a fresh start and 40
                    ' when already reading from the cursor.
                    m_nPositionReadingFromCursor = ix - 1
                Else
                    m_nPositionReadingFromCursor = ix
                End If
                Exit For
            End If
        Next ix

        ' Nothing is spoken when no text was captured or a selection is being read.
        If VB.Len(strTempSpeechToOutput) > 0 And Not m_bReadingSelection Then
            ' Word highlighting is off while reading from the cursor.
            m_bHighlightWords = False

            If Voice Is Nothing Then
                Voice = New SpVoice
                instantiateVoice(Voice)
            End If

            If m_bSpeaking Then
                ' currently speaking, terminate that first
                Voice.Speak(vbNullString, SpeechVoiceSpeakFlags.SVSFPurgeBeforeSpeak)
                If m_bPaused = True Then
                    Voice.Resume()
                End If
            End If

            ' The flag is set before speaking, so the next SpeakBtnAction treats the selection as
            ' not speakable and goes down the cursor paths.
            m_bReadingFromCursor = True
            Voice.Speak(strTempSpeechToOutput, m_speakFlags)
            SetSpeakingState(True, False)
        End If
    End Sub

    Public Sub StopBtnAction()

        ' If Voice is already Nothing, the first call fails and the handler skips every reset
        ' below.
        On Error GoTo StopBtn_Click_Error


        ' An empty Speak with the purge flag cancels all queued speech.
        Voice.Speak(vbNullString, SpeechVoiceSpeakFlags.SVSFPurgeBeforeSpeak)
        If m_bPaused = True Then
            Voice.Resume()
        End If

        SetSpeakingState(False, False)
        ' The voice is discarded. The next speak creates and initialises a new one.
        Voice = Nothing
        System.GC.Collect()

        m_bReadingFromCursor = False

        ' Reading restarts in Text1 with the caret at 1, the position SpeakBtnAction checks for a
        ' whole-box read.
        tbWhichBox = Text1
        tbWhichBox.SelectionStart = 1
        tbWhichBox.SelectionLength = 0
        PauseBtn.Enabled = False

        ' Highlighting returns to whatever the preference check box says.
        m_bHighlightWords = (CInt(chkHighlightWordsPreference.CheckState) <> 0)

        If Visible Then
            MainTxtBox.Focus()
        End If

        Exit Sub

StopBtn_Click_Error:

    End Sub

    Private Sub PauseBtnAction()
        ' There is no error handler, so a voice must exist. The speaking flag is kept and the
        ' paused flag is set, which re-enables Speak so it can resume.
        Voice.Pause()
        SetSpeakingState(m_bSpeaking, True)
    End Sub

    Private Sub PauseBtn_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PauseBtn.Click

        PauseBtnAction()

    End Sub

    Private Sub VoiceCB_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles VoiceCB.SelectedIndexChanged

        If blnFormInitializing Then Exit Sub

        ' The combo index must match the order of GetVoices. After Stop there is no voice until
        ' the next speak makes one.
        If Not Voice Is Nothing Then Voice.Voice = Voice.GetVoices.Item(VoiceCB.SelectedIndex)

        ' Focus returns to the box being read.
        If Visible Then
            tbWhichBox.Focus()
        End If

    End Sub

    Private Sub VoiceVolumeSldr_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles VoiceVolumeSldr.Scroll

        If Not Voice Is Nothing Then Voice.Volume = VoiceVolumeSldr.Value
        ' The volume is saved to the ini file as UserSetting26 on every scroll, as with the rate.
        WriteIni(sApplicationDataPath & sIniPath, "Settings", "UserSetting26", VoiceVolumeSldr.Value.ToString, m_CryptoKey)
        pulledSapiVolume = VoiceVolumeSldr.Value.ToString
        If Visible Then
            tbWhichBox.Focus()
        End If

    End Sub

#End Region



#Region "Other Methods"


    Private Sub chkSpFlagAync_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkSpFlagAync.CheckStateChanged

        If blnFormInitializing Then Exit Sub

        ' A check state other than Unchecked, including Indeterminate, sets the async bit, and
        ' Unchecked clears it.
        m_speakFlags = SetOrClearFlag(CInt(chkSpFlagAync.CheckState), m_speakFlags, SpeechVoiceSpeakFlags.SVSFlagsAsync)

    End Sub


    Private Sub chkSpFlagIsFilename_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkSpFlagIsFilename.CheckStateChanged

        If blnFormInitializing Then Exit Sub

        m_speakFlags = SetOrClearFlag(CInt(chkSpFlagIsFilename.CheckState), m_speakFlags, SpeechVoiceSpeakFlags.SVSFIsFilename)

    End Sub


    Private Sub chkSpFlagIsXML_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkSpFlagIsXML.CheckStateChanged

        If blnFormInitializing Then Exit Sub

        ' The two XML flags are kept as an exclusive pair, so exactly one of IsXML and IsNotXML is
        ' set after this runs.
        If chkSpFlagIsXML.CheckState = System.Windows.Forms.CheckState.Unchecked Then
            m_speakFlags = m_speakFlags And (Not SpeechVoiceSpeakFlags.SVSFIsXML)
            m_speakFlags = m_speakFlags Or SpeechVoiceSpeakFlags.SVSFIsNotXML
        Else
            m_speakFlags = m_speakFlags And (Not SpeechVoiceSpeakFlags.SVSFIsNotXML)
            m_speakFlags = m_speakFlags Or SpeechVoiceSpeakFlags.SVSFIsXML
        End If

    End Sub


    Private Sub chkSpFlagNLPSpeakPunc_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkSpFlagNLPSpeakPunc.CheckStateChanged

        If blnFormInitializing Then Exit Sub

        m_speakFlags = SetOrClearFlag(CInt(chkSpFlagNLPSpeakPunc.CheckState), m_speakFlags, SpeechVoiceSpeakFlags.SVSFNLPSpeakPunc)

    End Sub


    Private Sub chkSpFlagPersistXML_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkSpFlagPersistXML.CheckStateChanged

        If blnFormInitializing Then Exit Sub

        m_speakFlags = SetOrClearFlag(CInt(chkSpFlagPersistXML.CheckState), m_speakFlags, SpeechVoiceSpeakFlags.SVSFPersistXML)

    End Sub


    Private Sub chkSpFlagPurgeBeforeSpeak_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkSpFlagPurgeBeforeSpeak.CheckStateChanged

        If blnFormInitializing Then Exit Sub

        m_speakFlags = SetOrClearFlag(CInt(chkSpFlagPurgeBeforeSpeak.CheckState), m_speakFlags, SpeechVoiceSpeakFlags.SVSFPurgeBeforeSpeak)

    End Sub


    Private Sub chkHighlightWordsPreference_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkHighlightWordsPreference.CheckStateChanged
        ' The preference and the current highlight flag always follow the check box together.
        If chkHighlightWordsPreference.CheckState = System.Windows.Forms.CheckState.Checked Then
            m_bHighlightWordsPreference = True
            m_bHighlightWords = True
        Else
            m_bHighlightWordsPreference = False
            m_bHighlightWords = False
        End If
        ' give the main textbox focus in case it's needed.
        Me.tbWhichBox.Focus()
    End Sub


    Private Sub AddItemToFmtCB()

        ' The handlers read SapiFormatID from the selected item, so the combo shows one entry for
        ' each rate, bit depth and channel combination.
        FormatCB.Items.Add(New SapiFormatListItem("SAFT8kHz8BitMono", SpeechAudioFormatType.SAFT8kHz8BitMono))
        FormatCB.Items.Add(New SapiFormatListItem("SAFT8kHz8BitStereo", SpeechAudioFormatType.SAFT8kHz8BitStereo))
        FormatCB.Items.Add(New SapiFormatListItem("SAFT8kHz16BitMono", SpeechAudioFormatType.SAFT8kHz16BitMono))
        FormatCB.Items.Add(New SapiFormatListItem("SAFT8kHz16BitStereo", SpeechAudioFormatType.SAFT8kHz16BitStereo))
        FormatCB.Items.Add(New SapiFormatListItem("SAFT11kHz8BitMono", SpeechAudioFormatType.SAFT11kHz8BitMono))
        FormatCB.Items.Add(New SapiFormatListItem("SAFT11kHz8BitStereo", SpeechAudioFormatType.SAFT11kHz8BitStereo))
        FormatCB.Items.Add(New SapiFormatListItem("SAFT11kHz16BitMono", SpeechAudioFormatType.SAFT11kHz16BitMono))
        FormatCB.Items.Add(New SapiFormatListItem("SAFT11kHz16BitStereo", SpeechAudioFormatType.SAFT11kHz16BitStereo))
        FormatCB.Items.Add(New SapiFormatListItem("SAFT12kHz8BitMono", SpeechAudioFormatType.SAFT12kHz8BitMono))
        FormatCB.Items.Add(New SapiFormatListItem("SAFT12kHz8BitStereo", SpeechAudioFormatType.SAFT12kHz8BitStereo))
        FormatCB.Items.Add(New SapiFormatListItem("SAFT12kHz16BitMono", SpeechAudioFormatType.SAFT12kHz16BitMono))
        FormatCB.Items.Add(New SapiFormatListItem("SAFT12kHz16BitStereo", SpeechAudioFormatType.SAFT12kHz16BitStereo))
        FormatCB.Items.Add(New SapiFormatListItem("SAFT16kHz8BitMono", SpeechAudioFormatType.SAFT16kHz8BitMono))
        FormatCB.Items.Add(New SapiFormatListItem("SAFT16kHz8BitStereo", SpeechAudioFormatType.SAFT16kHz8BitStereo))
        FormatCB.Items.Add(New SapiFormatListItem("SAFT16kHz16BitMono", SpeechAudioFormatType.SAFT16kHz16BitMono))
        FormatCB.Items.Add(New SapiFormatListItem("SAFT16kHz16BitStereo", SpeechAudioFormatType.SAFT16kHz16BitStereo))
        FormatCB.Items.Add(New SapiFormatListItem("SAFT22kHz8BitMono", SpeechAudioFormatType.SAFT22kHz8BitMono))
        FormatCB.Items.Add(New SapiFormatListItem("SAFT22kHz8BitStereo", SpeechAudioFormatType.SAFT22kHz8BitStereo))
        ' The 22 kHz 16-bit mono entry uses DefaultFmt as its display text in place of the format
        ' name.
        FormatCB.Items.Add(New SapiFormatListItem(DefaultFmt, SpeechAudioFormatType.SAFT22kHz16BitMono))
        FormatCB.Items.Add(New SapiFormatListItem("SAFT22kHz16BitStereo", SpeechAudioFormatType.SAFT22kHz16BitStereo))
        FormatCB.Items.Add(New SapiFormatListItem("SAFT24kHz8BitMono", SpeechAudioFormatType.SAFT24kHz8BitMono))
        FormatCB.Items.Add(New SapiFormatListItem("SAFT24kHz8BitStereo", SpeechAudioFormatType.SAFT24kHz8BitStereo))
        FormatCB.Items.Add(New SapiFormatListItem("SAFT24kHz16BitMono", SpeechAudioFormatType.SAFT24kHz16BitMono))
        FormatCB.Items.Add(New SapiFormatListItem("SAFT24kHz16BitStereo", SpeechAudioFormatType.SAFT24kHz16BitStereo))
        FormatCB.Items.Add(New SapiFormatListItem("SAFT32kHz8BitMono", SpeechAudioFormatType.SAFT32kHz8BitMono))
        FormatCB.Items.Add(New SapiFormatListItem("SAFT32kHz8BitStereo", SpeechAudioFormatType.SAFT32kHz8BitStereo))
        FormatCB.Items.Add(New SapiFormatListItem("SAFT32kHz16BitMono", SpeechAudioFormatType.SAFT32kHz16BitMono))
        FormatCB.Items.Add(New SapiFormatListItem("SAFT32kHz16BitStereo", SpeechAudioFormatType.SAFT32kHz16BitStereo))
        FormatCB.Items.Add(New SapiFormatListItem("SAFT44kHz8BitMono", SpeechAudioFormatType.SAFT44kHz8BitMono))
        FormatCB.Items.Add(New SapiFormatListItem("SAFT44kHz8BitStereo", SpeechAudioFormatType.SAFT44kHz8BitStereo))
        FormatCB.Items.Add(New SapiFormatListItem("SAFT44kHz16BitMono", SpeechAudioFormatType.SAFT44kHz16BitMono))
        FormatCB.Items.Add(New SapiFormatListItem("SAFT44kHz16BitStereo", SpeechAudioFormatType.SAFT44kHz16BitStereo))
        FormatCB.Items.Add(New SapiFormatListItem("SAFT48kHz8BitMono", SpeechAudioFormatType.SAFT48kHz8BitMono))
        FormatCB.Items.Add(New SapiFormatListItem("SAFT48kHz8BitStereo", SpeechAudioFormatType.SAFT48kHz8BitStereo))
        FormatCB.Items.Add(New SapiFormatListItem("SAFT48kHz16BitMono", SpeechAudioFormatType.SAFT48kHz16BitMono))
        FormatCB.Items.Add(New SapiFormatListItem("SAFT48kHz16BitStereo", SpeechAudioFormatType.SAFT48kHz16BitStereo))

    End Sub

    Private Sub HighLightSpokenWords(ByRef TB As System.Windows.Forms.TextBox, ByVal Pos As Integer, ByVal Length As Integer)

        ' Errors are ignored. Highlighting is skipped only when both the current flag and the
        ' preference are off.
        On Error GoTo HighLightSpokenWords_Error
        'Highlights a word in the given text box upted by the spVoice processor.
        '*** added 20060105

        If Not m_bHighlightWords And Not m_bHighlightWordsPreference Then Exit Sub

        ' While a selection is being read, focus is kept on tbSelectionBox and no word is
        ' highlighted.
        If m_bReadingSelection Then
            tbSelectionBox.Focus()
            Exit Sub
        End If


        ' With the file-name flag checked, the box holds a file name rather than the spoken text,
        ' so positions would not match and no highlight is made.
        If chkSpFlagIsFilename.CheckState = CheckState.Unchecked Then
            TB.SelectionStart = Pos
            TB.SelectionLength = Length
            ' DoEvents lets the new selection paint between speech events.
            Application.DoEvents()
        End If

        Exit Sub

HighLightSpokenWords_Error:
    End Sub

    ''' <summary>
    ''' Example: base 1, flag 2 and a nonzero cond give 3. With cond 0, the result is 1 And Not 2,
    ''' which is 1.
    ''' </summary>
    Private Function SetOrClearFlag(ByVal cond As Integer, ByVal base As Integer, ByVal flag As Integer) As Integer
        If cond = 0 Then
            SetOrClearFlag = base And (Not flag)
        Else
            SetOrClearFlag = base Or flag
        End If
    End Function

    ''' <summary>
    ''' Idle enables Speak, Start, Read From Cursor, Save and Pause, and disables Stop and Skip.
    ''' Speaking unpaused enables Stop, Skip and Pause, and disables Speak.
    ''' </summary>
    Private Sub SetSpeakingState(ByVal bSpeaking As Boolean, Optional ByVal bPaused As Boolean = False)
        mnuFileSaveToWave.Enabled = Not (bSpeaking)
        mnuReadFromCursor.Enabled = Not (bSpeaking)
        mnuStopReading.Enabled = (bSpeaking)
        mnuPauseReading.Enabled = Not (bPaused)
        mnuStartReading.Enabled = Not (bSpeaking)
        mnuStartReading.Enabled = Not (bSpeaking)
        mnuReadFromCursor.Enabled = Not (bSpeaking)
        StopBtn.Enabled = bSpeaking
        SkipBtn.Enabled = bSpeaking And Not bPaused
        PauseBtn.Enabled = Not bPaused
        SpeakBtn.Enabled = Not bSpeaking

        ' While paused, Speak and Start are enabled only if speaking, so they act as resume, and
        ' Read From Cursor is blocked.
        If bPaused Then
            SpeakBtn.Enabled = (bSpeaking) And bPaused
            mnuStartReading.Enabled = bSpeaking And bPaused
            mnuReadFromCursor.Enabled = False
        End If
        ' The flags are stored last, after the controls have been updated.
        m_bSpeaking = bSpeaking
        m_bPaused = bPaused
    End Sub

#End Region
End Class
