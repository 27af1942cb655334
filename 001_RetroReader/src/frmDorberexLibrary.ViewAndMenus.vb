Imports System.Threading
Imports System.ComponentModel.CategoryAttribute
Imports ADODB
Imports System.ComponentModel
Partial Friend Class frmDorberexLibrary
    Inherits System.Windows.Forms.Form

#Region "Declarations"
#End Region

#Region "Functions and Subs"
    ''' <summary>
    ''' Shows the save dialog for a text export and returns the chosen full path. It returns an
    ''' empty string when the user cancels or when any runtime error jumps to L0. The folder part of
    ''' a chosen path is stored as UserSetting34 before the path is returned.
    ''' </summary>
    Public Function SetTextFileName(ByRef strSuggestion As String) As String
        On Error GoTo L0

        comdiagTextExportsSave.Title = "Where to save your text file ..."

        ' The starting folder is picked in three steps. If the Texts folder exists and no earlier
        ' location is held, the dialog opens in Texts. If an earlier location is held and still
        ' exists, it opens there. In every other case it opens in sUserDocPath.
        If System.IO.Directory.Exists(sUserDocPath & "\My eBooks\Texts") Then
            If pulledLastTextExportLocation = "" Then
                comdiagTextExportsSave.InitialDirectory = sUserDocPath & "\My eBooks\Texts\"
            Else
                If System.IO.Directory.Exists(pulledLastTextExportLocation) Then
                    comdiagTextExportsSave.InitialDirectory = pulledLastTextExportLocation

                Else
                    comdiagTextExportsSave.InitialDirectory = sUserDocPath
                End If
            End If
        Else
            comdiagTextExportsSave.InitialDirectory = sUserDocPath

        End If
        ' The suggestion is only read. With "Emma" the dialog offers "Emma.txt".
        comdiagTextExportsSave.FileName = strSuggestion & ".txt"
        comdiagTextExportsSave.Filter = "Text files (*.txt)|*.txt"

        ' A cancelled dialog returns before the ini write, so the stored folder stays as it was.
        If comdiagTextExportsSave.ShowDialog() <> DialogResult.OK Then
            Return ""
        End If
        Dim holdmyName As String
        Dim strAppPath As String
        If comdiagTextExportsSave.FileName <> "" Then

            holdmyName = comdiagTextExportsSave.FileName

        Else
            holdmyName = ""
        End If


        ' Mid keeps everything up to and including the last backslash. For "C:\Books\Emma.txt"
        ' strAppPath becomes "C:\Books\". A name with no backslash falls back to sUserDocPath.
        If Not holdmyName = "" And InStr(1, holdmyName, "\", CompareMethod.Text) > 0 Then
            strAppPath = Mid(holdmyName, 1, InStrRev(holdmyName, "\"))
        Else
            strAppPath = sUserDocPath
        End If

        ' The folder is written to the Settings section of the ini file, with m_CryptoKey passed
        ' to WriteIni.
        WriteIni(sApplicationDataPath & sIniPath, "Settings", "UserSetting34", strAppPath, m_CryptoKey)

        Return holdmyName
L0:
        Err.Clear()
        Return ""
    End Function

    Private Sub Picture3_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Picture3.MouseMove
        lblTaskbarPrompt.Text = "Filter tools panel - for filtering your book list by Author or Category"
    End Sub

    ''' <summary>
    ''' Toggles the preview frame. Before the preview is shown, the metadata menu handler runs
    ''' whenever the metadata frame is visible.
    ''' </summary>
    Public Sub mnuViewPreview_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuViewPreview.Click
        If fraPreview.Visible = True Then
            fraPreview.Visible = False

        Else
            If fraMetaData.Visible = True Then

                mnuViewMetaData_Click(mnuViewMetaData, New System.EventArgs())
            End If
            fraPreview.Visible = True
        End If

    End Sub

    ''' <summary>
    ''' Enables the metadata save button only when the library recordset exists, has records and
    ''' sits on a record. ADO reports AbsolutePosition values below zero when no current record is
    ''' set. The handler never disables the button.
    ''' </summary>
    Private Sub chbEditedFromOriginal_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chbEditedFromOriginal.CheckStateChanged
        'Record the unsaved state
        If Not rsDorberexLibrary Is Nothing Then
            If rsDorberexLibrary.RecordCount > 0 Then

                If rsDorberexLibrary.AbsolutePosition > -1 Then
                    _cmdEditMeta_0.Enabled = True
                End If

            End If
        End If
    End Sub

    ''' <summary>
    ''' One handler serves all 25 metadata boxes. Each box's Tag holds the name of the recordset
    ''' field it edits.
    ''' </summary>
    Private Sub tbMetaData_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _tbMetaData_5.TextChanged, _tbMetaData_22.TextChanged, _tbMetaData_23.TextChanged, _tbMetaData_3.TextChanged, _tbMetaData_4.TextChanged, _tbMetaData_21.TextChanged, _tbMetaData_20.TextChanged, _tbMetaData_19.TextChanged, _tbMetaData_18.TextChanged, _tbMetaData_17.TextChanged, _tbMetaData_16.TextChanged, _tbMetaData_15.TextChanged, _tbMetaData_14.TextChanged, _tbMetaData_13.TextChanged, _tbMetaData_12.TextChanged, _tbMetaData_11.TextChanged, _tbMetaData_10.TextChanged, _tbMetaData_9.TextChanged, _tbMetaData_8.TextChanged, _tbMetaData_7.TextChanged, _tbMetaData_6.TextChanged, _tbMetaData_2.TextChanged, _tbMetaData_1.TextChanged, _tbMetaData_0.TextChanged, _tbMetaData_24.TextChanged
        'Record the unsaved state
        If Not rsDorberexLibrary Is Nothing Then
            If rsDorberexLibrary.RecordCount > 0 Then
                If rsDorberexLibrary.AbsolutePosition > -1 Then

                    ' The text is compared with the trimmed stored value, and & "" turns a Null
                    ' field into an empty string. An empty box over a Null field therefore leaves
                    ' the save button as it was. The button enables only on a real difference, and
                    ' this handler never disables it.
                    If CType(eventSender, Control).Text <> Trim(rsDorberexLibrary.Fields(CType(eventSender, Control).Tag.ToString()).Value & "") Then
                        _cmdEditMeta_0.Enabled = True
                    End If
                End If
            End If
        End If

    End Sub

    Private Sub tbPreview_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles tbPreview.MouseMove
        lblTaskbarPrompt.Text = ""
    End Sub

    ''' <summary>
    ''' Either image shows the preview frame directly, regardless of its current state.
    ''' </summary>
    Private Sub _Image1_0_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles _Image1_1.DoubleClick, _Image1_0.DoubleClick
        fraPreview.Visible = True

    End Sub

    ''' <summary>
    ''' Shows the comment frame and sets the toggle to the same color and tag that
    ''' viewerPanelviewRoutines uses for a shown comment.
    ''' </summary>
    Private Sub _Image2_0_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _Image2_1.Click, _Image2_0.Click
        fraCommentContainer.Visible = True
        _LibraryUILabels_2.Tag = "Hide Comment"
        _pbToggle_2.BackColor = System.Drawing.ColorTranslator.FromOle(&HC000)
        _pbToggle_2.Tag = "Hide Comment"

    End Sub

    ''' <summary>
    ''' Hides the comment frame and restores the toggle's color and prompt text for the hidden
    ''' state.
    ''' </summary>
    Private Sub tbBookComment_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles tbBookComment.DoubleClick
        fraCommentContainer.Visible = False
        _LibraryUILabels_2.Tag = "Double click here to edit the Comment."
        _pbToggle_2.BackColor = System.Drawing.ColorTranslator.FromOle(&H8000)
        _pbToggle_2.Tag = "Click here to edit the Comment."

    End Sub

    Private Sub tbPreview_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles tbPreview.DoubleClick
        fraPreview.Visible = False


    End Sub

    ''' <summary>
    ''' The sender's name is mapped to an index for viewerPanelviewRoutines. A name missing from the
    ''' list would keep index 0, which shows the preview.
    ''' </summary>
    Private Sub pbToggle_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _pbToggle_3.Click, _pbToggle_1.Click, _pbToggle_2.Click, _pbToggle_0.Click, _pbToggle_5.Click, _pbToggle_4.Click
        Dim Index As Short = 0
        Dim Name As String = CType(eventSender, Control).Name

        Select Case Name
            Case "_pbToggle_0"
                Index = 0
            Case "_pbToggle_1"
                Index = 1
            Case "_pbToggle_2"
                Index = 2
            Case "_pbToggle_3"
                Index = 3
            Case "_pbToggle_4"
                Index = 4
            Case "_pbToggle_5"
                Index = 5
        End Select

        viewerPanelviewRoutines(Index)
    End Sub
    Private Sub pbToggle_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles _pbToggle_3.MouseMove, _pbToggle_1.MouseMove, _pbToggle_2.MouseMove, _pbToggle_0.MouseMove, _pbToggle_5.MouseMove, _pbToggle_4.MouseMove
        ' Each toggle's Tag doubles as its status-bar prompt, so changing a Tag also changes the
        ' hover text.
        lblTaskbarPrompt.Text = CStr(CType(eventSender, Control).Tag)

    End Sub

    Private Sub ToggleCommentToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToggleCommentToolStripMenuItem.Click
        ' Uses the same three-step comment cycle as toggle 2 and the popup comment item.
        viewerPanelviewRoutines(2)
    End Sub

    ''' <summary>
    ''' Central dispatcher for the viewer toggles. Index values outside 0 to 5 fall through the
    ''' Select and do nothing.
    ''' </summary>
    Public Sub viewerPanelviewRoutines(ByVal Index As Short)
        Select Case Index
            Case 0
                ' Index 0 shows the preview. It also turns off the in-memory preview-on-click flag
                ' and saves "False" as UserSetting32, so the choice outlasts the session.
                pulledShowPreviewDuringClick = "False"
                fraPreview.Visible = True
                WriteIni(sApplicationDataPath & sIniPath, "Settings", "UserSetting32", "False", m_CryptoKey)
            Case 5
                fraMetaData.Visible = True
            Case 3
                fraMetaData.Visible = False
            Case 4
                fraPreview.Visible = False
            Case 1
                mnuLocateInLibrary_Click(mnuLocateInLibrary, New System.EventArgs())
            Case 2
                ' Comment handling cycles through three states: hidden, then shown, then shown
                ' with the editor open, then hidden again. Starting hidden, three calls return
                ' both frames to hidden.
                If fraCommentContainer.Visible = False And fraEditComment.Visible = False Then
                    fraCommentContainer.Visible = True

                    _pbToggle_2.BackColor = System.Drawing.ColorTranslator.FromOle(&HC000)
                    _pbToggle_2.Tag = "Edit Comment"
                ElseIf fraCommentContainer.Visible = True And fraEditComment.Visible = False Then
                    fraCommentContainer.Visible = True
                    fraEditComment.Visible = True
                    _pbToggle_2.Tag = "Hide Comment"

                    ' While the editor is open, save stays disabled until
                    ' tbEditComment_TextChanged sees a difference, but cancel is usable at once.
                    _cmdEditDetails_0.Enabled = False
                    _cmdEditDetails_1.Enabled = True
                    tbEditComment.Focus()

                Else

                    fraCommentContainer.Visible = False
                    fraEditComment.Visible = False
                    _pbToggle_2.BackColor = System.Drawing.ColorTranslator.FromOle(&H8000)
                    _pbToggle_2.Tag = "Show Comment"
                End If


        End Select
    End Sub
#End Region

#Region "Form/Window Management"
    Private Sub frmDorberexLibrary_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The Cancel value read at entry is written back after cleanup, so this handler itself
        ' never cancels the close. It saves the form position before UnloadAllForms runs. DoEvents
        ' lets pending messages be processed before FlushTwice.
        Dim Cancel As Boolean = eventArgs.Cancel
        FormPosSave(Me)
        System.Windows.Forms.Application.DoEvents()
        FlushTwice()
        UnloadAllForms(Me.Name)
        eventArgs.Cancel = Cancel
    End Sub
#End Region

#Region "Menu Items"
    Public Sub mnuAbout_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuAbout.Click

        frmDorberexAbout.Show()


    End Sub

    Public Sub mnuCompact_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCompact.Click
        ' The comment editor is closed and its buttons disabled first, so no open edit survives
        ' the compact and reopen that follow.
        If fraEditComment.Visible = True Then
            fraEditComment.Visible = False
            _cmdEditDetails_0.Enabled = False
            _cmdEditDetails_1.Enabled = False
        End If
        ' The result is kept in blnContinue. The library is then reopened through
        ' OpenDorberexLibrary whatever that result is.
        blnContinue = EncryptDb(strLibraryPath, sAppPath & "\Compacting.rrl", "DB_PASSWORD_PLACEHOLDER", True)
        FlushTwice()
        OpenDorberexLibrary(True, False, False)

    End Sub
    Public Sub mnuDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuDelete.Click
        If fraEditComment.Visible = True Then
            fraEditComment.Visible = False
            _cmdEditDetails_0.Enabled = False
            _cmdEditDetails_1.Enabled = False
        End If

        ' The Yes/No prompt defaults to No. The book name comes from the list's selected item,
        ' while the delete itself uses lngCurrentBookID.
        Dim pulledAnswer As MsgBoxResult = MsgBox("Are you sure you would like to delete the book, " & CType(lstbxBooks.Items(lstbxBooks.SelectedIndex), BookListItem).ToString & " from your library?", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, "Confirm Delete")

        If pulledAnswer = MsgBoxResult.Yes Then

            If fraEditComment.Visible = True Then
                fraEditComment.Visible = False
                _cmdEditDetails_0.Enabled = False
                _cmdEditDetails_1.Enabled = False
            End If
            ' After the delete, the list is emptied and rebuilt by reopening the library. If a
            ' category filter was active, it is reapplied through category button 0.
            DeleteABook((lngCurrentBookID))
            lstbxBooks.Items.Clear()

            OpenDorberexLibrary(True, False, False)
            If lngCurrentCategory <> 0 Then
                cmdCategory_Click(_cmdCategory_0, New System.EventArgs())


            End If
            ' With no books left, the preview and comment boxes are cleared so no stale text
            ' remains.
            If lstbxBooks.Items.Count = 0 Then
                tbPreview.Text = ""
                tbBookComment.Text = ""
            End If


        End If
    End Sub

    Public Sub mnuHelpForm_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHelpForm.Click
        frmHelpThem.Show()
    End Sub
#End Region

#Region "Organize & Options Launcher"
    Private Sub cmdEditMetaCategories_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdEditMetaCategories.MouseMove
        lblTaskbarPrompt.Text = CStr(cmdEditMetaCategories.Tag)
    End Sub

    Private Sub cmdEditMetaCategories_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdEditMetaCategories.Click
        'Save any unsaved edits on THIS form...
        If _cmdEditMeta_0.Enabled = True Then
            Dim intResults As DialogResult = MessageBox.Show("You have unsaved changes to this data." & vbCrLf & "Save changes?", "Unsaved changes...", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
            If intResults = DialogResult.Cancel Then
                Exit Sub

            ElseIf intResults = DialogResult.Yes Then
                cmdEditMeta_Click(_cmdEditMeta_0, New System.EventArgs())
            End If
        End If
        frmOrganize.Show()

        Me.Hide()
    End Sub
    Public Sub mnuOrganize_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOrganize.Click, cmdOrganize.Click
        ' The window position is saved before this form hides and the organizer shows.
        FormPosSave(Me)
        frmOrganize.Show()

        Me.Hide()
    End Sub

    Public Sub mnuSettings_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSettings.Click


        FormPosSave(Me)

        Me.Hide()

        frmOptions.Show()

        ' myInitialize runs after the options form is shown, and after this form is hidden.
        frmOptions.myInitialize()

    End Sub
#End Region

#Region "Comment Box Buttons"

    Private Sub tbEditComment_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles tbEditComment.TextChanged


        ' Compares the editor text with the stored comment, using & "" so a Null comment compares
        ' as empty. When they differ, both the save and cancel buttons are enabled.
        If rsDorberexLibrary.RecordCount > 0 Then
            If tbEditComment.Text <> rsDorberexLibrary.Fields("BookComment").Value & "" Then
                _cmdEditDetails_0.Enabled = True
                _cmdEditDetails_1.Enabled = True
            End If

        End If

    End Sub

    Private Sub _cmdEditDetails_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmdEditDetails_0.Click, _cmdEditDetails_1.Click
        Dim CommandName As String = CType(sender, Control).Name


        Select Case CommandName
            ' Saving copies the text to the display box, writes it with SetMyComment and hides the
            ' editor. The requery refreshes BookComment, so later comparisons in
            ' tbEditComment_TextChanged use the new value.
            Case "_cmdEditDetails_0"
                'The user wants to save changes...
                tbBookComment.Text = tbEditComment.Text

                SetMyComment(lngCurrentBookID, (tbEditComment.Text))
                fraEditComment.Visible = False
                rsDorberexLibrary.Requery()
            ' Cancelling only hides the editor. tbBookComment and the stored comment stay
            ' unchanged.
            Case "_cmdEditDetails_1"
                'The user wants to cancel these changes...
                fraEditComment.Visible = False
        End Select
    End Sub
    Private Sub cmdEditDetails_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _cmdEditDetails_0.MouseMove, _cmdEditDetails_1.MouseMove

        lblTaskbarPrompt.Text = CStr(CType(sender, Control).Tag)
    End Sub
#End Region

#Region "Book Management"
    ''' <summary>
    ''' Cleanup runs here before End because End stops the process without raising FormClosing. That
    ''' means the closing handler's position save and unload steps would not otherwise run.
    ''' </summary>
    Public Sub mnuExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExit.Click

        FormPosSave(Me)
        FlushTwice()
        UnloadAllForms(Me.Name)
        End

    End Sub
    Public Sub mnuOpen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOpen.Click
        ' Closes an open comment editor before delegating to the Open Book button handler.
        If fraEditComment.Visible = True Then
            fraEditComment.Visible = False
            _cmdEditDetails_0.Enabled = False
            _cmdEditDetails_1.Enabled = False
        End If

        cmdOpenBook_Click(cmdOpenBook, New System.EventArgs())


    End Sub


#End Region

#Region "Misc. - Taskbar, etc..."
    Private Sub timerImporter_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles timerImporter.Tick
        ' The timer is disabled before the prompt appears, so the modal message box cannot let
        ' later ticks stack more prompts. A Yes answer runs the import menu handler.
        timerImporter.Enabled = False
        Dim pulledAnswer As MsgBoxResult
        pulledAnswer = MsgBox("Would you like to import this file into the current library?", MsgBoxStyle.YesNo)
        If pulledAnswer = MsgBoxResult.Yes Then
            mnuImportABook_Click(mnuImportABook, New System.EventArgs())
        End If

    End Sub

    Private Sub timerKiller_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles timerKiller.Tick
        ' Exits through the same path as the Exit menu item.
        mnuExit_Click(mnuExit, New System.EventArgs())
    End Sub

    Private Sub TrayAbout_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrayAbout.Click
        ' flMinimizeReason is 1 while mnuSaveAllAsText hides the form during a bulk export. Each
        ' tray action is ignored until that export resets it to 0.
        If flMinimizeReason = 0 Then
            frmDorberexAbout.Show()
        End If
    End Sub

    Private Sub TrayExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrayExit.Click
        If flMinimizeReason = 0 Then
            FormPosSave(Me)
            FlushTwice()
            UnloadAllForms(Me.Name)
            End
        End If
    End Sub

    Private Sub TrayRestore_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrayRestore.Click
        If flMinimizeReason = 0 Then
            NotifyIcon1.Visible = False
            Me.Visible = True
        End If
    End Sub

    Private Sub NotifyIcon1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles NotifyIcon1.MouseUp
        ' Only a left-button release restores the form, and only when no bulk export is running.
        If (e.Button = Windows.Forms.MouseButtons.Left) Then
            If flMinimizeReason = 0 Then
                NotifyIcon1.Visible = False
                Me.Visible = True
            End If
        End If


    End Sub

#End Region

#Region "Popup Menu Items - The ones we snarfed from the menubar... <SIGH>"
    ''' <summary>
    ''' Each popup item forwards to its menubar handler and passes the menubar item as sender, so
    ''' both menus behave alike.
    ''' </summary>
    Public Sub mnuPUAudioBook_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPUAudioBook.Click
        mnuAudioBook_Click(mnuAudioBook, New System.EventArgs())
    End Sub
    Public Sub mnuPUDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPUDelete.Click
        mnuDelete_Click(mnuDelete, New System.EventArgs())
    End Sub
    Public Sub mnuPUExportABook_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPUExportABook.Click
        mnuExportABook_Click(mnuExportABook, New System.EventArgs())
    End Sub
    Public Sub mnuPUExportImagesForDevice_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPUExportImagesForDevice.Click
        mnuExportImagesForDevice_Click(mnuExportImagesForDevice, New System.EventArgs())

    End Sub
    Public Sub mnuPUExportPDFForDevice_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPUExportPDFForDevice.Click
        mnuExportPDFForDevice_Click(mnuExportPDFForDevice, New System.EventArgs())
    End Sub
    Public Sub mnuPUOpen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPUOpen.Click
        mnuOpen_Click(mnuOpen, New System.EventArgs())
    End Sub

    Public Sub mnuPUSaveAsText_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPUSaveAsText.Click
        mnuSaveAsText_Click(mnuSaveAsText, New System.EventArgs())
    End Sub
    Public Sub mnuPUViewMetaData_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPUViewMetaData.Click
        mnuViewMetaData_Click(mnuViewMetaData, New System.EventArgs())

    End Sub
    Public Sub mnuPUViewPreview_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPUViewPreview.Click
        mnuViewPreview_Click(mnuViewPreview, New System.EventArgs())
    End Sub
    ''' <summary>
    ''' Calls the comment cycle directly rather than through a menubar handler.
    ''' </summary>
    Private Sub mnuPUViewComment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPUViewComment.Click
        viewerPanelviewRoutines(2)
    End Sub
#End Region


End Class
