' Menu handlers for a book viewer that reads pages aloud through an Agent character. The handlers
' that leave the form stop reading, save the form position, hide and release the character and the
' Agent object, and then show another form. Chapter items compare nCurrentPage with the page
' numbers in arnCompareTo, show the target page through PresentASpeakingPage and copy strTempPage
' into Text2. Read Selection depends on mnuSpeech_Click having already stored the selected text,
' and it rebuilds the Agent when an earlier teardown set it to Nothing.
#Region "Imports"
Imports VB = Microsoft.VisualBasic
#End Region
Partial Friend Class frmAgentDorberexViewer
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	Public WithEvents SpeakBtn As System.Windows.Forms.Button
	Public WithEvents PauseBtn As System.Windows.Forms.Button
	Public WithEvents StopBtn As System.Windows.Forms.Button
	Public WithEvents Panel1 As System.Windows.Forms.Panel
	Public WithEvents Panel2 As System.Windows.Forms.Panel
	Public WithEvents Panel3 As System.Windows.Forms.Panel
	Public WithEvents cmdAssignSearchText_Cancel As Button
	Public WithEvents cmdAssignSearchText_Okay As Button
	Public WithEvents cmdNav_RightWall As System.Windows.Forms.Button
	Public WithEvents cmdNav_RightHop As System.Windows.Forms.Button
	Public WithEvents cmdNav_Right As System.Windows.Forms.Button
	Public WithEvents cmdNav_Left As System.Windows.Forms.Button
	Public WithEvents cmdNav_LeftHop As System.Windows.Forms.Button
	Public WithEvents cmdNav_LeftWall As System.Windows.Forms.Button
#End Region
#Region "Agent Members"
	''' <summary>
	''' Set to Nothing whenever the user leaves this form; mnuReadSelection_Click treats Nothing as
	''' the signal to create it again through InstateAgent.
	''' </summary>
	Private WithEvents MSAgent As AgentObjects.Agent 'Used as the Agent Parent Object (universal)
	''' <summary>
	''' Backed by mblnAgentAlwaysAppearsFast, which the handlers below pass directly to
	''' AgentChar.Show and Hide.
	''' </summary>
	Public Property AlwaysFast() As Boolean 'Used to rush the animations (only if desired)
		Get
			AlwaysFast = mblnAgentAlwaysAppearsFast
		End Get
		Set(ByVal Value As Boolean)
			mblnAgentAlwaysAppearsFast = Value
		End Set
	End Property
#End Region
	
	''' <summary>
	''' Uses AgentChar.Width and Height, so a character must already be loaded before this is
	''' called.
	''' </summary>
	Public Sub GetScreenPositions()
		Dim intScreenWidth, intScreenHeight As Integer
		' These are the full primary screen width and height. For example, a 1920 screen gives a
		' centre X of 960 minus half the character's width.
		intScreenWidth = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width
		intScreenHeight = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height
		
		AgentCharCenterX = (intScreenWidth \ 2) - (AgentChar.Width \ 2)
		' Subtracting only (width - 75) lets 75 pixels of the character run past the right edge;
		' with a 1920 screen and a 200-wide character, X is 1795.
		AgentCharRightX = (intScreenWidth) - (AgentChar.Width - 75)
		AgentCharCenterY = (intScreenHeight \ 2) - (AgentChar.Height \ 2)
		' Lets 55 pixels run below the bottom edge in the same way; a 1080 screen and a 150-high
		' character give Y = 985.
		AgentCharBottomY = (intScreenHeight) - (AgentChar.Height - 55)
		AgentCharLeftX = 0
		AgentCharTopY = 0
	End Sub
	
    ''' <summary>
    ''' Stops speech, runs the library form's exit handler, and then End stops the whole application
    ''' at once.
    ''' </summary>
    Private Sub Form_Terminate_renamed()
        Call StopReading()
        frmDorberexLibrary.mnuExit_Click(Nothing, New System.EventArgs())
        End
    End Sub
	''' <summary>
	''' Closing this form is routed through the library form's exit menu handler.
	''' </summary>
	Private Sub frmAgentDorberexViewer_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
		frmDorberexLibrary.mnuExit_Click(Nothing, New System.EventArgs())
	End Sub
	''' <summary>
	''' Switches from the speaking viewer back to the plain viewer at the same page.
	''' </summary>
	Public Sub mnuDisableSpeech_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuDisableSpeech.Click
		' The menu caption holds the reading state; clicking the toggle stops reading, and
		' DoEvents lets that stop be processed before teardown starts.
		If mnuStartStopReading.Text = "Stop Reading" Then
			Call mnuStartStopReading_Click(mnuStartStopReading, New System.EventArgs())
			System.Windows.Forms.Application.DoEvents()
		End If
		timerBoring.Enabled = False
        FormPosSave(Me)
		nFormerIndex = frmDorberexLibrary.lstbxBooks.SelectedIndex
		' From here on, any error is ignored for the rest of the sub, including the page display
		' and form switch below.
		On Error Resume Next
		If AgentChar Is Nothing = False Then
			If AgentChar.Visible Then
				Call AgentChar.StopAll()
				Call AgentChar.Hide(mblnAgentAlwaysAppearsFast)
			End If
			AgentChar = Nothing
			GC.Collect()
		End If
		If MSAgent Is Nothing = False Then
			Call MSAgent.Characters.Unload("MitchCharacter")
			MSAgent = Nothing
			GC.Collect()
		End If
		Me.Hide()
		' Shows nPageToRead on the plain viewer so the user stays at the same position.
		Call PresentAPage(nPageToRead)
		frmDorberexViewer.Show()
		frmDorberexViewer.tbFocus.Focus()
	End Sub
	Public Sub mnuGoToPage_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuGoToPage.Click
		If mnuStartStopReading.Text = "Stop Reading" Then
			Call mnuStartStopReading_Click(mnuStartStopReading, New System.EventArgs())
		End If
		Dim x As Boolean
		Dim strPageNumber As String
		
		strPageNumber = VB.InputBox("Page Number?")
		If IsNumeric(strPageNumber) Then
			' The absolute-value check runs before CShort to prevent an overflow, and the page
			' must be below RecordCount - 6.
			If Math.Abs(CDbl(strPageNumber)) < Short.MaxValue AndAlso (rsDorberexBook.RecordCount - 6) > CShort(strPageNumber) Then
				' Always produces an odd page: 11 becomes 14 and 10 becomes 12.
				If CShort(strPageNumber) Mod 2 <> 0 Then
					x = PresentASpeakingPage(CShort(strPageNumber) + 3)
				Else
					x = PresentASpeakingPage(CShort(strPageNumber) + 2)
				End If
				mnuReadSelection.Enabled = False
				mnuReadFromCursor.Enabled = False
				Text2.Text = strTempPage
			End If
		Else
			MsgBox("Please enter a number.")
		End If
	End Sub
	Public Sub mnuHelpForm_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHelpForm.Click
		frmHelpThem.Show()
	End Sub
	Public Sub mnuLibrary_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuLibrary.Click
		' The setting is stored as text, so it is compared with the string "True"; the bookmark is
		' saved before leaving.
		If pulledAutoBookmark = "True" Then
			Call mnuBookmark_Click(mnuBookmark, New System.EventArgs())
			System.Windows.Forms.Application.DoEvents()
		End If
		timerBoring.Enabled = False
        FormPosSave(Me)
        nFormerIndex = frmDorberexLibrary.lstbxBooks.SelectedIndex
		' The same teardown as Disable Speech, but without On Error Resume Next, so errors here
		' are raised.
		If (AgentChar Is Nothing) = False Then
			If AgentChar.Visible Then
				Call AgentChar.StopAll()
				Call AgentChar.Hide(mblnAgentAlwaysAppearsFast)
			End If
			AgentChar = Nothing
			GC.Collect()
		End If
		If (MSAgent Is Nothing) = False Then
			Call MSAgent.Characters.Unload("MitchCharacter")
			MSAgent = Nothing
			GC.Collect()
		End If
		Me.Hide()
		frmDorberexLibrary.Show()
		frmDorberexLibrary.myInitialize()
	End Sub
	Public Sub mnuPreviousChapter_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPreviousChapter.Click
		' Scans downward from the second-to-last entry to find the largest chapter page below
		' nCurrentPage. With entries 1, 20, 45 and the current page 30, it picks 20; because 20 is
		' even, it shows page 21.
		XKount = UBound(arnCompareTo) - 1
		Do While XKount >= 0
			If nCurrentPage > arnCompareTo(XKount) Then
				If arnCompareTo(XKount) Mod 2 <> 0 Then
					Call PresentASpeakingPage(arnCompareTo(XKount))
				Else
					Call PresentASpeakingPage(arnCompareTo(XKount) + 1)
				End If
				Text2.Text = strTempPage
				Exit Do
			End If
			XKount = XKount - 1
		Loop 
	End Sub
	Public Sub mnuNextChapter_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuNextChapter.Click
		' Picks the first entry above the current page; unlike the previous-chapter item, it stops
		' reading first.
		For XKount = 0 To UBound(arnCompareTo)
			If nCurrentPage < arnCompareTo(XKount) Then
				If mnuStartStopReading.Text = "Stop Reading" Then
					timerBoring.Enabled = False
					Call mnuStartStopReading_Click(mnuStartStopReading, New System.EventArgs())
				End If
				If arnCompareTo(XKount) Mod 2 <> 0 Then
					nPageToRead = arnCompareTo(XKount)
				Else
					nPageToRead = arnCompareTo(XKount) + 1
				End If
				Call PresentASpeakingPage(nPageToRead)
				Text2.Text = strTempPage
				Exit For
			End If
		Next XKount
	End Sub
	Public Sub mnuManageChapters_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuManageChapters.Click
		' Records which form opened the chapter manager so that form can be returned to.
		tmpCallingChapterForm = Me.Name
		Me.Hide()
		frmChapters.Show()
	End Sub
	Public Sub mnuChapters_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuChapters.Click
		' Enables each item only when its handler would find a target, using the same array bounds
		' as that handler; both stay disabled when rsChapters is Nothing.
		mnuNextChapter.Enabled = False
		mnuPreviousChapter.Enabled = False
		If (rsChapters Is Nothing) = False Then
			For XKount = 0 To UBound(arnCompareTo)
				If nCurrentPage < arnCompareTo(XKount) Then
					mnuNextChapter.Enabled = True
					Exit For
				End If
			Next XKount
			For XKount = UBound(arnCompareTo) - 1 To 0 Step -1
				If nCurrentPage > arnCompareTo(XKount) Then
					mnuPreviousChapter.Enabled = True
					Exit For
				End If
			Next XKount
		End If
	End Sub
	Public Sub mnuMinimize_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuMinimize.Click
		' Hides the form to the tray icon and sets a flag for restoring it.
		flSpeakingViewer_Min = True
		NotifyIcon1.Visible = True
		Me.Visible = False
	End Sub
	Public Sub mnuReadSelection_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuReadSelection.Click
		Dim x As Boolean
		
		If MSAgent Is Nothing Then x = InstateAgent(pulledAgentScale, pulledAgentSpeed, pulledAgentPitch, pulledAgentVoice)
		AgentChar.Show(mblnAgentAlwaysAppearsFast)
		AgentChar.Play("show1")
		' Blank or whitespace-only text is not spoken; the pitch and speed tags are placed before
		' the text.
		If Len(Trim(strTempSpeechToOutput)) <> 0 Then
			AgentChar.Speak(strPitchParam & strSpeedParam & strTempSpeechToOutput)
		End If
		tbWhichBox.SelectionLength = 0
	End Sub
	
	''' <summary>
	''' Runs when the menu opens and takes a snapshot of the selection that Read Selection will
	''' speak.
	''' </summary>
	Public Sub mnuSpeech_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSpeech.Click
		If tbWhichBox.SelectionLength > 0 Then
			mnuReadSelection.Enabled = True
			strTempSpeechToOutput = tbWhichBox.SelectedText
		Else
			mnuReadSelection.Enabled = False
			strTempSpeechToOutput = ""
		End If
	End Sub
End Class
