' Handles the library form's filter and reset buttons, the hover prompts and several menu
' commands. The filter button applies the category picker if it is visible, or otherwise the
' author picker. It then reloads the list through OpenDorberexLibrary and disables itself while
' enabling the reset button. The reset button clears both pickers, reloads, reselects the book
' shared among viewers, and then swaps the buttons back. Hover handlers copy a control's Tag into
' lblTaskbarPrompt, so the Tag values set here become the prompt text. The recreate command passes
' the selected book's original source file to frmCreateNewDorberex.
Partial Friend Class frmDorberexLibrary
	Inherits System.Windows.Forms.Form

	Sub cmdCategory_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles _cmdCategory_0.Click, _cmdCategory_1.Click
		Dim Index As Short
		Dim sButtonName As String
		
		' Both buttons share this handler and are told apart by control name, so renaming either
		' control silently skips its branch.
		sButtonName = CType(eventSender, Control).Name
		
		'-- provides a way back to have a 'former selected index in mind '--
		nFormerIndex = 0
		
		Select Case sButtonName
			Case "_cmdCategory_0"
				
				' The visible picker decides the filter mode: a visible category picker means
				' filtering by category, otherwise by author.
				If cbCategoryPicker.Visible Then
					'----------------------------------
					If cbCategoryPicker.SelectedIndex < 0 Then
						' With nothing chosen, this click only selects the first entry; the list
						' is not reloaded in this branch.
						cbCategoryPicker.SelectedIndex = 0
					Else
						' Names longer than 24 characters get their full text as a tooltip;
						' shorter names clear any tooltip left from an earlier selection.
						If Len(cbCategoryPicker.Items(cbCategoryPicker.SelectedIndex).ToString) > 24 Then
							ToolTip1.SetToolTip(cbCategoryPicker, cbCategoryPicker.Items(cbCategoryPicker.SelectedIndex).ToString)
						Else
							ToolTip1.SetToolTip(cbCategoryPicker, "")
						End If
						
						' Picker items must be CategoriesListItem objects, or this cast throws.
						lngCurrentCategory = CType(cbCategoryPicker.Items(cbCategoryPicker.SelectedIndex), CategoriesListItem).CategoryID

						' The category path passes False as the third argument, while the author
						' path passes True.
						blnContinue = OpenDorberexLibrary(True, False, False)

						_LibraryUILabels_1.Text = "Available Books - List Filtered"
						' The filter button stays disabled until the reset button re-enables it.
						_cmdCategory_0.Enabled = False
						_cmdCategory_1.Enabled = True
					End If
				Else
               '----------------------------------
					If cbAuthorPicker.SelectedIndex < 0 Then
						cbAuthorPicker.SelectedIndex = 0
					Else
						strCurrentAuthor = cbAuthorPicker.Items(cbAuthorPicker.SelectedIndex).ToString
						
						blnContinue = OpenDorberexLibrary(True, False, True)
						
						_LibraryUILabels_1.Text = "Available Books - List Filtered"
						_cmdCategory_0.Enabled = False
						_cmdCategory_1.Enabled = True
					End If
				End If
				
			Case "_cmdCategory_1"
				' Reset uses category ID 1, together with cleared pickers, before reloading the
				' full list.
				lngCurrentCategory = 1
				
				cbCategoryPicker.SelectedIndex = -1
				cbAuthorPicker.SelectedIndex = -1
				_LibraryUILabels_1.Text = "Available Books"

				_cmdCategory_0.Enabled = True
				_cmdCategory_1.Enabled = False
				
				blnContinue = OpenDorberexLibrary(True, False, False)
				
				
				'--------- now create a link between all other currenty open viewer and the new resetting viewer --'
				If lstbxBooks.Items.Count > 0 And lngCurrentBook_IDAmongViewers <> 0 Then
					
					' This linear search reselects the shared book; for IDs 5, 9, 12 and a shared
					' ID of 9, index 1 is selected. If no match is found, the selection and
					' lngCurrentBookID stay unchanged.
					For Index = 0 To lstbxBooks.Items.Count - 1 
						If CType(lstbxBooks.Items(Index), BookListItem).BookID = lngCurrentBook_IDAmongViewers Then
							lstbxBooks.SelectedIndex = Index
							lngCurrentBookID = CType(lstbxBooks.Items(Index), BookListItem).BookID
							Exit For
						End If
					Next Index
					
				ElseIf lstbxBooks.Items.Count > 0 Then
					
					' With no shared book recorded, the first book is selected and becomes the
					' shared ID, so later resets return to it.
					lstbxBooks.SelectedIndex = 0
					
					lngCurrentBookID = CType(lstbxBooks.Items(lstbxBooks.SelectedIndex), BookListItem).BookID
					lngCurrentBook_IDAmongViewers = lngCurrentBookID
				End If
		End Select
		
	End Sub
	
	
	'UPGRADE_WARNING: Event _cmdCategory_1.Enter may fire when form is initialized.
	Private Sub _cmdCategory_1_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _cmdCategory_1.Enter
		' This only refreshes the Tag; the prompt label itself is updated by the MouseMove
		' handler.
		If _LibraryUILabels_1.Text = "Available Books - List Filtered" Then
			_cmdCategory_1.Tag = "Click here to return to all books"
		Else 
			_cmdCategory_1.Tag = ""
		End If
	End Sub
	
	Private Sub cmdCategory_MouseMove(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles _cmdCategory_1.MouseMove, _cmdCategory_0.MouseMove
		Dim sButtonName As String
		
		sButtonName = CType(eventSender, Control).Name
		
		Select Case sButtonName
			Case "_cmdCategory_1"
				If _LibraryUILabels_1.Text = "Available Books - List Filtered" Then
					_cmdCategory_1.Tag = "Click here to return to all books"
				Else 
					_cmdCategory_1.Tag = ""
				End If
		End Select
		
		' For _cmdCategory_0 the prompt shows whatever Tag that button already holds, since only
		' _cmdCategory_1's Tag is rewritten here.
		lblTaskbarPrompt.Text = CStr(CType(eventSender, Control).Tag)
	End Sub
	

	Private Sub pbOriginalFileExists_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbOriginalFileExists.Click
		openOriginalTextFile()
	End Sub
	
	Private Sub pbOriginalFileExists_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pbOriginalFileExists.MouseMove
		lblTaskbarPrompt.Text = CStr(pbOriginalFileExists.Tag)
	End Sub


	Private Sub fraMetaData_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles fraMetaData.MouseMove
		' Moving over the metadata frame clears any prompt left by the buttons.
		lblTaskbarPrompt.Text = ""
	End Sub
	
	Private Sub mnuMore_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuMore.Click
		' The check runs each time the More menu is clicked, so the item follows whether the
		' utility file is currently present.
		If System.IO.File.Exists(My.Application.Info.DirectoryPath & "\RRRDF_Utility.exe") = True Then
			Me.mnuGutenbergUtility.Enabled = True
		Else
			Me.mnuGutenbergUtility.Enabled = False
		End If
	End Sub
	
	Sub mnuDetails_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuDetails.Click
		
		' Both comment panels are shown and the edit buttons swapped, and the Tags are set so
		' hovering offers to hide the comment.
		fraCommentContainer.Visible = True
		_LibraryUILabels_2.Tag = "Hide Comment"
		
		fraEditComment.Visible = True
		_pbToggle_2.Tag = "Hide Comment"
		_cmdEditDetails_0.Enabled = False
		_cmdEditDetails_1.Enabled = True
		
		tbEditComment.Focus()
		
	End Sub
	
	Private Sub mnuOpenOriginalSource_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuOpenOriginalSource.Click
		openOriginalTextFile()
	End Sub
	
	Sub mnuCreate_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuCreate.Click
		Call cmdCreateBook_Click(cmdCreateBook, New System.EventArgs())
	End Sub
	
	Sub mnuViewMetaData_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuViewMetaData.Click
		
		If fraMetaData.Visible = True Then
			fraMetaData.Visible = False
		Else
			fraMetaData.Visible = True
		End If
	End Sub
	
	Private Sub mnuEditMetadata_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuEditMetadata.Click
		fraMetaData.Visible = True
	End Sub

   Private Sub mnuRecreate_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuRecreate.Click
      ' A BookListItem must be selected. If its source file is missing, the menu item is disabled
      ' and no message is shown.
      If System.IO.File.Exists(CStr(CType(lstbxBooks.SelectedItem, BookListItem).OriginalSource.ToString)) Then
         Dim ans As MsgBoxResult
         ans = System.Windows.Forms.MessageBox.Show("This will re-create the book; " & CType(lstbxBooks.SelectedItem, BookListItem).ToString & Environment.NewLine & " based on the source file; " & Environment.NewLine & CType(lstbxBooks.SelectedItem, BookListItem).OriginalSource.ToString & Environment.NewLine & "Continue?", "Recreate book from original source ...", System.Windows.Forms.MessageBoxButtons.YesNoCancel, System.Windows.Forms.MessageBoxIcon.Question, System.Windows.Forms.MessageBoxDefaultButton.Button1)
         ' Only Yes proceeds; No and Cancel leave everything unchanged.
         If ans = MsgBoxResult.Yes Then
            ' The recreation flag and the book ID are set before the library form hides and the
            ' creation form takes over.
            blnRecreating = True
            nRecreationId = lngCurrentBookID
            Me.Hide()
            frmCreateNewDorberex.Show()
            ' The creation form is shown and flagged before myInitialize runs, and only then is
            ' the source file processed.
            frmCreateNewDorberex.calledfromgutenbergbrowser = False
            frmCreateNewDorberex.myInitialize()
            frmCreateNewDorberex.initialProcessOfTextFile(CType(lstbxBooks.SelectedItem, BookListItem).OriginalSource)
         End If
        
      Else
         mnuRecreate.Enabled = False
      End If
   End Sub
End Class
