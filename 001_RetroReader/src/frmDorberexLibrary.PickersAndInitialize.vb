' Runs the library form's book list, pickers and buttons: it loads the library and pickers,
' selects a book, and hands off to the viewer or the create-book form. The category and author
' pickers and the Escape key feed their choice into cmdCategory_Click. Opening a book filters
' rsDorberexLibrary to lngCurrentBookID and loads its pages into rsDorberexBook before the viewer
' is shown. Shared module-level state (lngCurrentBookID, rsDorberexLibrary, rsDorberexBook, the
' pulled* settings) links this form to the viewer and other forms. myInitialize must run after the
' form is shown, because it needs the library open before the pickers and book list can be filled.
Option Strict Off
Option Explicit On
Partial Friend Class frmDorberexLibrary
	Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
    Public WithEvents mnuAudioBook As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuDetails As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuCreate As System.Windows.Forms.ToolStripMenuItem
#End Region

	Private Sub cbAuthorPicker_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cbAuthorPicker.Enter
		
	End Sub
	
	
	Private Sub cbAuthorPicker_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cbAuthorPicker.Leave
		
	End Sub
	
	
	Private Sub cbCategoryPicker_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cbCategoryPicker.Enter
	

		' Entering or leaving the category picker clears any hover prompt left in the status label
		' by the buttons' MouseMove handlers.
		lblTaskbarPrompt.Text = ""
		
	End Sub
	
	Private Sub cbCategoryPicker_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cbCategoryPicker.Leave

		lblTaskbarPrompt.Text = ""

	End Sub
	
	
	Private Sub cbCategoryPicker_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles cbCategoryPicker.Validating
		' Cancel is copied out and written back unchanged, so this handler never blocks focus from
		' leaving the picker; it only chooses where focus goes next.
		Dim Cancel As Boolean = eventArgs.Cancel
		'This is here just in case you key in a character that doesn't set off a _KeyUp event.
		
		If _cmdCategory_0.Enabled = True Then
			_cmdCategory_0.Focus()
		Else
			lstbxBooks.Focus()
		End If
		eventArgs.Cancel = Cancel
	End Sub
	
	Private Sub cbCategoryPicker_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cbCategoryPicker.SelectedIndexChanged
		' Short is enough to hold a picker index here; the value is saved so it can be put back
		' after the button handler runs.
		Dim intSavedCategoryIndex As Short
        ' The form's handle is narrowed to a 32-bit integer for LockWindow; UnlockWindow at the
        ' end of the handler is its paired call.
        Dim lngHwnd As Integer = CInt(Me.Handle.ToInt32)
		LockWindow(lngHwnd)
		
		' When _cmdCategory_0 is disabled, cmdCategory_Click runs first with _cmdCategory_1 as
		' sender, and then the user's pick is restored, so that call cannot wipe out the new
		' selection.
		If _cmdCategory_0.Enabled = False Then
			intSavedCategoryIndex = cbCategoryPicker.SelectedIndex
			cmdCategory_Click(_cmdCategory_1, New System.EventArgs())
			cbCategoryPicker.SelectedIndex = intSavedCategoryIndex
		End If
		' Both the -1 index (nothing selected) and a blank item are skipped, so clearing the
		' picker never runs the _cmdCategory_0 path.
		If cbCategoryPicker.SelectedIndex <> -1 Then
			If cbCategoryPicker.Items(cbCategoryPicker.SelectedIndex).ToString <> "" Then
				cmdCategory_Click(_cmdCategory_0, New System.EventArgs())
			End If
		End If

        UnlockWindow()

		
	End Sub
	
	Private Sub cbAuthorPicker_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cbAuthorPicker.SelectedIndexChanged
		' Mirrors the category picker's logic for authors, but without LockWindow/UnlockWindow
		' around it.
		Dim intSavedAuthorIndex As Short
		
		If _cmdCategory_0.Enabled = False Then
			intSavedAuthorIndex = cbAuthorPicker.SelectedIndex
			cmdCategory_Click(_cmdCategory_1, New System.EventArgs())
			cbAuthorPicker.SelectedIndex = intSavedAuthorIndex
		End If
		If cbAuthorPicker.SelectedIndex <> -1 Then
			If cbAuthorPicker.Items(cbAuthorPicker.SelectedIndex).ToString <> "" Then
				cmdCategory_Click(_cmdCategory_0, New System.EventArgs())
			End If
		End If
		
	End Sub
	
	Private Sub cmdCreateBook_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles cmdCreateBook.MouseMove
		lblTaskbarPrompt.Text = cmdCreateBook.Tag
	End Sub
	
	
	Private Sub cmdEditMeta_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmdEditMeta_1.Click, _cmdEditMeta_0.Click
        ' One handler serves both buttons and branches on the sender's control name, so renaming
        ' either control silently disables its branch.
        Select Case CType(sender, System.Windows.Forms.Control).Name
            Case "_cmdEditMeta_0"
                'SET META return, 1 = saved, 0 = no save
                If SetMyMeta(lngCurrentBookID) Then
                    'Requery rsDorberexLibrary and Reselect - just incase there is a idChange Index problem
                    rsDorberexLibrary.Requery()
                    ' The book is fetched again only when SetMyMeta reports a save; on a failed
                    ' save the edited fields stay as typed.
                    GetABook(lngCurrentBookID)

                End If

            Case "_cmdEditMeta_1"
                ' Cancel reloads the stored values over any unsaved edits, then hides the metadata
                ' frame.
                GetABook(lngCurrentBookID) 'Return the data to the original values
                fraMetaData.Visible = False
        End Select
	End Sub

    Private Sub cmdEditMeta_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _cmdEditMeta_1.MouseMove, _cmdEditMeta_0.MouseMove
        Select Case CType(sender, System.Windows.Forms.Control).Name
            Case "_cmdEditMeta_0"
                lblTaskbarPrompt.Text = _cmdEditMeta_0.Tag

            Case "_cmdEditMeta_1"
                ' With the save button disabled there is nothing to cancel, so the second button
                ' is described as Close instead of using its Tag.
                If _cmdEditMeta_0.Enabled = True Then
                    lblTaskbarPrompt.Text = _cmdEditMeta_1.Tag
                Else
                    lblTaskbarPrompt.Text = "Close"
                End If
        End Select
    End Sub


	
    Private Sub cmdOpenBook_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles cmdOpenBook.MouseMove
        ' The Tag is rebuilt on every hover from the selected list item's text; with no selection
        ' (-1) it becomes empty, and the empty Tag is what the status label then shows.
        If lstbxBooks.SelectedIndex >= 0 Then
            cmdOpenBook.Tag = "Click here to open the book, " & lstbxBooks.Items.Item(lstbxBooks.SelectedIndex).ToString
        Else
            cmdOpenBook.Tag = ""
        End If
        lblTaskbarPrompt.Text = cmdOpenBook.Tag
    End Sub

    Private Sub cmdCreateBook_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCreateBook.Click
        Dim myFrm As System.Windows.Forms.Form = Me
        'Hide the Comment line in case it was previous opened
        If fraEditComment.Visible = True Then
            fraEditComment.Visible = False
            _cmdEditDetails_0.Enabled = False
            _cmdEditDetails_1.Enabled = False
        End If

        ' Any open page recordset is closed and released before leaving, because cmdOpenBook_Click
        ' reopens it fresh. The bitwise And test treats State as flags, so the recordset only
        ' needs to have the open bit set.
        If rsDorberexBook IsNot Nothing Then
            If rsDorberexBook.State And ADODB.ObjectStateEnum.adStateOpen Then
                rsDorberexBook.Close()
            End If
            rsDorberexBook = Nothing 'make sure the object variable is empty
            GC.Collect()
        End If

        ' The position is saved before hiding, so a later FormPosRestore in myInitialize can put
        ' the form back where it was.
        FormPosSave(myFrm)

        Me.Hide()
        ' The create form is shown before its myInitialize is called, so that routine runs on a
        ' visible form.
        frmCreateNewDorberex.Show()
        frmCreateNewDorberex.myInitialize()
    End Sub

    Private Sub cmdOpenBook_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOpenBook.Click
        Dim myFrm As System.Windows.Forms.Form

        myFrm = Me

        'Hide the Comment line in case it was previous opened
        If fraEditComment.Visible = True Then
            fraEditComment.Visible = False
            _cmdEditDetails_0.Enabled = False
            _cmdEditDetails_1.Enabled = False
        End If

        ' The filter narrows the library recordset to the chosen book; for BookID 42 it becomes
        ' "BookID=42". On success the filter is left in place, because the Fields reads below and
        ' later code rely on it pointing at that record.
        rsDorberexLibrary.Filter = "BookID=" & lngCurrentBookID & ""


        If rsDorberexBook Is Nothing Then
            rsDorberexBook = New ADODB.Recordset
        Else
            If rsDorberexBook.State And ADODB.ObjectStateEnum.adStateOpen Then
                rsDorberexBook.Close()
            End If
        End If


        ' For BookID 42 this selects every PagesTbl row with BookID=42 in ascending PageNumber
        ' order. A static cursor is used so that RecordCount below gives a real count.
        SQLDorberexBook = "SELECT BookID, PageNumber, PageContent FROM PagesTbl WHERE BookID=" & lngCurrentBookID & " ORDER BY PageNumber ASC"
        rsDorberexBook.Open(SQLDorberexBook, cnDorberexLibrary, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockBatchOptimistic, ADODB.CommandTypeEnum.adCmdText)


        System.Windows.Forms.Application.DoEvents()

        frmDorberexViewer.Text1.Text = ""
        frmDorberexViewer.Text2.Text = ""


        'PresentAPage requires the rsDorberexBook recordset be populated.
        'Make sure that the process was successful by checking to see if the
        'rsDorberexBook recordset holds any records.
        If rsDorberexLibrary.RecordCount = 1 And rsDorberexBook.RecordCount > 0 Then
            'Place the Form metrics in the ini file
            FormPosSave(myFrm)

            'Find the First Page
            rsDorberexBook.MoveFirst()
            ' nCurrentPage is reset before PresentAPage so paging starts from a known state.
            ' BookMarkedAt goes through CShort, which throws if the stored value is outside the
            ' Short range.
            nCurrentPage = 0

            'Display the First Page
            blnContinue = PresentAPage(CShort(rsDorberexLibrary.Fields("BookMarkedAt").Value))


            ' The viewer is shown and initialized before its fonts and caption are set, so
            ' myInitialize cannot overwrite them.
            frmDorberexViewer.Show()
            frmDorberexViewer.myInitialize()

            'Get Rid of the Current CategoryView Form
            Me.Hide()

            frmDorberexViewer.Text1.Font = New System.Drawing.Font("Arial Unicode MS", CSng(rsDorberexLibrary.Fields("BookFontSize").Value))
            frmDorberexViewer.Text2.Font = New System.Drawing.Font("Arial Unicode MS", CSng(rsDorberexLibrary.Fields("BookFontSize").Value))

            ' Doubled apostrophes in the stored title are turned back into single ones for
            ' display.
            frmDorberexViewer.Text = "Retro Reader - " & Replace(CStr(rsDorberexLibrary.Fields("BookTitle").Value), "''", "'") & " by " & rsDorberexLibrary.Fields("BookAuthor").Value

            'Store the current book open in the ini file

            Call WriteIni(sApplicationDataPath & sIniPath, "Settings", "UserSetting15", CStr(lngCurrentBookID), m_CryptoKey)
            ' The same ID is written to UserSetting15 in the ini file and kept in
            ' pulledLastBookViewed, so both agree on the last book opened.
            pulledLastBookViewed = CStr(lngCurrentBookID)
        Else
            MsgBox("There was an error accessing that Book")
            ' On failure the filter is removed so the library recordset shows every book again.
            rsDorberexLibrary.Filter = ADODB.FilterGroupEnum.adFilterNone
            Me.Refresh()
        End If
    End Sub

    Private Sub cmdOrganize_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles cmdOrganize.MouseMove
        lblTaskbarPrompt.Text = cmdOrganize.Tag
    End Sub

    Public Sub myInitialize()
        Dim blnResult As Boolean

        If blnMyPos = False Then
            ' With no saved position, the form is centred on the primary screen: a 1080-pixel-high
            ' screen and a 600-pixel form give Top = 240.
            Me.Top = CInt((System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height - Me.Height) / 2)
            Me.Left = CInt((System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width - Me.Width) / 2)
        Else
            Dim myFrm As System.Windows.Forms.Form = Me
            blnResult = FormPosRestore(myFrm)
        End If


        ' Category 1 is the only case that passes True as OpenDorberexLibrary's first argument.
        If lngCurrentCategory = 1 Then
            blnContinue = OpenDorberexLibrary(True, False, False)
        Else
            blnContinue = OpenDorberexLibrary(False, False, False)
        End If
        If blnContinue = False Then
            'In the event there is a problem with the open Library File failing to open
            MsgBox("There was an error opening the Library file.")
            ' If the library fails to open, the user is sent straight to the open-library-file
            ' handler instead of getting an empty form.
            mnuOpenLibraryFile_Click(mnuOpenLibraryFile, New System.EventArgs())
            Me.Refresh()
        Else

            'This will draw all the 'Categories'
            blnResult = GatherCategories(cbCategoryPicker, False)

            blnResult = GatherAuthors(cbAuthorPicker)
            System.Windows.Forms.Application.DoEvents()

            'Default Library Preview Picture
            If pulledUseDefPreviewPic = "False" Then
                ' A custom preview picture loads only when the setting is exactly "False", the
                ' trimmed path is longer than 7 characters and the file exists; every other case
                ' hides the image.
                If Len(Trim(pulledPreviewPicPath)) > 7 Then
                    If System.IO.File.Exists(pulledPreviewPicPath) = True Then
                        _Image1_1.Image = System.Drawing.Image.FromFile(pulledPreviewPicPath)
                        _Image1_1.Visible = True
                    Else
                        _Image1_1.Visible = False
                    End If
                Else
                    _Image1_1.Visible = False
                End If
            Else
                _Image1_1.Visible = False
            End If

            'Default Book Marking Picture
            If pulledUseDefCommentPic = "False" Then
                ' The comment picture follows the same three checks as the preview picture.
                If Len(Trim(pulledCommentPicPath)) > 7 Then
                    If System.IO.File.Exists(pulledCommentPicPath) = True Then
                        _Image2_1.Image = System.Drawing.Image.FromFile(pulledCommentPicPath)
                        _Image2_1.Visible = True
                    Else
                        _Image2_1.Visible = False
                    End If
                Else
                    _Image2_1.Visible = False
                End If
            Else
                _Image2_1.Visible = False
            End If

            ' Only the exact string "False" hides the comment container; any other setting value
            ' shows it.
            If pulledShowComment = "False" Then
                fraCommentContainer.Visible = False
            Else
                fraCommentContainer.Visible = True
            End If


            ' The right panel opens only for the exact string "True".
            If pulledShowRightPanel = "True" Then
                Call viewerPanelviewRoutines(0)
            End If

            Dim i As Short
            If lstbxBooks.Items.Count <> 0 Then
                ' When a book is already selected and a viewer book ID is known, that book is
                ' found by BookID in the list. If no item matches, both the selection and
                ' lngCurrentBookID stay unchanged.
                If Not lstbxBooks.SelectedIndex = -1 And Not lngCurrentBook_IDAmongViewers = 0 Then
                    For i = 0 To lstbxBooks.Items.Count - 1
                        If CType(lstbxBooks.Items.Item(i), BookListItem).BookID = lngCurrentBook_IDAmongViewers Then
                            lstbxBooks.SelectedIndex = i
                            lngCurrentBookID = CType(lstbxBooks.Items.Item(i), BookListItem).BookID
                            Exit For
                        End If
                    Next i
                Else
                    'Make sure when ever this Form loads up, the first book is highlighted and ready for action
                    lstbxBooks.SelectedIndex = 0
                    ' Otherwise the first item is selected, and its ID becomes both the current
                    ' book and the viewer book. An empty list leaves lngCurrentBookID as it was.
                    lngCurrentBookID = CType(lstbxBooks.Items.Item(lstbxBooks.SelectedIndex), BookListItem).BookID
                    lngCurrentBook_IDAmongViewers = lngCurrentBookID
                End If
            End If

            ' The metadata boxes are blanked before GetABook refills them; _tbMetaData_3 is not
            ' among the boxes cleared.
            _tbMetaData_0.Text = ""
            _tbMetaData_1.Text = ""
            _tbMetaData_2.Text = ""
            _tbMetaData_4.Text = ""
            _tbMetaData_5.Text = ""
            _tbMetaData_6.Text = ""
            _tbMetaData_7.Text = ""
            _tbMetaData_8.Text = ""
            _tbMetaData_9.Text = ""
            _tbMetaData_10.Text = ""
            _tbMetaData_11.Text = ""
            _tbMetaData_12.Text = ""
            _tbMetaData_13.Text = ""
            _tbMetaData_14.Text = ""
            _tbMetaData_15.Text = ""
            _tbMetaData_16.Text = ""
            _tbMetaData_17.Text = ""
            _tbMetaData_18.Text = ""
            _tbMetaData_19.Text = ""
            _tbMetaData_20.Text = ""
            _tbMetaData_21.Text = ""
            _tbMetaData_22.Text = ""
            _tbMetaData_23.Text = ""
            _tbMetaData_24.Text = ""
            _tbMetaData_25.Text = ""

            ' The extra parentheses pass a copy of lngCurrentBookID, so GetABook cannot change the
            ' variable even through a ByRef parameter.
            GetABook((lngCurrentBookID))

            Me.Refresh()
            System.Windows.Forms.Application.DoEvents()

            ' When a viewer is already open, the library is refreshed behind it and hidden, so the
            ' viewer stays the visible form.
            If frmDorberexViewer.Visible Then
                'Get Rid of the Current CategoryView Form
                Me.Hide()
            End If
        End If

    End Sub


    ''' <summary>
    ''' End stops the whole application, so closing this form also closes every other open form.
    ''' </summary>
    Private Sub frmDorberexLibrary_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        End
    End Sub

    Private Sub frmDorberexLibrary_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp

        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000


        If KeyCode = System.Windows.Forms.Keys.Escape Then
            ' Escape only has an effect when the library query differs from the full-library query
            ' sorted by normalized title, that is, when a category or author view is active; it
            ' then runs the _cmdCategory_1 path.
            If SQLDorberexLibrary <> "SELECT * FROM BooksTbl ORDER BY BookNormalizedTitle ASC, BookID ASC" Then
                cmdCategory_Click(_cmdCategory_1, New System.EventArgs())
            End If
        End If
    End Sub
End Class
