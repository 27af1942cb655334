' Handles the library form's book list and its export and library menus. Selecting a book, by
' mouse or otherwise, sets lngCurrentBookID and loads the book through GetABook. The image and PDF
' exports then read that book's pages from PagesTbl and write them to a temp text file. They hand
' that file to an export control while the form is hidden behind the tray icon. The
' blnUpdatingPreview flag is shared between the mouse handlers and SelectedIndexChanged so that a
' book picked by mouse is loaded once, and menuEnabler keeps the main and popup menus in step with
' whether a book is selected.
Option Strict Off
Option Explicit On
Imports System.IO
Imports ADODB
Partial Friend Class frmDorberexLibrary
	Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Exports the current book as page images: the mobile display settings are copied into
    ''' iuc_CreateImageBook, the book's page text is gathered into a temp file, and
    ''' createGraphicBook runs with a title built from the selected list entry.
    ''' </summary>
    Sub mnuExportImagesForDevice_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExportImagesForDevice.Click
        'THIS EXPORTS IMAGES
        On Error GoTo ExportFailed
        ' There is nothing to export from an empty list.
        If lstbxBooks.Items.Count = 0 Then Exit Sub
        ' During the export the form is hidden and the tray icon is shown without a context menu;
        ' both the success path and the error path restore these four settings.
        flMinimizeReason = 1
        NotifyIcon1.ContextMenu = Nothing
        NotifyIcon1.Visible = True
        Me.Visible = False

        With Me.iuc_CreateImageBook
            .UCI_KeyGuess = "YOUR_IMAGIFIER_KEY"
            .UCI_ForeGround = pulledMobileFG_Color
            .UCI_BackGround = pulledMobileBG_Color
            .UCI_FontName = pulledMobileFontface
            .UCI_FontSize = pulledMobileFontSize
            .UCI_Width = pulledMobilePageWidth
            .UCI_Height = pulledMobilePageHeight
            .UCI_KeepFormatting = pulledMobileMaintainLineBreaks
        End With

        Dim X1 As Double
        Dim X2 As Short
        Dim rs1 As Recordset
        Dim strSourceFile As String
        Dim strBuf As String
        ' Pages come back in PageNumber order, so joining them in recordset order keeps the
        ' reading order.
        Dim sql1 As String = "SELECT * FROM PagesTbl WHERE BookID=" & lngCurrentBookID & " ORDER BY PageNumber ASC"
        rs1 = GetRS(sql1, "")
        strSourceFile = ""
        strBuf = ""
        If Not rs1 Is Nothing Then
            If rs1.RecordCount > 0 Then
                rs1.MoveFirst()
                X2 = FreeFile()
                ' The temp file sits under the common application data folder, and any copy left
                ' from an earlier run is deleted before writing.
                strSourceFile = sCommonApplicationDataPath & "\RetroReader\Settings\temppdf.txt"
                If Trim(strSourceFile) <> "" Then
                    If File.Exists(strSourceFile) Then Kill(strSourceFile)
                    ' Move with start 1 (adBookmarkFirst) lands on the fifth record, so the first
                    ' four pages are skipped; the bound RecordCount - 5 then reads the rest, e.g.
                    ' 10 pages gives X1 = 0 to 5, six passes, pages 5 through 10.
                    rs1.Move(4, 1)
                    For X1 = 0 To rs1.RecordCount - 5
                        ' Page contents are joined with no separator, and the whole buffer is
                        ' trimmed once when it is written.
                        strBuf = strBuf & rs1.Fields("PageContent").Value
                        rs1.MoveNext()
                    Next
                    Dim SR1 As New StreamWriter(strSourceFile)
                    SR1.Write(Trim$(strBuf))
                    SR1.Close()
                End If
            End If
        End If
        ' Releasing the recordset and forcing a collection lets the ADO object go before the
        ' export control runs.
        rs1 = Nothing
        System.GC.Collect()

        With Me.iuc_CreateImageBook
            ' The list entry text becomes a file-safe title: spaces turn into underscores and
            ' apostrophes and commas are dropped, so "Tom's Book, Vol 1" becomes
            ' "Toms_Book_Vol_1".
            .UCI_TitleText = Replace(Replace(Replace(Me.lstbxBooks.Items.Item(Me.lstbxBooks.SelectedIndex).ToString, " ", "_"), "'", ""), ",", "")
            .UCI_InputFileName = strSourceFile
            ' Output goes to My eBooks\Mobile when that folder exists, otherwise straight to the
            ' user documents path with no trailing backslash.
            If Directory.Exists(sUserDocPath & "\My eBooks\Mobile") Then
                .UCI_ExportFolderPath = sUserDocPath & "\My eBooks\Mobile\"
            Else
                .UCI_ExportFolderPath = sUserDocPath
            End If
            .createGraphicBook()
        End With

        flMinimizeReason = 0
        NotifyIcon1.ContextMenu = ContextMenu1
        NotifyIcon1.Visible = False
        Me.Visible = True
        ' Deleting the temp file ignores errors, such as when no pages were found and
        ' strSourceFile is still empty.
        On Error Resume Next
        Kill(strSourceFile)
        Exit Sub
' Any error above lands here: the window comes back and the message shows Err.Description. The
' temp file is not removed here, but the next export deletes it before writing.
ExportFailed:
        flMinimizeReason = 0
        NotifyIcon1.ContextMenu = ContextMenu1
        NotifyIcon1.Visible = False
        Me.Visible = True
        MsgBox("The export could not be completed." & vbCrLf & Err.Description, MsgBoxStyle.Exclamation, "Export")
    End Sub
    ''' <summary>
    ''' Follows the same flow as the image export but drives iuc_CreatePDF, which also takes the
    ''' font file path and a target name, and finishes with actuallyCreatePDFFile.
    ''' </summary>
    Sub mnuExportPDFForDevice_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExportPDFForDevice.Click
        On Error GoTo ExportFailed
        'THIS EXPORTS PDFS
        If lstbxBooks.Items.Count = 0 Then Exit Sub
        flMinimizeReason = 1
        NotifyIcon1.ContextMenu = Nothing
        NotifyIcon1.Visible = True
        Me.Visible = False

        With Me.iuc_CreatePDF
            .UCI_KeyGuess = "YOUR_PDFMAKER_KEY"
            .UCI_ForeGround = pulledMobileFG_Color
            .UCI_BackGround = pulledMobileBG_Color
            .UCI_FontFileNameAndPath = pulledMobileFontFileAndPath
            .UCI_FontName = pulledMobileFontface
            .UCI_FontSize = pulledMobileFontSize
            .UCI_Width = pulledMobilePageWidth
            .UCI_Height = pulledMobilePageHeight
            .UCI_KeepFormatting = pulledMobileMaintainLineBreaks
        End With

        Dim X1 As Double
        Dim X2 As Short
        Dim rs1 As Recordset
        Dim strSourceFile As String
        Dim strBuf As String
        Dim sql1 As String = "SELECT * FROM PagesTbl WHERE BookID=" & lngCurrentBookID & " ORDER BY PageNumber ASC"
        rs1 = GetRS(sql1, "")
        strSourceFile = ""
        strBuf = ""
        If Not rs1 Is Nothing Then
            If rs1.RecordCount > 0 Then
                rs1.MoveFirst()
                X2 = FreeFile()
                strSourceFile = sCommonApplicationDataPath & "\RetroReader\Settings\temppdf.txt"
                If Trim(strSourceFile) <> "" Then
                    If File.Exists(strSourceFile) Then Kill(strSourceFile)
                    ' As in the image export, reading starts at the fifth page record.
                    rs1.Move(4, 1)
                    For X1 = 0 To rs1.RecordCount - 5
                        strBuf = strBuf & rs1.Fields("PageContent").Value
                        rs1.MoveNext()
                    Next
                    Dim SR1 As New StreamWriter(strSourceFile)
                    SR1.Write(Trim$(strBuf))
                    SR1.Close()
                End If
            End If
        End If
        rs1 = Nothing
        System.GC.Collect()

        With Me.iuc_CreatePDF
            .UCI_TitleText = Replace(Replace(Replace(Me.lstbxBooks.Items.Item(Me.lstbxBooks.SelectedIndex).ToString, " ", "_"), "'", ""), ",", "")
            ' The target name reuses the title made file-safe on the line above.
            .UCI_TargetName = .UCI_TitleText
            .UCI_InputFileName = strSourceFile
            If Directory.Exists(sUserDocPath & "\My eBooks\Mobile") Then
                .UCI_ExportFolderPath = sUserDocPath & "\My eBooks\Mobile\"
            Else
                .UCI_ExportFolderPath = sUserDocPath
            End If
            .actuallyCreatePDFFile()
        End With

        flMinimizeReason = 0
        NotifyIcon1.ContextMenu = ContextMenu1
        NotifyIcon1.Visible = False
        Me.Visible = True
        On Error Resume Next
        Kill(strSourceFile)
        Exit Sub
ExportFailed:
        flMinimizeReason = 0
        NotifyIcon1.ContextMenu = ContextMenu1
        NotifyIcon1.Visible = False
        Me.Visible = True
        MsgBox("The export could not be completed." & vbCrLf & Err.Description, MsgBoxStyle.Exclamation, "Export")
    End Sub
    ''' <summary>
    ''' Swaps between the category and author filters: one picker is visible and enabled at a time,
    ''' and the button caption names the one now showing.
    ''' </summary>
    Private Sub cmdCatAutToggle_Click(ByVal sender As System.Object, _
            ByVal e As System.EventArgs) _
            Handles cmdCatAutToggle.Click
        If cbCategoryPicker.Visible = True Then
            cbCategoryPicker.Enabled = False
            cbCategoryPicker.Visible = False
            cmdCatAutToggle.Text = "Authors"
            cbAuthorPicker.Visible = True
            cbAuthorPicker.Enabled = True
        Else
            cbCategoryPicker.Enabled = True
            cbCategoryPicker.Visible = True
            cmdCatAutToggle.Text = "Category"
            cbAuthorPicker.Visible = False
            cbAuthorPicker.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Hovering shows a prompt naming the filter a click would switch to; the text is kept in Tag
    ''' and copied to lblTaskbarPrompt.
    ''' </summary>
    Private Sub cmdCatAutToggle_MouseMove(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles cmdCatAutToggle.MouseMove
        If cmdCatAutToggle.Text = "Category" Then
            cmdCatAutToggle.Tag = "Click to switch to filtering by Authors"
        Else
            cmdCatAutToggle.Tag = "Click to switch to filtering by Categories"
        End If
        lblTaskbarPrompt.Text = cmdCatAutToggle.Tag
    End Sub
    Private Sub lstbxBooks_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstbxBooks.DoubleClick
        'MAKE SURE SOMETHING IS SELECTED
        If Me.lstbxBooks.SelectedIndex < 0 Then Exit Sub
        'SIMULATE A CLICK
        Call cmdOpenBook_Click(Me.cmdOpenBook, New System.EventArgs())
        ' After the book opens, focus moves to the viewer's tbFocus box.
        frmDorberexViewer.tbFocus.Focus()

    End Sub
    ''' <summary>
    ''' Loads the newly selected book unless the change came from lstbxBooks_MouseDown, which sets
    ''' blnUpdatingPreview before assigning SelectedIndex and loads the book itself.
    ''' </summary>
    Public Sub lstbxBooks_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstbxBooks.SelectedIndexChanged
        If Me.lstbxBooks.Items.Count = 0 Or Me.lstbxBooks.SelectedIndex = -1 Then Exit Sub
        If blnUpdatingPreview Then
            ' The flag is cleared so that only that one change is skipped.
            blnUpdatingPreview = False
            Exit Sub
        End If
        ' Both current-book IDs are set from the BookListItem, so this form and the viewers refer
        ' to the same book.
        lngCurrentBookID = CType(lstbxBooks.Items(lstbxBooks.SelectedIndex), BookListItem).BookID
        lngCurrentBook_IDAmongViewers = lngCurrentBookID
        ' Switching books closes an open comment editor and disables its two buttons.
        If fraEditComment.Visible Then
            fraEditComment.Visible = False
            _cmdEditDetails_0.Enabled = False
            _cmdEditDetails_1.Enabled = False
        End If
        GetABook(lngCurrentBookID)
    End Sub
    ''' <summary>
    ''' Handles selection by mouse. A right click first selects the item under the pointer, then the
    ''' book is loaded and an optional press-and-hold preview is shown; for right clicks the popup
    ''' menu also opens.
    ''' </summary>
    Private Sub lstbxBooks_MouseDown(ByVal eventSender As System.Object, _
          ByVal eventArgs As System.Windows.Forms.MouseEventArgs) _
          Handles lstbxBooks.MouseDown
        Dim indexClicked As Integer
        Dim p As New Point()
        ' With no books, the menus are still refreshed so that they show as disabled.
        If Me.lstbxBooks.Items.Count = 0 Then
            menuEnabler()
            Exit Sub
        End If
        If eventArgs.Button = Windows.Forms.MouseButtons.Right Then
            p.X = eventArgs.X
            p.Y = eventArgs.Y
            ' IndexFromPoint returns -1 when the pointer is off every item, which clears the
            ' selection and so skips loading the book and showing the popup.
            lstbxBooks.SelectedIndex = lstbxBooks.IndexFromPoint(p)
        End If
        indexClicked = lstbxBooks.SelectedIndex
        If indexClicked <> -1 Then
            ' Setting the flag before reassigning SelectedIndex makes SelectedIndexChanged skip
            ' its own load. If the index does not change, that event may not fire, and MouseUp
            ' then clears the flag.
            blnUpdatingPreview = True
            lstbxBooks.SelectedIndex = indexClicked
            lngCurrentBookID = CType(lstbxBooks.Items(indexClicked), BookListItem).BookID
            lngCurrentBook_IDAmongViewers = lngCurrentBookID
            GetABook(lngCurrentBookID)
            ' The settings are compared as strings. The preview frame pops up only when the right
            ' panel is hidden, and MouseUp hides it again.
            If pulledShowPreviewDuringClick = "True" And pulledShowRightPanel = "False" Then
                fraPreview.Visible = True
            End If
            If eventArgs.Button = Windows.Forms.MouseButtons.Right Then
                ' Menus are re-enabled for the new selection before the popup appears at the click
                ' point.
                menuEnabler()
                PopupMenu.Show(Me.lstbxBooks, eventArgs.Location)
            End If
        End If
    End Sub
    Private Sub lstbxBooks_MouseUp(ByVal eventSender As System.Object, _
          ByVal eventArgs As System.Windows.Forms.MouseEventArgs) _
          Handles lstbxBooks.MouseUp
        If Me.lstbxBooks.Items.Count = 0 Then Exit Sub
        ' Hides the preview shown during the press under the same settings check, and resets
        ' blnUpdatingPreview so that a leftover value cannot swallow the next real selection
        ' change.
        If pulledShowPreviewDuringClick = "True" And pulledShowRightPanel = "False" Then
            If fraPreview.Visible Then
                fraPreview.Visible = False
            End If
        End If
        blnUpdatingPreview = False
    End Sub
    Sub mnuAudioBook_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuAudioBook.Click
        ' The form position is saved and the form hidden before the audio conversion form takes
        ' over.
        FormPosSave(Me)

        Me.Hide()
        frmConvertToWave.Show()
    End Sub
    Sub mnuLocateInLibrary_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuLocateInLibrary.Click
        FormPosSave(Me)
        Me.Hide()
        ' Runs the category button handler with _cmdCategory_1 as sender, and DoEvents lets its
        ' updates process before the locate form opens.
        Call cmdCategory_Click(Me._cmdCategory_1, New System.EventArgs())
        System.Windows.Forms.Application.DoEvents()
        frmLocateInLibrary.Show()
    End Sub
    ''' <summary>
    ''' Sets menu items from the list state: the export, open, save, audio, metadata and delete
    ''' items in both the main and the popup menus need a non-empty list with a selection.
    ''' </summary>
    Private Sub menuEnabler()
        Dim blnProceedMisc As Boolean
        If Me.lstbxBooks.Items.Count > 0 Then
            If Me.lstbxBooks.SelectedIndex >= 0 Then
                ' Open-original and recreate depend on metadata box 25 naming a file that exists;
                ' when that box is blank, they keep whatever state they had.
                If Me._tbMetaData_25.Text.Trim <> "" Then
                    If File.Exists(Me._tbMetaData_25.Text.Trim) Then
                        mnuOpenOriginalSource.Enabled = True
                        mnuRecreate.Enabled = True

                    Else
                        mnuOpenOriginalSource.Enabled = False
                        mnuRecreate.Enabled = False
                    End If
                End If
                mnuAudioBook.Enabled = True
                blnProceedMisc = True
            Else
                mnuAudioBook.Enabled = False
                blnProceedMisc = False
            End If
        Else
            mnuAudioBook.Enabled = False
            mnuOpenOriginalSource.Enabled = False
            mnuRecreate.Enabled = False
            blnProceedMisc = False
        End If
        mnuExportABook.Enabled = blnProceedMisc
        mnuSaveAsText.Enabled = blnProceedMisc
        mnuOpen.Enabled = blnProceedMisc
        mnuExportABook.Enabled = blnProceedMisc
        mnuExportAllBooks.Enabled = blnProceedMisc
        mnuExportImagesForDevice.Enabled = blnProceedMisc
        mnuExportPDFForDevice.Enabled = blnProceedMisc
        mnuAudioBook.Enabled = blnProceedMisc
        mnuSaveAllAsText.Enabled = blnProceedMisc
        mnuEditMetadata.Enabled = blnProceedMisc

        mnuPUExportABook.Enabled = blnProceedMisc
        mnuPUSaveAsText.Enabled = blnProceedMisc
        mnuPUOpen.Enabled = blnProceedMisc
        mnuPUExportABook.Enabled = blnProceedMisc
        mnuPUExportImagesForDevice.Enabled = blnProceedMisc
        mnuPUExportPDFForDevice.Enabled = blnProceedMisc
        mnuPUAudioBook.Enabled = blnProceedMisc
        mnuPUDelete.Enabled = blnProceedMisc
    End Sub
    Sub mnuBook_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuBook.Click
        menuEnabler()
    End Sub
    ''' <summary>
    ''' Creates a library by copying the bundled Template.rrs over the chosen path and then opening
    ''' it; a blank name or a declined overwrite jumps to DownTheRoad without changes.
    ''' </summary>
    Sub mnuCreateNewLibrary_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCreateNewLibrary.Click
        Dim dud As Boolean

        strProposedLibraryPath = GetNameForLibrary("Name your new Library file ...")
        'called directly from the menu -- NOT for changing after library has been set up
        'this will NOT need to be been set up as having own library, conn and Rs objects in memory
        If strProposedLibraryPath = "" Then GoTo DownTheRoad
        ' FlushTwice runs before any file is replaced.
        FlushTwice()
        If File.Exists(strProposedLibraryPath) Then
            ' DefaultButton2 makes No the default answer when an existing file would be replaced.
            If MsgBox("This will replace the file " & vbCrLf & strProposedLibraryPath & vbCrLf & "with an empty library file." & vbCrLf & "Is that what you want to do?", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, "Are you sure? ...") <> MsgBoxResult.Yes Then GoTo DownTheRoad
        End If
        File.Copy(My.Application.Info.DirectoryPath & "\bin\Template.rrs", strProposedLibraryPath, True)

        strLibraryPath = strProposedLibraryPath
        ' If the new file fails to open, the default Library.rrl under My eBooks\Libraries is
        ' opened instead.
        blnContinue = OpenDorberexLibrary(True, False, False)
        If Not blnContinue Then
            strLibraryPath = sUserDocPath & "\My eBooks\Libraries\Library.rrl"
            blnContinue = OpenDorberexLibrary(True, False, False)
        Else
            ' On success, the category and author pickers are refilled before the selected book is
            ' reloaded.
            dud = GatherCategories(Me.cbCategoryPicker, False)
            dud = GatherAuthors(Me.cbAuthorPicker)
            System.Windows.Forms.Application.DoEvents()
            'in case directly clicking on the book and initiating this rather than auto-set in updateLibrary (still in frmLibrary)
            If Me.lstbxBooks.Items.Count <> 0 Then 'skip if we just made a new mt library!
                lngCurrentBookID = CType(Me.lstbxBooks.Items(Me.lstbxBooks.SelectedIndex), BookListItem).BookID
                lngCurrentBook_IDAmongViewers = lngCurrentBookID
                GetABook(lngCurrentBookID)
            End If

            Refresh()
        End If
DownTheRoad:
    End Sub

    ''' <summary>
    ''' Exports every listed book. The answer sets blnOverWriteOnRREExport, and Cancel stops before
    ''' anything is hidden; otherwise each entry is selected in turn and exported.
    ''' </summary>
    Sub mnuExportAllBooks_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExportAllBooks.Click
        Dim X As Short
        Dim lngPrompter As MsgBoxResult
        lngPrompter = MsgBox("Overwrite RRE files if they already exist?", MsgBoxStyle.YesNoCancel, "Overwrite?")

        If lngPrompter = MsgBoxResult.Cancel Then
            blnOverWriteOnRREExport = False
            Exit Sub
        ElseIf lngPrompter = MsgBoxResult.No Then
            blnOverWriteOnRREExport = False
        ElseIf lngPrompter = MsgBoxResult.Yes Then
            blnOverWriteOnRREExport = True
        End If
        On Error GoTo DownTheRoad

        flMinimizeReason = 1
        NotifyIcon1.ContextMenu = Nothing
        NotifyIcon1.Visible = True
        Me.Visible = False

        ' An error stops the loop, so the books after the failing one are not exported.
        For X = 0 To Me.lstbxBooks.Items.Count - 1
            Me.lstbxBooks.SelectedIndex = X 'on the fly event will grab the ID from highlighted entry
            actuallyExportABook()
        Next X

        flMinimizeReason = 0
        NotifyIcon1.ContextMenu = ContextMenu1
        NotifyIcon1.Visible = False
        Me.Visible = True
        Exit Sub
' Errors end the run quietly, with only the window and the tray icon restored.
DownTheRoad:
        flMinimizeReason = 0
        NotifyIcon1.ContextMenu = ContextMenu1
        NotifyIcon1.Visible = False
        Me.Visible = True
    End Sub
    ''' <summary>
    ''' Exports only the currently selected book.
    ''' </summary>
    Sub mnuExportABook_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExportABook.Click
        actuallyExportABook()
    End Sub
End Class
