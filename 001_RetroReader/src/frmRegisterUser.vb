Option Strict Off
Option Explicit On
Friend Class frmRegisterUser
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Every ReadIni and WriteIni call in this form passes this same constant, so values are only
	''' read back with the key they were written with.
	''' </summary>
	Const m_CryptoKey As String = "2wAtadOusIhTaeyr"
	
	''' <summary>
	''' True while no name and serial are stored. It is set in Load and cleared once the name is
	''' accepted, and it picks which help text lblHelp shows.
	''' </summary>
	Private blnFirstTime As Boolean
	
	''' <summary>
	''' Starts a demo session. The component installers are offered only when the full count of 8
	''' runs remains. One run is then used up, the library form is opened and this form closes.
	''' </summary>
	Private Sub cmdCrippled_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCrippled.Click
		On Error GoTo ErrorCode
		
		Dim strMessage As String
		Dim response As MsgBoxResult
		Dim I As MsgBoxResult
		Dim strCommand As String
		Dim blnIsVista As Boolean
		
		If DemoRunKount = 8 Then
			Me.Hide()
			blnIsVista = False
			If IsWinVista Then
				blnIsVista = True
				response = MsgBox("In order to access the included talking animated character" & vbNewLine & "you must have the Microsoft Agent components and the 'Mitch' character installed." & vbNewLine & "The Microsoft Agent components are no longer supported by Microsoft on operating systems after WindowsXP." & vbNewLine & vbNewLine & "Our tests have indicated that the components do work on Windows Vista." & vbNewLine & vbNewLine & "This install is not necessary, to use the text to speech capabilities of the program," & vbNewLine & "only to be able to access the animated talking head." & vbNewLine & "If you are comfortable installing software no longer supported by Microsoft on your machine then ..." & vbNewLine & vbNewLine & "Click 'OK' to continue.", MsgBoxStyle.OKCancel + MsgBoxStyle.DefaultButton2)
			Else
				MsgBox("In order to access the included talking animated character" & vbNewLine & "you must have the Microsoft Agent components and the 'Mitch' character installed." & vbNewLine & "Click 'OK' to continue.", MsgBoxStyle.OKOnly)
			End If
			' Off Vista, response keeps its default value, so only Not blnIsVista lets the
			' installers run. On Vista, only an OK answer lets them run.
			If Not blnIsVista Or response = MsgBoxResult.OK Then
				I = MsgBox("This will install the Microsoft Agent 2.0 Windows component." & vbNewLine & "Proceed?", MsgBoxStyle.YesNo)
				If I = MsgBoxResult.Yes Then
					strCommand = My.Application.Info.DirectoryPath & "\bin\MSAgent.exe"
					ExecCmd(strCommand)
				End If
				I = MsgBox("This will install the Microsoft Agent Text to Speech Windows component." & vbNewLine & "Proceed?", MsgBoxStyle.YesNo)
				If I = MsgBoxResult.Yes Then
					strCommand = My.Application.Info.DirectoryPath & "\bin\tv_enua.exe"
					ExecCmd(strCommand)
				End If
			End If
		End If
		
		' At zero runs left, the handler only shows the demo-over message and the form stays open.
		If DemoRunKount > 0 Then
			' This start takes one run off: Setting02 gets the next character of the table that frmRegisterUser_Load reads.
			strTempManager = ReadIni(sCommonApplicationDataPath & sIniPath, "Settings", "Setting02", "", m_CryptoKey)
			WriteIni(sCommonApplicationDataPath & sIniPath, "Settings", "Setting02", Mid(strTempManager, 1, 11) & Mid("025834791", DemoRunKount, 1) & Mid(strTempManager, 13), m_CryptoKey)
			strMessage = "This Demo allows you to try the program before you buy it." & vbNewLine & "You can import up to five text or Retro Reader book files" & vbNewLine & "with the limitations that you may only start the program eight times with a maximum library size of five books, and no audio CDs or printing." & vbNewLine & "The registered version can store several hundred books per library file, create the files you need to make audio CD versions," & vbNewLine & "and print out the pages formatted correctly to create bound books." & vbNewLine & "Thanks for trying, Retro Reader Library"
			
			' This shared flag is set before the library form opens, so the form sees demo mode
			' from its first initialisation.
			blnSharewareOnly = True
			MsgBox(strMessage)
			System.Windows.Forms.Application.DoEvents()
			frmDorberexLibrary.Show()
			frmDorberexLibrary.myInitialize()
			' Centres the library form on the primary screen. For example, a screen height of 1080
			' and a form height of 600 give Top = 240.
			frmDorberexLibrary.Top = CInt((System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height - frmDorberexLibrary.Height) / 2)
			frmDorberexLibrary.Left = CInt((System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width - frmDorberexLibrary.Width) / 2)
			Me.Close()
		Else
			MsgBox("The Demo version of Retro Reader is limited to eight runs of the program" & vbNewLine & "The Demo is over, please visit www.vendor.example and purchase the program to continue using it.")
		End If
		Exit Sub
		
ErrorCode: 
		
		' Any error in this handler is shown with its number and last DLL error, and then the
		' whole program ends.
		MsgBox(Err.Description & vbNewLine & Err.Number & vbNewLine & Err.HelpContext & vbNewLine & Err.LastDllError)
		Err.Clear()
		End
	End Sub
	
	''' <summary>
	''' Works in two modes, chosen by the button caption. "Okay" enables the demo from a typed name.
	''' Any other caption checks a typed registration key against the stored serial.
	''' </summary>
	Private Sub cmdRegisterUser_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRegisterUser.Click
		Dim blnOkay As Boolean
		Dim responseYesNoCancel As MsgBoxResult
		Dim savMe As String
		Dim response As MsgBoxResult
		
		Dim strTempMe As String
		Dim strTempHackMe As String
		Dim intTempKey As Integer
		Dim asc1 As Short
		Dim asc2 As Short
		Dim asc3 As Short
		Dim asc4 As Short
		
		Dim strWorkingKey As String
		Dim strTempKey As String
		Dim strFirst As String
		Dim blnIsVista As Boolean
		Dim strArray() As String
		Dim strCommand As String
		
		If cmdRegisterUser.Text = "Okay" Then
			' The trimmed name needs at least seven characters. The code reads from the second
			' character up to the third-from-last of the joined name, and this minimum keeps those
			' positions in range.
			If Len(Trim(tbUserName.Text)) < 7 Then
				MsgBox("Your name must be at least seven characters long." & vbNewLine & "Please try again.", MsgBoxStyle.Critical, "Invalid Name")
				tbUserName.Text = ""
				Exit Sub
			End If
			' Split on spaces leaves one element when only one word is given, so UBound 0 means
			' the surname is missing. The words are then joined without spaces; for example, "John
			' Smith" becomes "JohnSmith".
			strArray = Split(ProperCase(Trim(tbUserName.Text)))
			If UBound(strArray) = 0 Then
				MsgBox("First and Last name are required." & vbNewLine & "Please try again.", MsgBoxStyle.Critical, "Invalid Name")
				tbUserName.Text = ""
				Exit Sub
			Else
				strFirst = Join(strArray, "")
			End If
			strUserName = tbUserName.Text.Trim()
			tbUserName.Text = strUserName
			_lblRegisterUser_0.Text = "User Name"
			
			' Old name, serial, key and user values are blanked first, so no earlier registration
			' is left beside the new serial.
			blnOkay = WriteIni(sCommonApplicationDataPath & sIniPath, "Settings", "Setting05", "", m_CryptoKey)
			blnOkay = WriteIni(sCommonApplicationDataPath & sIniPath, "Settings", "Setting04", "", m_CryptoKey)
			blnOkay = WriteIni(sCommonApplicationDataPath & sIniPath, "Settings", "Setting03", "", m_CryptoKey)
			blnOkay = WriteIni(sCommonApplicationDataPath & sIniPath, "Settings", "Setting01", "", m_CryptoKey)
			blnOkay = WriteIni(sApplicationDataPath & sIniPath, "Settings", "UserSetting00", "", m_CryptoKey)
			
			Randomize()
			' Gives an index from 1 to 500. Both list boxes are moved to the same entry, so they
			' must each hold at least 500 items.
			MagicIndex = Int((500.0R * Rnd()) + 1)
			lbNumber1.SelectedIndex = MagicIndex - 1
			lbNumber2.SelectedIndex = MagicIndex - 1
			
			' Pads the index to three digits so it has a fixed width inside the serial. For
			' example, 7 becomes "007" and 42 becomes "042".
			strTempKey = MagicIndex
			Select Case Len(strTempKey)
				Case 1
					strTempKey = "00" & strTempKey
				Case 2
					strTempKey = "0" & strTempKey
			End Select
			' Takes the character codes of the 2nd, 4th, third-last and second-last letters of the
			' joined name, upper-cased so typing case does not matter. For "JohnSmith" these are
			' O=79, N=78, T=84 and H=72.
			asc1 = Asc(UCase(Mid(strFirst, 2, 1)))
			asc2 = Asc(UCase(Mid(strFirst, 4, 1)))
			asc3 = Asc(UCase(Mid(strFirst, Len(strFirst) - 2, 1)))
			asc4 = Asc(UCase(Mid(strFirst, Len(strFirst) - 1, 1)))
			
			' Builds the serial by interleaving single characters of the selected lbNumber1 entry,
			' the two-digit letter codes, characters of strTempHackThisJerkwater, a literal 7 and
			' the padded index. With two-digit codes, the index lands at positions 17 to 19, where
			' the key check reads it back. The total is 24 characters, which is the length Load
			' requires.
			strSerialNumber = Strings.Left(lbNumber1.Text, 1) & asc1 & Mid(lbNumber1.Text, 2, 1) & Mid(strTempHackThisJerkwater, 4, 1) & Mid(lbNumber1.Text, 3, 1) & asc3 & asc2 & Mid(lbNumber1.Text, 4, 1) & Mid(strTempHackThisJerkwater, 2, 2) & Mid(lbNumber1.Text, 5, 1) & Mid(lbNumber1.Text, 6, 1) & "7" & strTempKey & asc4 & Mid(strTempHackThisJerkwater, 5, 1) & Mid(lbNumber1.Text, 7, 1) & Mid(strTempHackThisJerkwater, 1, 1)
			blnOkay = WriteIni(sCommonApplicationDataPath & sIniPath, "Settings", "Setting05", strUserName, m_CryptoKey)
			blnOkay = WriteIni(sCommonApplicationDataPath & sIniPath, "Settings", "Setting04", strSerialNumber, m_CryptoKey)
			blnOkay = WriteIni(sCommonApplicationDataPath & sIniPath, "Settings", "Setting03", "", m_CryptoKey)
			' Rnd with a positive argument returns the next random number. The text of three such
			' numbers is joined, and zeros and decimal points are removed, leaving only digits
			' from 1 to 9.
			strTempManager = Rnd(1000) & Rnd(750) & Rnd(985)
			strTempManager = Replace(strTempManager, "0", "")
			strTempManager = Replace(strTempManager, ".", "")
			' Setting02 must come out 20 long: the digits that dropping the zeros took away are made up.
			Do While Len(strTempManager) < 18 : strTempManager = strTempManager & Int(Rnd() * 9 + 1) : Loop
			' Takes the first 11 characters, then "1", then 8 characters starting again at
			' position 11, giving 11+1+8 = 20 characters. Load reads position 12, and "1" maps to
			' the full 8 runs.
			strTempManager = Mid(strTempManager, 1, 11) & "1" & Mid(strTempManager, 11, 8)
			blnOkay = WriteIni(sCommonApplicationDataPath & sIniPath, "Settings", "Setting02", strTempManager, m_CryptoKey)
			' Matches the "1" just stored, so the caption below agrees with what Load will read on
			' the next start.
			DemoRunKount = 8
			cmdCrippled.Text = "Try out the program " & DemoRunKount & " more times for free"
			cmdRegisterUser.Text = "Register Program"
			
			tbSerialNumber.Enabled = True
			' Shows the 24-character serial in six groups of four separated by spaces, the same
			' layout Load uses.
			tbSerialNumber.Text = Mid(strSerialNumber, 1, 4) & " " & Mid(strSerialNumber, 5, 4) & " " & Mid(strSerialNumber, 9, 4) & " " & Mid(strSerialNumber, 13, 4) & " " & Mid(strSerialNumber, 17, 4) & " " & Mid(strSerialNumber, 21, 4)
			' Enlarges the form from its first-time height of 99 so the serial and key fields
			' become visible.
			Me.Height = 313
			blnFirstTime = False
			tbUserName.ReadOnly = True
			tbSerialNumber.ReadOnly = True
			tbRegistrationKey.ReadOnly = False
			cmdCrippled.Focus()
		Else
			' Spaces are removed before the length test, so a key typed in groups of four is still
			' accepted if it has 24 characters.
			If Len(Replace(Trim(tbRegistrationKey.Text), " ", "")) <> 24 Then
				MsgBox("This appears to be an invalid Registration Key. Try re-typing it.")
				Exit Sub
			Else
				' Name and serial are reloaded from storage rather than taken from the text boxes,
				' so the key is checked against what the Okay step saved.
				strUserName = ReadIni(sCommonApplicationDataPath & sIniPath, "Settings", "Setting05", "", m_CryptoKey)
				strSerialNumber = ReadIni(sCommonApplicationDataPath & sIniPath, "Settings", "Setting04", "", m_CryptoKey)
				' Positions 17 to 19 of the serial hold the zero-padded index written by the Okay
				' step. It selects the same entry in both lists.
				MagicIndex = Mid(strSerialNumber, 17, 3)
				lbNumber1.SelectedIndex = MagicIndex - 1
				lbNumber2.SelectedIndex = MagicIndex - 1
				strTempMe = lbNumber1.Items.Item(lbNumber1.SelectedIndex).ToString
				strTempHackMe = lbNumber2.Items.Item(lbNumber2.SelectedIndex).ToString
				' Adds the numeric slices at positions 3–7 of the first list entry and 4–8 of the
				' second. Only the first five digits of the sum go into the working key.
				intTempKey = CInt(Mid(strTempMe, 3, 5)) + CInt(Mid(strTempHackMe, 4, 5))
				strWorkingKey = Mid(CStr(intTempKey), 1, 5)
				
				' The expected key is assembled from single characters of the working key and the
				' second list entry, in a fixed order, followed by the literal suffix "7206".
				savMe = Mid(strWorkingKey, 3, 1) & Mid(strTempHackMe, 2, 1) & Mid(strWorkingKey, 4, 1) & Mid(strWorkingKey, 7, 1) & Mid(strTempHackMe, 4, 1) & Mid(strTempHackMe, 8, 1) & Mid(strTempHackMe, 6, 1) & Mid(strWorkingKey, 9, 1) & Mid(strTempHackMe, 3, 1) & Mid(strWorkingKey, 6, 1) & Mid(strTempHackMe, 4, 2) & Mid(strTempHackMe, 5, 1) & Mid(strWorkingKey, 8, 1) & Mid(strTempHackMe, 9, 1) & Mid(strWorkingKey, 5, 1) & Mid(strTempHackMe, 7, 1) & Mid(strWorkingKey, 2, 1) & Mid(strTempHackMe, 1, 1) & Mid(strWorkingKey, 1, 1) & Mid(strWorkingKey, 4, 2) & Mid(strTempHackMe, 3, 2) & "7206"
				
				' The comparison is exact and case-sensitive once spaces are removed from the
				' typed key.
				If savMe = Replace(Trim(tbRegistrationKey.Text), " ", "") Then
					' A matching key is stored, and Setting02 is rewritten with "1" at position
					' 12, as in the Okay step.
					blnOkay = WriteIni(sCommonApplicationDataPath & sIniPath, "Settings", "Setting03", savMe, m_CryptoKey)
					blnOkay = WriteIni(sCommonApplicationDataPath & sIniPath, "Settings", "Setting01", strTempHackThisJerkwater, m_CryptoKey)
					strTempManager = Rnd(1000) & Rnd(750) & Rnd(985)
					strTempManager = Replace(strTempManager, "0", "")
					strTempManager = Replace(strTempManager, ".", "")
					' Setting02 must come out 20 long: the digits that dropping the zeros took away are made up.
					Do While Len(strTempManager) < 18 : strTempManager = strTempManager & Int(Rnd() * 9 + 1) : Loop
					strTempManager = Mid(strTempManager, 1, 11) & "1" & Mid(strTempManager, 11, 8)
					blnOkay = WriteIni(sCommonApplicationDataPath & sIniPath, "Settings", "Setting02", strTempManager, m_CryptoKey)
					blnIsVista = False
					If IsWinVista Then
						blnIsVista = True
						response = MsgBox("In order to access the included talking animated character" & vbNewLine & "you must have the Microsoft Agent components and the 'Mitch' character installed." & vbNewLine & "The Microsoft Agent components are no longer supported by Microsoft on operating systems after WindowsXP." & vbNewLine & vbNewLine & "Our tests have indicated that the components do work on Windows Vista." & vbNewLine & vbNewLine & "This install is not necessary, to use the text to speech capabilities of the program," & vbNewLine & "only to be able to access the animated talking head." & vbNewLine & "If you are comfortable installing software no longer supported by Microsoft on your machine then ..." & vbNewLine & vbNewLine & "Click 'OK' to continue.", MsgBoxStyle.OKCancel + MsgBoxStyle.DefaultButton2)
					Else
						MsgBox("In order to access the included talking animated character" & vbNewLine & "you must have the Microsoft Agent components and the 'Mitch' character installed." & vbNewLine & "Click 'OK' to continue.", MsgBoxStyle.OKOnly)
					End If
					If Not blnIsVista Or response = MsgBoxResult.OK Then
						Me.Hide()
						responseYesNoCancel = MsgBox("This will install the Microsoft Agent 2.0 Windows component." & vbNewLine & "Proceed?", MsgBoxStyle.YesNo)
						If responseYesNoCancel = MsgBoxResult.Yes Then
							strCommand = My.Application.Info.DirectoryPath & "\bin\MSAgent.exe"
							ExecCmd(strCommand)
						End If
						responseYesNoCancel = MsgBox("This will install the Microsoft Agent Text to Speech Windows component." & vbNewLine & "Proceed?", MsgBoxStyle.YesNo)
						If responseYesNoCancel = MsgBoxResult.Yes Then
							strCommand = My.Application.Info.DirectoryPath & "\bin\tv_enua.exe"
							ExecCmd(strCommand)
						End If
					End If
					' The program ends after this message, so the next start begins again from
					' Load.
					MsgBox("Thanks for registering." & vbNewLine & "Please re-start the program and ..." & vbNewLine & "Enjoy!")
					System.Windows.Forms.Application.DoEvents()
					End
				Else
					' On a wrong key the form stays open with its fields unchanged, so the user
					' can retype the key.
					MsgBox("Sorry, but that is not the correct Registration Key." & vbNewLine & "Enter the Key again, more carefully.")
				End If
				
			End If
		End If
	End Sub
	
	Private Sub lblHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lblHelp.Click
		' Shows the step-one text until a name has been accepted, and the step-two text after
		' that.
		If blnFirstTime Then
			MsgBox("Step One" & vbNewLine & "First, you must enable the Demo." & vbNewLine & "Enter your first and last name , John Smith into the 'Your Name' text box" & vbNewLine & "and then click the 'Okay' button." & vbNewLine & vbNewLine & "After that, you can run the Demo or click 'Help' again for an explanation of Step Two", MsgBoxStyle.OKOnly, "Step One - Enable Demo")
		Else
			MsgBox("Step Two" & vbNewLine & "Register or try out the Demo." & vbNewLine & "You can run the Demo version eight times, then you must register the program to continue using it." & vbNewLine & "If you have already received your Registration Key," & vbNewLine & Space(10) & "type (or paste) it into the Registration Key text box" & vbNewLine & Space(10) & "and then click the 'Register Program' button." & vbNewLine & vbNewLine & "If you have already purchased the program and need to get a Registration Key, click where it says," & vbNewLine & "'Click here to request a Registration Key by email'" & vbNewLine & vbNewLine & "Getting your Registration Key by email can take anywhere from a few moments to 24 hours depending on how busy we are." & vbNewLine & vbNewLine & "If you would like to purchase the program, click the link, 'Click here to visit the purchase page...'" & vbNewLine & vbNewLine & "Once you are registered you can start really enjoying the program", MsgBoxStyle.OKOnly, "Step Two - Enter Registration Key")
		End If
	End Sub
	
	Private Sub lblPurchaseProgram_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lblPurchaseProgram.Click
		Dim newLoc As String
		
		newLoc = "http://www.vendor.example/registration.html"
		WebEmailOpen(newLoc)
	End Sub
	
	Private Sub lblRequestKey_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lblRequestKey.Click
		Dim newLoc As String
		
		' Spaces in the name and serial are replaced with %20 so the mail link carries them in the
		' message body.
		newLoc = "mailto:register@vendor.example?subject=Requesting%20a%20Registration%20Key&body=I%20am%20writing%20to%20request%20my%20Registration%20Key%2E%20My%20name%20is%20" & Replace(tbUserName.Text, " ", "%20") & "%20and%20my%20Serial%20Number%20is%20" & Replace(tbSerialNumber.Text, " ", "%20") & "%20My%20Invoice%20Number%20is%20..."
		
		WebEmailOpen(newLoc)
		
	End Sub
	
	''' <summary>
	''' Decides between the enable layout and the registration layout from stored settings, and
	''' works out how many demo runs remain.
	''' </summary>
	Private Sub frmRegisterUser_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		' The error label sits inside the Else branch, so any error while reading settings falls
		' back to the first-time layout.
		On Error GoTo CodeError
		
		Dim strUserNameLocal As String
		Dim strTempSerialNumberLocal As String
		Dim strTempRegistrationKeyLocal As String
		Dim strTempManagerLocal As String
		
		
		strUserNameLocal = ""
		strTempSerialNumberLocal = ""
		strTempRegistrationKeyLocal = ""
		
		strUserNameLocal = ReadIni(sCommonApplicationDataPath & sIniPath, "Settings", "Setting05", "", m_CryptoKey)
		strTempSerialNumberLocal = ReadIni(sCommonApplicationDataPath & sIniPath, "Settings", "Setting04", "", m_CryptoKey)
		strTempRegistrationKeyLocal = ReadIni(sCommonApplicationDataPath & sIniPath, "Settings", "Setting03", "", m_CryptoKey)
		strTempManagerLocal = ReadIni(sCommonApplicationDataPath & sIniPath, "Settings", "Setting02", "", m_CryptoKey)
		
		' A stored name and a serial of exactly 24 characters are both required. Anything else is
		' treated as a first run.
		If strUserNameLocal <> "" And strTempSerialNumberLocal <> "" And Len(strTempSerialNumberLocal) = 24 Then
			blnFirstTime = False
			cmdRegisterUser.Text = "Register Program"
			tbUserName.Text = strUserNameLocal
			tbUserName.ReadOnly = True
			_lblRegisterUser_0.Text = "User Name"
			tbSerialNumber.Text = Mid(strTempSerialNumberLocal, 1, 4) & " " & Mid(strTempSerialNumberLocal, 5, 4) & " " & Mid(strTempSerialNumberLocal, 9, 4) & " " & Mid(strTempSerialNumberLocal, 13, 4) & " " & Mid(strTempSerialNumberLocal, 17, 4) & " " & Mid(strTempSerialNumberLocal, 21, 4)
			tbRegistrationKey.ReadOnly = False
			Me.Height = 313
			' Setting02 is trusted only at exactly 20 characters. Its 12th character selects the
			' remaining run count, and any other length means no runs are left.
			If Len(strTempManagerLocal) = 20 Then
				' Each start taken through cmdCrippled rewrites this character. A character that
				' is not listed gives 0 runs rather than an error.
				Select Case Mid(strTempManagerLocal, 12, 1)
					Case "1"
						DemoRunKount = 8
					Case "9"
						DemoRunKount = 7
					Case "7"
						DemoRunKount = 6
					Case "4"
						DemoRunKount = 5
					Case "3"
						DemoRunKount = 4
					Case "8"
						DemoRunKount = 3
					Case "5"
						DemoRunKount = 2
					Case "2"
						DemoRunKount = 1
					Case Else
						DemoRunKount = 0
				End Select
			Else
				DemoRunKount = 0
			End If
			' The caption shows the count just decoded. The demo button relies on DemoRunKount as
			' set here.
			cmdCrippled.Text = "Try out the program " & CStr(DemoRunKount) & " more times for free"
		Else
CodeError: 
			' Resets the form to the compact layout with only the name field, so the user can
			' enter a name.
			blnFirstTime = True
			_lblRegisterUser_0.Text = "Your Name"
			cmdRegisterUser.Text = "Okay"
			Me.Text = "Enable Retro Reader"
			tbUserName.ReadOnly = False
			tbUserName.Text = ""
			tbSerialNumber.Text = ""
			Me.Height = 99
		End If
		' The splash form is closed on both paths, once this form is ready to show.
		frmSplash.Hide()
		frmSplash.Close()
	End Sub
	
	
	Private Sub tbUserName_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles tbUserName.MouseMove
		' The hint is shown only while the name can still be edited. After a name is accepted, the
		' tooltip is cleared.
		If Not tbUserName.ReadOnly Then
			ToolTip1.SetToolTip(Me.tbUserName, "Enter your first and last name here like, John Smith")
		Else
			ToolTip1.SetToolTip(Me.tbUserName, "")
		End If
	End Sub

End Class
