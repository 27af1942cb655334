' Draws a book from the rsReaderDB records as a two-page spread, with the left record in Text1 and
' the next one in Text2, and handles paging through the six navigation buttons. cmdNav_Click works
' out a target record, clamps it and passes it ByRef to PresentASpeakingPage. That function clamps
' the target again, rounds it down to an even index and writes the result back into nPageToRead
' and nCurrentPage. Holding a hop button starts timerSecondsDown with nSecondsDown at zero, and
' the click then multiplies the hop by nSecondsDown. A timer also varies the speed and pitch
' strings, and the tray, pause and File menu handlers keep the form's controls in step.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.IO
Partial Friend Class frmAgentDorberexViewer
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Returns True only when a spread is drawn. The ByRef nPage comes back clamped and made even,
	''' so callers see the index that is actually shown. Records before index 4 are never shown, and
	''' the page labels subtract that offset.
	''' </summary>
	Public Function PresentASpeakingPage(ByRef nPage As Short) As Boolean
		
		Dim strTempLines As String
		' A call for the last spread or past it, made after the last spread has been shown, draws
		' nothing. It swaps the trigger for blnRedLastPage, so the end of the book is reported once.
		' A call for an earlier spread draws it.
		If blnTriggerLastPage = True AndAlso (rsReaderDB Is Nothing OrElse nPage >= rsReaderDB.RecordCount - 2) Then
			blnRedLastPage = True
			blnTriggerLastPage = False
		Else
			If rsReaderDB Is Nothing Then
				GoTo funcexit
			End If
			
			' Clamps the target to the range 4 to RecordCount - 1. Reaching the upper end arms
			' blnTriggerLastPage, so the next call at or past the end reports the end instead of
			' drawing again.
			If nPage < 4 Then
				nPage = 4
			End If
			If nPage >= (rsReaderDB.RecordCount - 1) Then
				nPage = rsReaderDB.RecordCount - 1
				blnTriggerLastPage = True
			Else
				blnTriggerLastPage = False
			End If
			
			strTempPage = ""
			
			' Spreads start on even indexes. For example, nPage 7 with 20 records becomes 6, so
			' the left page is index 6 and the right page is index 7.
			If nPage Mod 2 <> 0 Then
				nPage = nPage - 1
			End If
			
			' Move counts from the first record, so the 1-based AbsolutePosition ends at nPage +
			' 1. For nPage 6 that is 7, and the footer printed below is 7 - 4 = 3.
			rsReaderDB.MoveFirst()
			rsReaderDB.Move(nPage, 1)
			nPageToRead = nPage
			nCurrentPage = nPageToRead
			strTempPage = myfuncCenteredLine(Replace(strCurrentBookTitle, "''", "'")) & Environment.NewLine
			Text1.Text = strTempPage & Environment.NewLine & rsReaderDB.Fields("PageContent").Value
			' Footers go only on records with content. Within three records of the end, the text
			' from GetFillerLines goes between the content and the footer.
			If (rsReaderDB.AbsolutePosition > 3) And rsReaderDB.Fields("PageContent").Value <> "" Then
				If rsReaderDB.AbsolutePosition + 3 >= rsReaderDB.RecordCount Then
					strTempLines = GetFillerLines(rsReaderDB.Fields("PageContent").Value)
					Text1.Text = Text1.Text & strTempLines & Environment.NewLine & myfuncCenteredLine(rsReaderDB.AbsolutePosition - 4)
				Else
					Text1.Text = Text1.Text & Environment.NewLine & myfuncCenteredLine(rsReaderDB.AbsolutePosition - 4)
				End If
			End If
			
			strTempPage = ""
			' When the left page is the last record, the right pane is cleared and the end trigger
			' is armed. For example, 21 records and nPage 20 give an AbsolutePosition of 21.
			If rsReaderDB.AbsolutePosition <> rsReaderDB.RecordCount Then
				rsReaderDB.MoveNext()
				strTempPage = myfuncCenteredLine(strCurrentBookAuthor) & Environment.NewLine
				strTempPage = strTempPage & Environment.NewLine & rsReaderDB.Fields("PageContent").Value
				If (rsReaderDB.AbsolutePosition > 3) And rsReaderDB.Fields("PageContent").Value <> "" Then
					If rsReaderDB.AbsolutePosition + 3 >= rsReaderDB.RecordCount Then
						strTempLines = GetFillerLines(rsReaderDB.Fields("PageContent").Value)
						
						strTempPage = strTempPage & strTempLines & Environment.NewLine & myfuncCenteredLine(rsReaderDB.AbsolutePosition - 4)
					Else
						strTempPage = strTempPage & Environment.NewLine & myfuncCenteredLine(rsReaderDB.AbsolutePosition - 4)
					End If
				End If
				If Text2.Visible Then
					Text2.Focus()
				End If
				Text2.Text = strTempPage
			Else
				If Text2.Visible Then
					Text2.Focus()
				End If
				Text2.Text = ""
				blnTriggerLastPage = True
			End If
			
			' The label counts from the first content page, so nPage 6 shows as page 3, out of
			' BookPageCount minus the four leading records.
			mnuPagePosition.Text = "Page " & nPage - 3 & " of " & rsDorberexLibrary.Fields("BookPageCount").Value - 4
			' The bookmark line shows only when the spread's left index equals the stored
			' BookMarkedAt.
			If nPageToRead = rsDorberexLibrary.Fields("BookMarkedAt").Value Then
				lnBookmark.Visible = True
			Else
				lnBookmark.Visible = False
			End If
			nStartHere = 0
			PresentASpeakingPage = True
		End If
		
funcexit: 
		
		
	End Function
	
	''' <summary>
	''' Each tick raises the speed by a random 1 to 6 while it stays below pulledAgentSpeed + 6, and
	''' by 1 otherwise. Once past that ceiling, it drops back to pulledAgentSpeed - 6. With a base
	''' of 10, a speed of 16 goes to 17, and the next tick resets it to 4.
	''' </summary>
	Private Sub timerBoring_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles timerBoring.Tick
		
		If nRollingSpeed <= CDbl(pulledAgentSpeed) + 6 Then
			Randomize()
			dSpeedRange = 6
			nRollingInc = Int(Rnd() * dSpeedRange + 1)
			If nRollingSpeed + nRollingInc < CDbl(pulledAgentSpeed) + 6 Then
				nRollingSpeed = nRollingSpeed + nRollingInc
			Else
				nRollingSpeed = nRollingSpeed + 1
			End If
		Else
			nRollingSpeed = CDbl(pulledAgentSpeed) - 6
		End If
		' Pitch rises by one per tick up to pulledAgentPitch and then restarts three below it, so
		' a base of 50 cycles through 47, 48, 49 and 50.
		If nRollingPitch >= CDbl(pulledAgentPitch) Then
			nRollingPitch = CDbl(pulledAgentPitch) - 3
		Else
			nRollingPitch = nRollingPitch + 1
		End If
		
		' Both strings are rebuilt on every tick from the rolling values; this handler only stores
		' them.
		strPitchParam = "\Pit=" & CStr(nRollingPitch) & "\"
		strSpeedParam = "\Spd=" & CStr(nRollingSpeed) & "\"
	End Sub
	
	''' <summary>
	''' Acts as a one-shot timer. It runs after PauseBtn_Click has called PauseReading, sets the
	''' pause controls from blnWasPaused, then turns itself off.
	''' </summary>
	Private Sub timerJumpAround_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles timerJumpAround.Tick

		If blnWasPaused = True Then
			mnuPauseReading.Enabled = True
			mnuPauseReading.Checked = True
			PauseBtn.Enabled = False
			SpeakBtn.Enabled = True
		Else
			mnuPauseReading.Enabled = False
			mnuPauseReading.Checked = False
			PauseBtn.Enabled = False
			mnuPauseReading.Checked = False
		End If
		
		timerJumpAround.Enabled = False
	End Sub
	
	Private Sub PauseBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PauseBtn.Click
		' The timer is enabled before PauseReading, so the control update happens on a later tick,
		' after PauseReading has returned.
		timerJumpAround.Enabled = True
		PauseReading()

	End Sub
	
	Private Sub TrayAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrayAbout.Click
		frmDorberexAbout.Show()
	End Sub
	
	Private Sub TrayExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrayExit.Click
		' The position is saved while the form still exists, before the forms are unloaded and End
		' stops the process.
		FormPosSave(Me)
		Call FlushTwice()
		Call UnloadAllForms(Me.Name)
		End
	End Sub
	
	Private Sub TrayRestore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrayRestore.Click
        ' Clears the minimized flag, hides the tray icon and shows the form again.
        flSpeakingViewer_Min = False
		NotifyIcon1.Visible = False
		Me.Visible = True
	End Sub
	
	' Program icon in notify system-tray
	Private Sub NotifyIcon1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles NotifyIcon1.MouseUp
		' Only a left-button release restores the form from the tray.
		If e.Button = System.Windows.Forms.MouseButtons.Left Then

            flSpeakingViewer_Min = False

			NotifyIcon1.Visible = False
			Me.Visible = True
		End If
	End Sub
	
	Private Sub cmdNav_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNav_LeftWall.Click, cmdNav_LeftHop.Click, cmdNav_Left.Click, cmdNav_Right.Click, cmdNav_RightHop.Click, cmdNav_RightWall.Click
	
		Dim strButtonName As String
		Dim val As Boolean
		strButtonName = CType(sender, Control).Name
		' The menu caption serves as the reading state. A reading in progress is stopped, and its
		' timer halted, before the page changes.
		If mnuStartStopReading.Text = "Stop Reading" Then
			timerBoring.Enabled = False
			Call mnuStartStopReading_Click(mnuStartStopReading, New System.EventArgs())
		End If
		timerSecondsDown.Enabled = False
		Select Case strButtonName
			Case "cmdNav_LeftWall"
				nPageToRead = 4
				nCurrentPage = 1
			' Hops move 4 records plus 4 for each count in nSecondsDown gathered while the button
			' was held; for example, nSecondsDown of 2 on RightHop adds 12. The nCurrentPage set
			' here is replaced by PresentASpeakingPage when it draws.
			Case "cmdNav_LeftHop"
				nPageToRead = nPageToRead - 4 - (nSecondsDown * 4)
				nCurrentPage = nPageToRead - 3
			' Steps back two from nCurrentPage, which PresentASpeakingPage last set to the even
			' index it showed.
			Case "cmdNav_Left"
				nPageToRead = CShort(nCurrentPage - 2)
				nCurrentPage = nPageToRead - 3
			Case "cmdNav_Right"
				nPageToRead = nPageToRead + 2
				nCurrentPage = nPageToRead - 3
			Case "cmdNav_RightHop"
				nPageToRead = nPageToRead + 4 + (nSecondsDown * 4)
				nCurrentPage = nPageToRead - 3
			Case "cmdNav_RightWall"
				nPageToRead = rsReaderDB.RecordCount - 1
				nCurrentPage = nPageToRead - 3
		End Select
		' The target is clamped here as well, so RecordCount - 1 is the farthest target.
		' PresentASpeakingPage may then lower it by one to keep it even.
		If nPageToRead < 4 Then
			nPageToRead = 4
		End If
		If nPageToRead > rsReaderDB.RecordCount - 1 Then
			nPageToRead = rsReaderDB.RecordCount - 1
			nCurrentPage = nPageToRead - 3
		End If
		mnuReadSelection.Enabled = False
		mnuReadFromCursor.Enabled = False
		' Passed ByRef, so nPageToRead comes back as the index actually shown.
		val = PresentASpeakingPage(nPageToRead)
	End Sub
	
	Private Sub cmdNav_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdNav_LeftWall.MouseDown, cmdNav_LeftHop.MouseDown, cmdNav_Left.MouseDown, cmdNav_Right.MouseDown, cmdNav_RightHop.MouseDown, cmdNav_RightWall.MouseDown
		Dim strButtonName As String
		strButtonName = CType(sender, Control).Name
		' Only the hop buttons start counting. nSecondsDown starts at zero, so a quick click hops
		' just 4.
		Select Case strButtonName
			Case "cmdNav_LeftHop"
				nSecondsDirection = -1
				nSecondsDown = 0
				timerSecondsDown.Enabled = True
			Case "cmdNav_RightHop"
				nSecondsDirection = 1
				nSecondsDown = 0
				timerSecondsDown.Enabled = True
		End Select
	End Sub
	
	Private Sub cmdNav_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdNav_LeftWall.MouseUp, cmdNav_LeftHop.MouseUp, cmdNav_Left.MouseUp, cmdNav_Right.MouseUp, cmdNav_RightHop.MouseUp, cmdNav_RightWall.MouseUp
		' Any release stops the count, so the click that follows uses the count reached while the
		' button was held.
		timerSecondsDown.Enabled = False
	End Sub
	
	Private Sub pnlVCRControls_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles pnlVCRControls.MouseEnter
		' The playback buttons show while the pointer is over their panel and hide when it moves
		' onto Text2 or the form.
		PauseBtn.Visible = True
		StopBtn.Visible = True
		SpeakBtn.Visible = True
	End Sub
	
	Private Sub Text2_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text2.MouseEnter
		PauseBtn.Visible = False
		StopBtn.Visible = False
		SpeakBtn.Visible = False
	End Sub
	
	Private Sub frmAgentDorberexViewer_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseEnter
		PauseBtn.Visible = False
		StopBtn.Visible = False
		SpeakBtn.Visible = False
	End Sub
	
	Private Sub mnuFileMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileMenu.Click
		' When no path is stored, the menu item is disabled.
		If Len(rsDorberexLibrary.Fields("BookOriginalTextFileLocation").Value) > 0 Then
			If File.Exists(CStr(rsDorberexLibrary.Fields("BookOriginalTextFileLocation").Value)) Then
				mnuOriginalText.Enabled = True
			Else
				mnuOriginalText.Enabled = False
			End If
		Else
			mnuOriginalText.Enabled = False
		End If
	End Sub
	
	Private Sub mnuOriginalText_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOriginalText.Click
		Call openOriginalTextFile()
	End Sub
	
End Class
