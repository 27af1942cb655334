' Runs a reading session for the viewer form and the animated agent character that speaks it. It
' starts, pauses, resumes and stops speech, answers the agent's voice commands and show or hide
' events, and turns pages when the two text boxes are clicked. The handlers share state through
' the caption of mnuStartStopReading, which serves as the "reading now" flag, and through
' blnWasPaused and mblnCancel. timerBoring is switched on when the agent shows or reading resumes,
' and switched off on pause, stop or hide. InstateAgent must run before any agent command or
' event, because it creates MSAgent, loads the character into AgentChar and registers the
' commands; StopReading unloads the character and sets both references to Nothing, so later agent
' use needs a new instance.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic

Partial Friend Class frmAgentDorberexViewer
	Inherits System.Windows.Forms.Form
	

    ''' <summary>
    ''' One handler serves the menu item and both buttons, and the menu caption alone decides
    ''' whether a call starts or stops, so SpeakBtn and StopBtn both act as a toggle.
    ''' </summary>
    Public Sub mnuStartStopReading_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuStartStopReading.Click, SpeakBtn.Click, StopBtn.Click


        ' While paused, SpeakBtn means resume, so it goes to the pause handler and the toggle is
        ' skipped; if the sender cannot be cast to a Control, the exception is swallowed and the
        ' toggle runs as usual.
        If blnWasPaused = True Then
            Try
                If CType(eventSender, System.Windows.Forms.Control).Name = "SpeakBtn" Then
                    Call mnuPauseReading_Click(mnuPauseReading, New System.EventArgs())
                    Exit Sub
                End If
            Catch ex As Exception
            End Try
        End If

        If mnuStartStopReading.Text = "Start Reading" Then
			mnuPauseReading.Enabled = True
			mnuPauseReading.Checked = False
			PauseBtn.Enabled = True
			mnuReadFromCursor.Enabled = False
			mnuStartStopReading.Text = "Stop Reading"
			SpeakBtn.Enabled = False
			StopBtn.Enabled = True
			' mblnCancel is the flag that PauseReading and StopReading raise, so it is cleared
			' before a new session starts at offset 0 of Text1.
			mblnCancel = False
			Call StartReading(0, "Text1")
		Else
			mnuPauseReading.Enabled = False
			mnuPauseReading.Checked = False
			PauseBtn.Enabled = False
			mnuReadFromCursor.Enabled = False
			mnuStartStopReading.Text = "Start Reading"
			SpeakBtn.Enabled = True
			StopBtn.Enabled = False
			' StopReading leaves blnWasPaused False, so the next SpeakBtn click starts a fresh
			' session instead of resuming.
			Call StopReading()
        End If

    End Sub

    ''' <summary>
    ''' Toggles on blnWasPaused; resuming disables SpeakBtn again so that it cannot start a second
    ''' session.
    ''' </summary>
    Public Sub mnuPauseReading_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPauseReading.Click

        If blnWasPaused = True Then
            mnuPauseReading.Checked = False
            PauseBtn.Enabled = True
            SpeakBtn.Enabled = False
            Call ContinueReading()
        Else
            timerJumpAround.Enabled = True
            Call PauseReading()
        End If

    End Sub

    ''' <summary>
    ''' A pause raises mblnCancel like a stop but also sets blnWasPaused, which sends the next
    ''' SpeakBtn or pause click to ContinueReading; the agent stays loaded.
    ''' </summary>
    Public Sub PauseReading()
        mblnCancel = True
        blnWasPaused = True
        timerBoring.Enabled = False

    End Sub

    Public Sub ContinueReading()
        blnWasPaused = False
        timerBoring.Enabled = True
        ' Resumes by passing the current record's PageContent to ReadTextandWait, so it relies on
        ' rsReaderDB still being positioned on the page that was paused.
        Call ReadTextandWait(CStr(rsReaderDB.Fields("PageContent").Value), True)
    End Sub

    Public Sub StopReading()
        mblnCancel = True
        blnWasPaused = False
        timerBoring.Enabled = False

        ' The setting is compared as the text "True", not as a Boolean.
        If pulledMinimizeWhenReading = "True" Then
            Me.WindowState = System.Windows.Forms.FormWindowState.Normal
        End If

        ' From here on errors are ignored, so a failure to hide or unload the agent does not block
        ' the rest of the teardown or the caret reset in Text1.
        On Error Resume Next

        If Not AgentChar Is Nothing Then
            If AgentChar.Visible = True Then
                AgentChar.StopAll()
                AgentChar.Hide(mblnAgentAlwaysAppearsFast)
            End If
            AgentChar = Nothing
            GC.Collect()
        End If

        If Not MSAgent Is Nothing Then
            ' The character name must match the one loaded in InstateAgent.
            MSAgent.Characters.Unload("MitchCharacter")
            MSAgent = Nothing
            GC.Collect()
        End If


        If Text1.Visible = True Then
            Text1.Focus()
            Text1.SelectionStart = 0
            Text1.SelectionLength = 0
        End If

    End Sub
	
    ''' <summary>
    ''' When single-click mode is on, the Click handlers turn pages and the DoubleClick handlers
    ''' exit at once, so only one gesture turns pages at a time.
    ''' </summary>
    Public Sub mnuUIpageturn_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuUIpageturn.Click
        If pulledSingleClickPageTurning = True Then
            pulledSingleClickPageTurning = False
            mnuUIpageturn.Checked = False
        Else
            pulledSingleClickPageTurning = True
            mnuUIpageturn.Checked = True
        End If
    End Sub
	

    ''' <summary>
    ''' The command object is late-bound under Option Strict Off, and any error while handling it is
    ''' ignored.
    ''' </summary>
    Private Sub MSAgent_Command(ByVal input As Object) Handles MSAgent.Command

        On Error Resume Next

        ' Commands at -40 or lower are dropped, so -45 is ignored while -39 goes on to the next
        ' tests.
        If input.Confidence <= - 40 Then Exit Sub
		
		' A command is dropped when it has a named alternative whose absolute confidence is
		' within 10 of the top result's. With Confidence 60, Alt1 75 or 45
		' gives 15 and the command is kept, while Alt1 65 gives 5 and it is dropped.
		If (input.Alt1Name <> "") And Math.Abs(Math.Abs(input.Alt1Confidence) - Math.Abs(input.Confidence)) < 10 Then Exit Sub
		' The same test applies to the second alternative, so a command runs only if every named
		' alternative is at least 10 away from it.
		If (input.Alt2Name <> "") And Math.Abs(Math.Abs(input.Alt2Confidence) - Math.Abs(input.Confidence)) < 10 Then Exit Sub
		
		' The cases match the IDs registered in InitAgentCommands; the spacer IDs have no case and
		' do nothing.
		Select Case input.name
			Case "MOVETR"
				AgentChar.MoveTo(AgentCharRightX,  0)
				AgentChar.Play("show1")
			Case "MOVETL"
				AgentChar.MoveTo(0, 0)
				AgentChar.Play("show1")
			Case "MOVECS"
				AgentChar.MoveTo(AgentCharCenterX, AgentCharCenterY)
				AgentChar.Play("show1")
			Case "MOVELR"
				AgentChar.MoveTo(AgentCharRightX, AgentCharBottomY)
				AgentChar.Play("show1")
			Case "MOVELL"
				AgentChar.MoveTo(0, AgentCharBottomY)
				AgentChar.Play("show1")
			Case "MOVETOS"
				' -800,-800 is the same off-screen spot InstateAgent uses when the character is
				' set to be hidden.
				AgentChar.MoveTo(-800, -800)
				AgentChar.Play("show1")
			Case "TEXTEDITOR"
				System.Diagnostics.Process.Start("NOTEPAD.EXE")
			Case "GUTENBERGLINK"
				System.Diagnostics.Process.Start("http://www.gutenberg.org/catalog/")
            Case "ACO"
                ' Shows the agent's own property sheet for character options.
                MSAgent.PropertySheet.Visible = True
            Case "UPDATES"
                System.Diagnostics.Process.Start("http://www.reader-updates.example/downloads.html")
        End Select

    End Sub
		
	''' <summary>
	''' A hide from any cause stops timerBoring and, if reading, goes through the toggle handler,
	''' whose StopReading then unloads the agent.
	''' </summary>
	Private Sub MSAgent_Hide(ByVal agentID As String, ByVal eventCause As Short) Handles MSAgent.Hide
		Me.timerBoring.Enabled = False
		If Me.mnuStartStopReading.Text = "Stop Reading" Then
            Call Me.mnuStartStopReading_Click(Me.mnuStartStopReading, New System.EventArgs())
        End If
	End Sub
	
	''' <summary>
	''' RemoveAll first, so repeated calls rebuild the list instead of adding to it; in the voice
	''' text, bracketed words are optional and (A|B) takes one of the choices.
	''' </summary>
	Private Sub InitAgentCommands()
        On Error Resume Next
        AgentChar.Commands.RemoveAll()
		AgentChar.Commands.Caption = "Retro Reader"
		AgentChar.Commands.Add("SPACER", "-----------")
		AgentChar.Commands.Add("TEXTEDITOR", "Open my Text Editor",  "[Please] [(Open|Run|Start|Launch)] [my] Text Editor [Please]")
		AgentChar.Commands.Add("GUTENBERGLINK", "Go to Gutenberg.org",  "Go [to]  Gutenberg [dot] [org]")
		AgentChar.Commands.Add("SPACER1", "-----------")
		AgentChar.Commands.Add("MOVETR", "Move to Upper Right", "Move [to] (Top|Upper) Right")
		AgentChar.Commands.Add("MOVETL", "Move to Upper Left",  "Move [to] (Top|Upper) Left")
		AgentChar.Commands.Add("MOVECS", "Move to Center",  "Move [to] [the] (Center|Middle) [of] [the] [Screen]")
		AgentChar.Commands.Add("MOVELR", "Move to Lower Right",  "Move [to] (Lower|Bottom) Right")
		AgentChar.Commands.Add("MOVELL", "Move to Lower Left",  "Move [to] (Lower|Bottom) Left")
		AgentChar.Commands.Add("MOVETOS", "Move to Offscreen",  "Move [to] Off Screen")
		AgentChar.Commands.Add("SPACER2", "-----------")
		AgentChar.Commands.Add("ACO", "Advanced Character Options",  "Advanced Character Options")
		AgentChar.Commands.Add("UPDATES",  "Check for Retro Reader Updates", "[Check] [for] Updates")
    End Sub
	
	''' <summary>
	''' Plays the entry animations, then applies the saved voice; if setting TTSModeID raises an
	''' error, the handler falls back to a fixed mode ID, and both paths set the timer and the
	''' rolling speed and pitch.
	''' </summary>
	Private Sub MSAgent_Show(ByVal agentID As String, ByVal eventCause As Short) Handles MSAgent.Show
		AgentChar.Play("lda1")
		AgentChar.Play("show1")
        On Error GoTo me39oops
        AgentChar.TTSModeID = pulledAgentVoice
        timerBoring.Enabled = True
        nRollingSpeed = pulledAgentSpeed
        nRollingPitch = pulledAgentPitch
        Exit Sub
me39oops:
        Err.Clear()
        AgentChar.TTSModeID = "{CA141FD0-AC7F-11D1-97A3-006008273000}"
        timerBoring.Enabled = True
        nRollingSpeed = pulledAgentSpeed
        nRollingPitch = pulledAgentPitch

	End Sub
		

    ''' <summary>
    ''' The selection is recorded as a proposed mark or chapter name, or as "" when nothing is
    ''' selected; Text2 does the same, so the last box left wins.
    ''' </summary>
    Private Sub Text1_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.Leave
        If Me.Text1.SelectionLength > 0 Then
            tmpProposedMarkOrChapterName = Me.Text1.SelectedText
        Else
            tmpProposedMarkOrChapterName = ""
        End If
    End Sub

    Private Sub Text2_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text2.Leave
        If Me.Text2.SelectionLength > 0 Then
            tmpProposedMarkOrChapterName = Me.Text2.SelectedText
        Else
            tmpProposedMarkOrChapterName = ""
        End If
    End Sub

    Private Sub Text1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.Click
        tbWhichBox = Text1
        ' Turns the caret into an offset in the page text by removing the centered title header
        ' and two line breaks; with a 30-character header and a caret at 50, the result is 50 - 34
        ' = 16, and a caret inside the header gives 1.
        nStartHere = Text1.SelectionStart - VB.Strings.Len(myfuncCenteredLine(strCurrentBookTitle) & Environment.NewLine & Environment.NewLine)
        If nStartHere < 1 Then nStartHere = 1
        If mnuStartStopReading.Text = "Start Reading" And pulledSingleClickPageTurning = False Then mnuReadFromCursor.Enabled = True
        If pulledSingleClickPageTurning = True Then
            'text1 click
            If mnuStartStopReading.Text = "Stop Reading" Then
                timerBoring.Enabled = False
                Call mnuStartStopReading_Click(mnuStartStopReading, New System.EventArgs())
            End If
            ' Steps back one or two records depending on whether nCurrentPage is odd, and keeps
            ' nCurrentPage 3 below; with nPageToRead 10, an odd page gives 9 and 6, and an even
            ' one gives 8 and 5.
            If nCurrentPage Mod 2 <> 0 Then
                nPageToRead = nPageToRead - 1
                nCurrentPage = nPageToRead - 3
            Else
                nPageToRead = nPageToRead - 2
                nCurrentPage = nPageToRead - 3
            End If

            ' Clamps to 4 through RecordCount - 1, with the upper bound checked last, so a
            ' 3-record set ends on 2.
            If nPageToRead < 4 Then nPageToRead = 4
            If nPageToRead > rsReaderDB.RecordCount - 1 Then nPageToRead = rsReaderDB.RecordCount - 1
            ' Moving from the first record by n lands on zero-based record n.
            rsReaderDB.Move(nPageToRead, ADODB.BookmarkEnum.adBookmarkFirst)
            mnuReadSelection.Enabled = False
            mnuReadFromCursor.Enabled = False
            Call PresentASpeakingPage(nPageToRead)

            mnuReadFromCursor.Enabled = False
            ' Moving focus to cmdDummie takes it off the text box, which raises Text1_Leave and
            ' records any selection.
            cmdDummie.Focus()

        End If

    End Sub

    ''' <summary>
    ''' Performs the same backward turn when single-click mode is off; the Click that precedes a
    ''' double-click then only sets tbWhichBox and nStartHere and may enable mnuReadFromCursor.
    ''' </summary>
    Private Sub Text1_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.DoubleClick
        If pulledSingleClickPageTurning = True Then Exit Sub

        If mnuStartStopReading.Text = "Stop Reading" Then
            timerBoring.Enabled = False
            Call mnuStartStopReading_Click(mnuStartStopReading, New System.EventArgs())
        End If

        If nCurrentPage Mod 2 <> 0 Then
            nPageToRead = nPageToRead - 1
            nCurrentPage = nPageToRead - 3
        Else
            nPageToRead = nPageToRead - 2
            nCurrentPage = nPageToRead - 3
        End If

        If nPageToRead < 4 Then nPageToRead = 4
        If nPageToRead > rsReaderDB.RecordCount - 1 Then nPageToRead = rsReaderDB.RecordCount - 1
        rsReaderDB.Move(nPageToRead, ADODB.BookmarkEnum.adBookmarkFirst)
        mnuReadSelection.Enabled = False
        mnuReadFromCursor.Enabled = False
        Call PresentASpeakingPage(nPageToRead)

        mnuReadFromCursor.Enabled = False
        cmdDummie.Focus()

    End Sub

    Private Sub Text2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text2.Click

        tbWhichBox = Text2
        ' Same offset calculation as Text1_Click, but the header of Text2 is the centered author
        ' line.
        nStartHere = Text2.SelectionStart - VB.Strings.Len(myfuncCenteredLine(strCurrentBookAuthor) & Environment.NewLine & Environment.NewLine)
        If nStartHere < 1 Then nStartHere = 1

        If mnuStartStopReading.Text = "Start Reading" And pulledSingleClickPageTurning = False Then mnuReadFromCursor.Enabled = True
        If pulledSingleClickPageTurning = True Then
            'text2 click
            mnuReadFromCursor.Enabled = False

            If mnuStartStopReading.Text = "Stop Reading" Then
                timerBoring.Enabled = False
                Call mnuStartStopReading_Click(mnuStartStopReading, New System.EventArgs())
            End If

            ' AbsolutePosition counts from 1, so adding 1 and moving from the first record goes
            ' forward two records: from position 6, Move(7) lands on position 8.
            nPageToRead = rsReaderDB.AbsolutePosition + 1
            If nPageToRead < 4 Then nPageToRead = 4
            If nPageToRead > rsReaderDB.RecordCount - 1 Then nPageToRead = rsReaderDB.RecordCount - 1
            rsReaderDB.Move(nPageToRead, ADODB.BookmarkEnum.adBookmarkFirst)
            mnuReadSelection.Enabled = False
            mnuReadFromCursor.Enabled = False
            Call PresentASpeakingPage(nPageToRead)

            ' Text2 is refilled from strTempPage after the page is presented, and DoEvents lets it
            ' repaint before focus moves.
            Text2.Text = strTempPage
            Application.DoEvents()

            ' Resets the reading target to Text1 at offset 0, which is below the 1 that the click
            ' clamp allows.
            tbWhichBox = Text1
            nStartHere = 0

            cmdDummie.Focus()

        End If
    End Sub

    ''' <summary>
    ''' The forward turn for double-click mode, using the same steps as the single-click branch of
    ''' Text2_Click.
    ''' </summary>
    Private Sub Text2_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text2.DoubleClick
        If pulledSingleClickPageTurning = True Then Exit Sub

        mnuReadFromCursor.Enabled = False

        If mnuStartStopReading.Text = "Stop Reading" Then
            timerBoring.Enabled = False
            Call mnuStartStopReading_Click(mnuStartStopReading, New System.EventArgs())
        End If
        
        nPageToRead = rsReaderDB.AbsolutePosition + 1
        If nPageToRead < 4 Then nPageToRead = 4
        If nPageToRead > rsReaderDB.RecordCount - 1 Then nPageToRead = rsReaderDB.RecordCount - 1
        rsReaderDB.Move(nPageToRead, ADODB.BookmarkEnum.adBookmarkFirst)
        mnuReadSelection.Enabled = False
        mnuReadFromCursor.Enabled = False
        Call PresentASpeakingPage(nPageToRead)

        Text2.Text = strTempPage
        Application.DoEvents()

        tbWhichBox = Text1
        nStartHere = 0

        cmdDummie.Focus()

    End Sub

    ''' <summary>
    ''' Loads the character from the bin folder under the application directory, sizes and places
    ''' it, and builds the speech tags and the command list. It returns True once it reaches the
    ''' end; it has no error handler, so a failed load raises to the caller, and the ByRef arguments
    ''' are only read.
    ''' </summary>
    Public Function InstateAgent(ByRef strTempScale As String, ByRef strTempSpeed As String, ByRef strTempPitch As String, ByRef strTempVoice As String) As Boolean
        MSAgent = New AgentObjects.AgentClass
        MSAgent.Characters.Load("MitchCharacter", My.Application.Info.DirectoryPath & "\bin\MitchCharacter.acs")
        AgentChar = MSAgent.Characters("MitchCharacter")
        AgentChar.LanguageID = &H409
        AgentChar.Balloon.FontName = "Arial Unicode MS"
        AgentChar.Balloon.FontSize = 10

        ' A scale other than these three leaves the size as loaded; each of the three sizes keeps
        ' a 4:3 ratio.
        If strTempScale = "small" Then
            AgentChar.Width = 56
            AgentChar.Height = 42
        ElseIf strTempScale = "normal" Then
            AgentChar.Width = 80
            AgentChar.Height = 60
        ElseIf strTempScale = "large" Then
            AgentChar.Width = 152
            AgentChar.Height = 114
        End If

        GetScreenPositions()

        AgentChar.Balloon.Style = 37355535
        ' Builds inline speech tags, so a pitch of "120" becomes \Pit=120\.
        strPitchParam = "\" & "Pit=" & strTempPitch & "\"
        strSpeedParam = "\" & "Spd=" & strTempSpeed & "\"
        Call InitAgentCommands()

        ' Both settings are compared as text. The hide setting takes priority and parks the agent
        ' off screen; otherwise, minimize-when-reading centers it, and the default is the lower
        ' right.
        If pulledShowAgentCharacter = "False" Then
            AgentChar.MoveTo(-800, -800)
        ElseIf pulledMinimizeWhenReading = "True" Then
            AgentChar.MoveTo(AgentCharCenterX, AgentCharCenterY)
        Else
            AgentChar.MoveTo(AgentCharRightX, AgentCharBottomY)
        End If

        AgentChar.Play("lda1")

        InstateAgent = True
    End Function
End Class
