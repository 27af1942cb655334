' Shows a book page by page and reads it aloud through a SAPI SpVoice, alongside a plain viewer it
' can hand back to. myInitialize loads the selected book into rsReaderDB, presents the current
' page, builds the chapter page array, then creates the voice and fills the voice, format and
' audio output lists. Clicking either text box stops any speech, releases the voice and primes
' reading from the cursor. Opening the Speech menu copies the current selection into
' strTempSpeechToOutput, which Read Selection then speaks, recreating the voice if a click
' released it. Disabling speech hides this form and reopens frmDorberexViewer at nPageToRead.
Imports SpeechLib
Imports VB = Microsoft.VisualBasic
Partial Friend Class frmSapiDorberexViewer
    Inherits System.Windows.Forms.Form

    Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenu
    Friend WithEvents TrayRestore As System.Windows.Forms.MenuItem
    Friend WithEvents TrayAbout As System.Windows.Forms.MenuItem
    Friend WithEvents TrayExit As System.Windows.Forms.MenuItem
    Friend WithEvents NotifyIcon1 As System.Windows.Forms.NotifyIcon
    Friend WithEvents mnuPagePosition As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Public WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lnBookmark As System.Windows.Forms.PictureBox
    Public WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox8 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox7 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox9 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox10 As System.Windows.Forms.PictureBox
    Friend WithEvents pnlVolRate As System.Windows.Forms.Panel
    Friend WithEvents VoiceVolumeSldr As System.Windows.Forms.TrackBar
    Friend WithEvents VoiceRateSldr As System.Windows.Forms.TrackBar
    Public WithEvents chkHighlightWordsPreference As System.Windows.Forms.CheckBox
    Friend WithEvents pnlVCRControls As System.Windows.Forms.Panel
    Friend WithEvents nudSkipTxtBox As System.Windows.Forms.NumericUpDown
    Public WithEvents SkipBtn As System.Windows.Forms.Button
    Public WithEvents SpeakBtn As System.Windows.Forms.Button
    Public WithEvents PauseBtn As System.Windows.Forms.Button
    Public WithEvents StopBtn As System.Windows.Forms.Button
    Friend WithEvents mnuOriginalText As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator

    Public WithEvents Voice As SpVoice

    Private Const m_CryptoKey As String = "2wAtadOusIhTaeyr"
    ''' <summary>
    ''' Names the SAPI audio format for 22 kHz, 16-bit mono.
    ''' </summary>
    Private Const DefaultFmt As String = "SAFT22kHz16BitMono"
    ''' <summary>
    ''' Placeholder entry for AudioOutputCB when the voice reports no outputs, so that setting
    ''' SelectedIndex to 0 still has an item to select.
    ''' </summary>
    Private Const NoAudioOutput As String = "No audio ouput device available"
    Dim icon1 As Icon = New Icon(DorberexGlobals.sBookIconFullPath)
    ''' <summary>
    ''' Set in myInitialize to async, purge-before-speak and XML, and used when speaking a
    ''' selection.
    ''' </summary>
    Private m_speakFlags As SpeechLib.SpeechVoiceSpeakFlags
    ''' <summary>
    ''' Tested by the click and menu handlers to decide whether queued speech must be purged first.
    ''' </summary>
    Private m_bSpeaking As Boolean
    Private m_bPrimedReadingFromCursor As Boolean
    Private m_bHighlightWordsPreference As Boolean
    Private blnFormInitializing As Boolean
    ''' <summary>
    ''' Filled by mnuSpeech_Click from the selected text and emptied when there is no usable
    ''' selection; Read Selection speaks only when it is non-empty.
    ''' </summary>
    Private strTempSpeechToOutput As String
    Public strTempPage As String
    ''' <summary>
    ''' Page handed to PresentASpeakingPage at start-up and to PresentAPage when switching to the
    ''' plain viewer.
    ''' </summary>
    Public nPageToRead As Short

#Region "Events"
    ''' <summary>
    ''' Stops reading, drops the voice reference and forces a garbage collection so the SpVoice
    ''' wrapper is collected now rather than later.
    ''' </summary>
    Private Sub Form_Terminate_renamed()
        Call StopBtnAction()
        If Voice Is Nothing = False Then
            Voice = Nothing
            System.GC.Collect()
        End If
    End Sub

    Sub mnuDisableSpeech_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuDisableSpeech.Click
        ' DoEvents lets the stop request's pending messages run before the voice is released.
        If m_bSpeaking Then
            mnuStopReading_Click(mnuStopReading, New System.EventArgs)
            Application.DoEvents()
        End If
        If Voice Is Nothing = False Then
            Voice = Nothing
            System.GC.Collect()
        End If
        FormPosSave(Me)
        ' Keeps the library's selected book index before this form hides.
        nFormerIndex = frmDorberexLibrary.lstbxBooks.SelectedIndex
        If Voice Is Nothing = False Then
            Voice = Nothing
            System.GC.Collect()
        End If
        Me.Hide()
        PresentAPage(nPageToRead)
        frmDorberexViewer.Show()
        frmDorberexViewer.tbFocus.Focus()
    End Sub

    Sub mnuPauseReading_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPauseReading.Click
        PauseBtnAction()
    End Sub

    Sub mnuReadFromCursor_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuReadFromCursor.Click
        m_bReadingFromCursor = True
        SpeakBtnAction()
    End Sub

    Sub mnuReadSelection_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuReadSelection.Click
        ' Speaks only when text was captured and either no selection is being read or that reading
        ' is paused; for example, reading a selection while not paused makes this a no-op.
        If Len(strTempSpeechToOutput) > 0 And (m_bReadingSelection = False Or (m_bReadingSelection And m_bPaused)) Then
            m_bHighlightWords = False
            ' A text-box click may have released the voice, so it is rebuilt and set up again
            ' here.
            If Voice Is Nothing = True Then
                Voice = New SpVoiceClass
                Call instantiateVoice(Voice)
            End If
            If m_bSpeaking Then
                ' An empty string with the purge flag clears queued speech; a paused voice is
                ' resumed so the new text is not left waiting.
                Voice.Speak(vbNullString, SpeechVoiceSpeakFlags.SVSFPurgeBeforeSpeak)
                If m_bPaused Then Voice.Resume()
            End If
            m_bReadingSelection = True
            ' Async returns at once, so the UI stays responsive while the selection is spoken.
            Voice.Speak(strTempSpeechToOutput, m_speakFlags)
            SetSpeakingState(True)
        End If
    End Sub

    Sub mnuSpeech_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSpeech.Click
        ' Read Selection is offered only when the active box has a selection and nothing is being
        ' spoken or read as a selection.
        If tbSelectionBox.SelectionLength > 0 And Not m_bSpeaking And Not m_bReadingSelection Then
            mnuReadSelection.Enabled = True
            If Me.Visible = True Then
                tbSelectionBox.Focus()
            End If
            strTempSpeechToOutput = tbSelectionBox.SelectedText
        Else
            mnuReadSelection.Enabled = False
            strTempSpeechToOutput = ""
        End If
    End Sub

    ''' <summary>
    ''' Any speech is purged, resumed if paused and the voice released, so the next reading starts
    ''' from the new click position.
    ''' </summary>
    Private Sub Text1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.Click
        If m_bSpeaking Then
            Voice.Speak(vbNullString, SpeechVoiceSpeakFlags.SVSFPurgeBeforeSpeak)
            If m_bPaused Then Voice.Resume()
            Call SetSpeakingState(False)
            ' Dropping the voice makes mnuReadSelection_Click create a fresh one.
            Voice = Nothing
            System.GC.Collect()
        End If

        m_bPrimedReadingFromCursor = True
        SpeakBtn.Enabled = True
        mnuStartReading.Enabled = SpeakBtn.Enabled
        PauseBtn.Enabled = False
        mnuPauseReading.Enabled = False
        mnuReadFromCursor.Enabled = True

        ' With single-click page turning a click acts as the _cmdNav_2 button; otherwise Text1
        ' becomes the box that selections and focus refer to.
        If pulledSingleClickPageTurning Then
            cmdNav_Click(_cmdNav_2, New System.EventArgs())
        Else
            m_bReadingSelection = False
            tbSelectionBox = Text1
            tbWhichBox = Text1
        End If
    End Sub

    Private Sub Text1_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.DoubleClick
        cmdNav_Click(_cmdNav_2, New System.EventArgs())
    End Sub

    ''' <summary>
    ''' Mirrors Text1_Click for the second box, routing single-click page turns to _cmdNav_3.
    ''' </summary>
    Private Sub Text2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text2.Click
        If m_bSpeaking Then
            Voice.Speak(vbNullString, SpeechVoiceSpeakFlags.SVSFPurgeBeforeSpeak)
            If m_bPaused Then Voice.Resume()
            Call SetSpeakingState(False)
            Voice = Nothing
            System.GC.Collect()
        End If

        m_bPrimedReadingFromCursor = True
        SpeakBtn.Enabled = True
        mnuStartReading.Enabled = SpeakBtn.Enabled
        PauseBtn.Enabled = False
        mnuPauseReading.Enabled = False
        mnuReadFromCursor.Enabled = True

        If pulledSingleClickPageTurning Then
            cmdNav_Click(_cmdNav_3, New System.EventArgs())
        Else
            m_bReadingSelection = False
            tbSelectionBox = Text2
            tbWhichBox = Text2
        End If
    End Sub

    ''' <summary>
    ''' Double-click turns the page whatever the single-click preference.
    ''' </summary>
    Private Sub Text2_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text2.DoubleClick
        cmdNav_Click(_cmdNav_3, New System.EventArgs())
    End Sub

    ''' <summary>
    ''' The selection on leaving becomes the proposed bookmark or chapter name; an empty selection
    ''' clears it so an old name is not reused.
    ''' </summary>
    Private Sub Text1_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.Leave
        If Text1.SelectionLength > 0 Then
            tmpProposedMarkOrChapterName = Text1.SelectedText
        Else
            tmpProposedMarkOrChapterName = ""
        End If
    End Sub

    Private Sub Text2_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text2.Leave
        If Text2.SelectionLength > 0 Then
            tmpProposedMarkOrChapterName = Text2.SelectedText
        Else
            tmpProposedMarkOrChapterName = ""
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Must run with a book selected in frmDorberexLibrary.lstbxBooks, since its SelectedIndex is
    ''' used to read an item; an index of -1 would raise an error.
    ''' </summary>
    Public Sub myInitialize()
        Dim tmpBoolean As Boolean
        Dim voiceTkn As ISpeechObjectToken
        Dim tmpSQL As String
        Dim tmpStr As String = ""

        If blnMyPos = False Then
            ' Centres on the primary screen, for example a 1080-pixel screen and a 600-pixel form
            ' give Top = 240.
            Me.Top = (System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height - Me.Height) / 2
            Me.Left = (System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width - Me.Width) / 2
        Else
            tmpBoolean = FormPosRestore(Me)
        End If

        ' When the flag is set the form was only minimised, so the page is not reloaded and the
        ' flag is just cleared.
        If flSpeakingViewer_Min = False Then
            Text1.Font = New System.Drawing.Font("Arial Unicode MS", nFontSize)
            Text2.Font = New System.Drawing.Font("Arial Unicode MS", nFontSize)

            ' Each font size maps to characters per line and lines per page; sizes other than 7 to
            ' 10 leave both values as they were.
            If nFontSize = 7 Then
                nWidth = 73
                nLinesPerPage = 39

            ElseIf nFontSize = 8 Then
                nWidth = 64
                nLinesPerPage = 30

            ElseIf nFontSize = 9 Then
                nWidth = 57
                nLinesPerPage = 28

            ElseIf nFontSize = 10 Then
                nWidth = 53
                nLinesPerPage = 24

            End If

            If Not rsReaderDB Is Nothing Then
                ' The open recordset is closed before being replaced so its cursor is not left
                ' open.
                If CBool(rsReaderDB.State And ADODB.ObjectStateEnum.adStateOpen) Then ' Is it open? The AND makes this safe for ADODB 2.5!!!
                    rsReaderDB.Close()
                End If
                rsReaderDB = Nothing
                System.GC.Collect()
            End If

            Application.DoEvents()
            ' A read-only clone is filtered to the library's selected BookID, leaving
            ' rsDorberexBook's own position and filter untouched.
            rsReaderDB = rsDorberexBook.Clone(ADODB.LockTypeEnum.adLockReadOnly)
            Application.DoEvents()
            rsReaderDB.Filter = "BookID=" & CStr(CType(frmDorberexLibrary.lstbxBooks.Items.Item(frmDorberexLibrary.lstbxBooks.SelectedIndex), BookListItem).BookID)
            ' Doubled single quotes in the stored title are shown as single ones.
            Me.Text = "Retro Reader - " & Replace(strCurrentBookTitle, "''", "'") & " by " & strCurrentBookAuthor

            mnuFindNext.Enabled = False
            mnuStartReading.Enabled = True
            mnuStopReading.Enabled = False

            mnuReadFromCursor.Enabled = False
            mnuPauseReading.Enabled = False

            nPageToRead = nCurrentPage
            blnContinue = PresentASpeakingPage(nPageToRead)
        Else
            flSpeakingViewer_Min = False
        End If

        lnBookmark.BackColor = Drawing.Color.FromName(pulledBookmark_Color)

        'We need to create the array that holds Page Number of each chapter
        tmpSQL = "SELECT * FROM CHAPSTBL WHERE BookID=" & CStr(lngCurrentBook_IDAmongViewers) & " ORDER BY PageNum ASC"
        ' arnCompareTo gets RecordCount + 1 slots because ReDim takes an upper bound, and is
        ' filled in ascending page order; chapters at pages 1, 12 and 30 give {1, 12, 30, 0}. With
        ' no rows the loop is skipped and MoveFirst is avoided.
        rsChapters = GetRS(tmpSQL, tmpStr)
        If Not rsChapters Is Nothing Then
            ReDim arnCompareTo(rsChapters.RecordCount)
            For XKount = 0 To rsChapters.RecordCount - 1
                arnCompareTo(XKount) = CShort(rsChapters.Fields("PageNum").Value)
                rsChapters.MoveNext()
            Next
            If rsChapters.RecordCount > 0 Then
                rsChapters.MoveFirst()
            End If
        Else
            ' With no recordset the array holds a single zero slot.
            ReDim arnCompareTo(0)
        End If

        If pulledSingleClickPageTurning Then
            mnuUIpageturn.Checked = True
        Else
            mnuUIpageturn.Checked = False
        End If

        ' Any error from here shows the message, releases the voice and ends the application.
        On Error GoTo eh
        Voice = New SpVoiceClass

        VoiceCB.Items.Clear()
        For Each voiceTkn In Voice.GetVoices()
            VoiceCB.Items.Add(voiceTkn.GetDescription)
        Next
        ' Assumes at least one installed voice; with none, this raises an error that lands in eh.
        VoiceCB.SelectedIndex = 0

        FormatCB.Items.Clear()
        AddItemToFmtCB()

        ' The sliders start at the voice's own rate and volume, so their ranges must admit those
        ' values or assignment raises an error.
        VoiceRateSldr.Value = Voice.Rate
        VoiceVolumeSldr.Value = Voice.Volume
        FormatCB.Text = pulledSapiFormat

        AudioOutputCB.Items.Clear()
        If Voice.GetAudioOutputs().Count > 0 Then
            For Each voiceTkn In Voice.GetAudioOutputs()
                AudioOutputCB.Items.Add(voiceTkn.GetDescription)
            Next
        Else
            AudioOutputCB.Items.Add(NoAudioOutput)
            AudioOutputCB.Enabled = False
        End If
        AudioOutputCB.SelectedIndex = 0

        ' The flags are distinct bits, so adding them equals combining them with Or; the three
        ' checkboxes mirror this default.
        m_speakFlags = SpeechVoiceSpeakFlags.SVSFlagsAsync + SpeechVoiceSpeakFlags.SVSFPurgeBeforeSpeak + SpeechVoiceSpeakFlags.SVSFIsXML
        chkSpFlagAync.CheckState = System.Windows.Forms.CheckState.Checked
        chkSpFlagPurgeBeforeSpeak.CheckState = System.Windows.Forms.CheckState.Checked
        chkSpFlagIsXML.CheckState = System.Windows.Forms.CheckState.Checked

        ' Only the exact string "False" unchecks word highlighting; any other stored value checks
        ' it.
        If pulledSapiHighlightWordsPreference = "False" Then
            chkHighlightWordsPreference.CheckState = System.Windows.Forms.CheckState.Unchecked
        Else
            chkHighlightWordsPreference.CheckState = System.Windows.Forms.CheckState.Checked
        End If

        Call SetSpeakingState(False)

        instantiateVoice(Voice)

        PauseBtn.Enabled = False

        If Me.Visible Then
            tbWhichBox.Focus()
            ' Focus is set only when the form is visible; SelectionStart = 1 puts the caret after
            ' the first character.
            tbWhichBox.SelectionStart = 1
            tbWhichBox.SelectionLength = 0
        End If

        Exit Sub
eh:
        ' End stops the whole application after the message, not just this form.
        MsgBox("Error in initialization: " & Environment.NewLine & Environment.NewLine & Err.Description & Environment.NewLine & Environment.NewLine & "Shutting down.", MsgBoxStyle.OkOnly, "SAPI Viewer")
        Voice = Nothing
        System.GC.Collect()
        End

    End Sub

End Class
