' Imports exported books into the open library database, and opens or copies library files, using
' ADODB recordsets and common file dialogs from menu handlers. The folder and single-file import
' handlers pick the files and check the shareware and size limits. They then call ImportABook,
' which copies one book's row, chapters, pages and categories from an export file into the library
' under a new BookID. ImportABook closes every recordset and connection it opened on the library
' before OpenDorberexLibrary reopens the file, and then the pickers and the current book are
' reloaded. The open and save handlers follow the same order: flush, change
' DorberexGlobals.strLibraryPath, reopen, then reload the pickers.
Imports System.IO
Imports ADODB
Partial Friend Class frmDorberexLibrary
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Key passed to modINI.WriteIni when the chosen library path is stored in the settings file.
	''' </summary>
	Private Const m_CryptoKey As String = "2wAtadOusIhTaeyr"
	
    ''' <summary>
    ''' An empty path makes this do nothing. Any runtime error jumps to CorruptError, which closes
    ''' whatever is open, shows a message and ends the program, so a half-finished import is never
    ''' followed by a reload.
    ''' </summary>
    Private Sub ImportABook(ByVal strTempFileName As String)
        On Error GoTo CorruptError
        Dim blnContinue As Boolean
        Dim cnnNewImportedBook As Connection
        Dim dblFriendCount As Double
        Dim dblFriend2 As Double
        Dim lngMaxPageNumber As Integer
        Dim lngMaxBookID As Integer
        Dim intCategoryID As Integer
        Dim intCategoryIndex As Short
        Dim rstNewImportedBook As Recordset
        Dim connBooksTbl As Recordset
        Dim connCategoriesTbl As Recordset
        Dim strPickedUpConnectionString As String
        Dim strTempConnectionString As String
        Dim strCategoryRecipient As String = ""
        If strTempFileName = "" Then Exit Sub

        'Get the current max book id
        Dim strNewBookID As String
        Dim strNewPageNumber As String
        ' The new BookID is one above the larger of the highest BookID in BooksTbl and in
        ' PagesTbl, so it also clears any page rows whose BookID is above every book row. Example:
        ' a BooksTbl maximum of 12 and a PagesTbl maximum of 14 give 15.
        lngMaxBookID = DorberexFunctions.GetMinMax("BookID", "BooksTbl", DorberexGlobals.strDorberexConnectionString, "TheMax")
        lngMaxPageNumber = DorberexFunctions.GetMinMax("BookID", "PagesTbl", DorberexGlobals.strDorberexConnectionString, "TheMax")
        If lngMaxPageNumber > lngMaxBookID Then
            lngMaxBookID = lngMaxPageNumber
        End If

        lngMaxBookID = lngMaxBookID + 1

        'Set temp database to a recordset
        cnnNewImportedBook = Nothing : rstNewImportedBook = Nothing
        ' The export file is opened with this connection string first. When GetRS gives Nothing, a
        ' second connection string is tried on the same file, and strTempConnectionString keeps
        ' whichever one was used for all later reads.
        strTempConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Jet OLEDB:Database Password = 6dcsV5RdNnGbAa5lhd;Data Source=" & strTempFileName & ";"
        connBooksTbl = DorberexFunctions.GetRS("SELECT * FROM BooksTbl", strTempConnectionString)
        If connBooksTbl Is Nothing Then
            strTempConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Jet OLEDB:Database Password = peregrin;Data Source=" & strTempFileName & ";"
            connBooksTbl = DorberexFunctions.GetRS("SELECT * FROM BooksTbl", strTempConnectionString)
        End If
        ' An export file must hold exactly one BooksTbl row; zero or several rows are treated as
        ' corrupt. If both connection attempts gave Nothing, reading RecordCount raises an error,
        ' which also lands in CorruptError.
        If connBooksTbl.RecordCount <> 1 Then GoTo CorruptError
        connBooksTbl.MoveFirst()

        'Get the Current Library connection string ready, and open the database.
        strPickedUpConnectionString = DorberexGlobals.strDorberexConnectionString
        cnnNewImportedBook = New Connection
        cnnNewImportedBook.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        ' The client-side cursor gives an accurate RecordCount on library recordsets, which the
        ' category name checks below depend on.
        cnnNewImportedBook.Open(strPickedUpConnectionString & "Mode=Read|Write", , , )

        rstNewImportedBook = New Recordset
        ' With batch-optimistic locking each AddNew stays local until UpdateBatch sends it.
        ' adMarshalModifiedOnly is set the same way on each recordset opened for copying.
        rstNewImportedBook.Open("SELECT * FROM BooksTbl", cnnNewImportedBook, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockBatchOptimistic, CommandTypeEnum.adCmdText)
        rstNewImportedBook.MarshalOptions = MarshalOptionsEnum.adMarshalModifiedOnly


        strCategoryRecipient = ""
        rstNewImportedBook.AddNew((System.Reflection.Missing.Value), System.Reflection.Missing.Value)
        ' Columns are copied by position, so BooksTbl in the export file and in the library must
        ' have the same column order and count. Column 0 gets the new BookID. Column 6 holds the
        ' book's category list as dot-separated export CategoryIDs, which is kept for the category
        ' step below.
        For dblFriendCount = 0 To connBooksTbl.Fields.Count - 1
            If dblFriendCount = 0 Then
                rstNewImportedBook.Fields(dblFriendCount).Value = lngMaxBookID
            Else
                If dblFriendCount = 6 Then
                    strCategoryRecipient = connBooksTbl.Fields(dblFriendCount).Value
                End If
                rstNewImportedBook.Fields(dblFriendCount).Value = connBooksTbl.Fields(dblFriendCount).Value
            End If
        Next dblFriendCount
        ' The single new book row is written here, before the form yields with DoEvents and the
        ' recordset is reused for chapters.
        rstNewImportedBook.UpdateBatch(AffectEnum.adAffectAll)

        System.Windows.Forms.Application.DoEvents()
        rstNewImportedBook.Close()
        connBooksTbl.Close()


        'Write the chapters table to the new connection
        connBooksTbl = DorberexFunctions.GetRS("SELECT * FROM ChapsTbl ORDER BY PageNum ASC", strTempConnectionString)

        If Not connBooksTbl Is Nothing Then
            strNewPageNumber = "SELECT * FROM ChapsTbl"
            rstNewImportedBook.Open(strNewPageNumber, cnnNewImportedBook, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockBatchOptimistic, CommandTypeEnum.adCmdText)
            rstNewImportedBook.MarshalOptions = MarshalOptionsEnum.adMarshalModifiedOnly

            If rstNewImportedBook.RecordCount > 0 Then rstNewImportedBook.MoveFirst()
            ' Each source row becomes a new library row. Field 0 is replaced by the new BookID,
            ' and every other field is copied by position while looping over the library table's
            ' field count. UpdateBatch runs after every row, and the source advances after each
            ' row except the last.
            For dblFriendCount = 0 To connBooksTbl.RecordCount - 1
                rstNewImportedBook.AddNew((System.Reflection.Missing.Value), System.Reflection.Missing.Value)
                For dblFriend2 = 0 To rstNewImportedBook.Fields.Count - 1
                    If dblFriend2 = 0 Then
                        rstNewImportedBook.Fields(dblFriend2).Value = lngMaxBookID
                    Else
                        rstNewImportedBook.Fields(dblFriend2).Value = connBooksTbl.Fields(dblFriend2).Value
                    End If
                Next dblFriend2
                rstNewImportedBook.UpdateBatch(AffectEnum.adAffectAll)
                If dblFriendCount <> (connBooksTbl.RecordCount - 1) Then connBooksTbl.MoveNext()
            Next dblFriendCount
        End If
        System.Windows.Forms.Application.DoEvents()
        ' State is tested because, if the chapter step was skipped, the recordset is still closed
        ' from the book step.
        If rstNewImportedBook.State And ADODB.ObjectStateEnum.adStateOpen Then rstNewImportedBook.Close()

        If Not connBooksTbl Is Nothing Then connBooksTbl.Close()

        'Write the pages table to the new connection
        connBooksTbl = DorberexFunctions.GetRS("SELECT * FROM PagesTbl ORDER BY PageNumber ASC", strTempConnectionString)

        ' Pages are copied the same way as chapters, ordered by PageNumber. This step has no
        ' Nothing check, so an export whose pages cannot be read ends in CorruptError.
        strNewPageNumber = "SELECT * FROM PagesTbl"
        rstNewImportedBook.Open(strNewPageNumber, cnnNewImportedBook, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockBatchOptimistic, CommandTypeEnum.adCmdText)
        rstNewImportedBook.MarshalOptions = MarshalOptionsEnum.adMarshalModifiedOnly

        If rstNewImportedBook.RecordCount > 0 Then rstNewImportedBook.MoveFirst()
        For dblFriendCount = 0 To connBooksTbl.RecordCount - 1
            rstNewImportedBook.AddNew((System.Reflection.Missing.Value), System.Reflection.Missing.Value)
            For dblFriend2 = 0 To rstNewImportedBook.Fields.Count - 1
                If dblFriend2 = 0 Then
                    rstNewImportedBook.Fields(dblFriend2).Value = lngMaxBookID
                Else
                    rstNewImportedBook.Fields(dblFriend2).Value = connBooksTbl.Fields(dblFriend2).Value
                End If
            Next dblFriend2
            rstNewImportedBook.UpdateBatch(AffectEnum.adAffectAll)
            If dblFriendCount <> (connBooksTbl.RecordCount - 1) Then connBooksTbl.MoveNext()
        Next dblFriendCount
        System.Windows.Forms.Application.DoEvents()
        rstNewImportedBook.Close()
        connBooksTbl.Close()
        strNewBookID = ""

        ' A category string of exactly "1" skips the whole category step. Any other string is
        ' split on dots, so "3.7" becomes IDs 3 and 7.
        If strCategoryRecipient <> "1" Then 'Great; now, cast to categories
            ' Categories created here get IDs that start one above the library's current highest
            ' CategoryID and rise by one for each insert.
            intCategoryID = DorberexFunctions.GetMinMax("CategoryID", "CategoriesTbl", DorberexGlobals.strDorberexConnectionString, "TheMax") + 1
            Dim strExportCategoryIDs() As String = Split(strCategoryRecipient, ".")
            Dim blnNumericCategoryIDs As Boolean = True
            Dim intParsedCategoryID As Integer
            ' Each part is normalised through Integer.TryParse, so " 7" or "07" becomes "7". One
            ' non-numeric part, including an empty one from a doubled or trailing dot, turns off
            ' the whole category import, and the book keeps the category string copied from the
            ' export file.
            For intCategoryIndex = 0 To UBound(strExportCategoryIDs)
                If Integer.TryParse(strExportCategoryIDs(intCategoryIndex), intParsedCategoryID) Then
                    strExportCategoryIDs(intCategoryIndex) = CStr(intParsedCategoryID)
                Else
                    blnNumericCategoryIDs = False
                End If
            Next intCategoryIndex
            If blnNumericCategoryIDs Then
                ' Only the export categories named in the book's list are read, with the checked
                ' IDs joined by commas inside the IN clause.
                connCategoriesTbl = DorberexFunctions.GetRS("SELECT * FROM CategoriesTbl WHERE CategoryID IN(" & Join(strExportCategoryIDs, ",") & ")", strTempConnectionString)
            Else
                connCategoriesTbl = Nothing
            End If
            If Not connCategoriesTbl Is Nothing Then
                If connCategoriesTbl.RecordCount > 0 Then connCategoriesTbl.MoveFirst()

                strNewPageNumber = "SELECT * FROM CategoriesTbl"
                rstNewImportedBook.Open(strNewPageNumber, cnnNewImportedBook, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockBatchOptimistic, CommandTypeEnum.adCmdText)
                rstNewImportedBook.MarshalOptions = MarshalOptionsEnum.adMarshalModifiedOnly

                ' Categories are matched by name, not by ID. For each exported category, the
                ' library table is filtered on its name with single quotes doubled for the filter
                ' syntax. If no row matches, the name is inserted with the next free ID, with
                ' double quotes doubled for the SQL literal.
                For intCategoryIndex = 0 To connCategoriesTbl.RecordCount - 1
                    rstNewImportedBook.Filter = "CategoryName = '" & Replace(connCategoriesTbl.Fields("CategoryName").Value & "", "'", "''") & "'"
                    If rstNewImportedBook.RecordCount < 1 Then
                        cnnNewImportedBook.Execute("INSERT INTO CategoriesTbl (CategoryID, CategoryName) VALUES (" & CStr(intCategoryID) & ", """ & Replace(connCategoriesTbl.Fields("CategoryName").Value & "", """", """""") & """)")

                        strNewBookID = CStr(intCategoryID) & "." & strNewBookID
                        intCategoryID = (intCategoryID + 1)
                    End If
                    connCategoriesTbl.MoveNext()
                Next intCategoryIndex
                System.Windows.Forms.Application.DoEvents()
                ' The library table is requeried and then reopened so the rows just inserted are
                ' visible to the name filter in the mapping pass. The source is rewound first so
                ' that pass starts at its first category.
                rstNewImportedBook.Requery()
                System.Windows.Forms.Application.DoEvents()

                If connCategoriesTbl.RecordCount > 0 Then connCategoriesTbl.MoveFirst()
                If rstNewImportedBook.State And ADODB.ObjectStateEnum.adStateOpen Then rstNewImportedBook.Close()
                rstNewImportedBook.Open(strNewPageNumber, cnnNewImportedBook, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockBatchOptimistic, CommandTypeEnum.adCmdText)
                ' The mapping works on a copy: positions are found by comparing export IDs in the
                ' original list, and the library IDs are written into the copy. An ID whose name
                ' is not found keeps its export value. Example: the list is "3.7", export 3 is
                ' "Poetry" and 7 is "Travel". The library already has Poetry as 2, and its highest
                ' ID was 9, so Travel was inserted as 10 and the list becomes "2.10".
                Dim strMappedCategoryIDs() As String = CType(strExportCategoryIDs.Clone(), String())
                Dim intListIndex As Integer
                For intCategoryIndex = 0 To connCategoriesTbl.RecordCount - 1
                    rstNewImportedBook.Filter = "CategoryName = '" & Replace(connCategoriesTbl.Fields("CategoryName").Value & "", "'", "''") & "'"
                    If rstNewImportedBook.RecordCount > 0 Then
                        rstNewImportedBook.MoveFirst()
                        For intListIndex = 0 To UBound(strExportCategoryIDs)
                            If strExportCategoryIDs(intListIndex) = CStr(connCategoriesTbl.Fields("CategoryID").Value) Then
                                strMappedCategoryIDs(intListIndex) = rstNewImportedBook.Fields("CategoryID").Value
                            End If
                        Next intListIndex
                    End If
                    connCategoriesTbl.MoveNext()
                Next intCategoryIndex
                strExportCategoryIDs = strMappedCategoryIDs
                System.Windows.Forms.Application.DoEvents()
                ' The mapped library IDs are joined back with dots, in the same order as the
                ' export list.
                strNewBookID = Join(strExportCategoryIDs, ".")

                If rstNewImportedBook.State And ADODB.ObjectStateEnum.adStateOpen Then rstNewImportedBook.Close()
                ' The new book row's category string is rewritten with the library IDs.
                ' Recordset.Open runs the UPDATE as a command, and the State check after it closes
                ' the recordset only if it was left open.
                rstNewImportedBook.Open("UPDATE BooksTbl SET BookCategory = """ & strNewBookID & """ WHERE BookID = " & CStr(lngMaxBookID), cnnNewImportedBook, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockBatchOptimistic, CommandTypeEnum.adCmdText)
                If rstNewImportedBook.State And ADODB.ObjectStateEnum.adStateOpen Then rstNewImportedBook.Close()

                'Append links into BooksCategoriesTbl
                strNewPageNumber = "SELECT * FROM BooksCategoriesTbl"
                rstNewImportedBook.Open(strNewPageNumber, cnnNewImportedBook, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockBatchOptimistic, CommandTypeEnum.adCmdText)
                rstNewImportedBook.MarshalOptions = MarshalOptionsEnum.adMarshalModifiedOnly
                If rstNewImportedBook.RecordCount > 0 Then rstNewImportedBook.MoveFirst()
                If rstNewImportedBook.State And ADODB.ObjectStateEnum.adStateOpen Then rstNewImportedBook.Close()
                ' One link row is added per category ID, all pointing at the new BookID; an ID
                ' listed twice gets one.
                For intCategoryIndex = 0 To UBound(strExportCategoryIDs)
                    ' IndexOf returns the first position of a value, so the insert runs only at an
                    ' ID's first occurrence in the list.
                    If Array.IndexOf(strExportCategoryIDs, strExportCategoryIDs(intCategoryIndex)) = intCategoryIndex Then rstNewImportedBook.Open("INSERT INTO BooksCategoriesTbl (BookID, CategoryID) VALUES (" & CStr(lngMaxBookID) & ", " & strExportCategoryIDs(intCategoryIndex) & ")", cnnNewImportedBook, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockBatchOptimistic, CommandTypeEnum.adCmdText)
                    If rstNewImportedBook.State And ADODB.ObjectStateEnum.adStateOpen Then rstNewImportedBook.Close()
                Next intCategoryIndex
            End If
        End If


        If Not (connCategoriesTbl Is Nothing) Then
            If (connCategoriesTbl.State And ADODB.ObjectStateEnum.adStateOpen) Then connCategoriesTbl.Close()
            connCategoriesTbl = Nothing
        End If

        ' Everything opened on the library is closed before OpenDorberexLibrary reopens the same
        ' file.
        If Not (connBooksTbl Is Nothing) Then
            If (connBooksTbl.State And ADODB.ObjectStateEnum.adStateOpen) Then connBooksTbl.Close()
            connBooksTbl = Nothing
            GC.Collect()
        End If

        If Not (rstNewImportedBook Is Nothing) Then
            If (rstNewImportedBook.State And ADODB.ObjectStateEnum.adStateOpen) Then rstNewImportedBook.Close()
            rstNewImportedBook = Nothing
            GC.Collect()
        End If

        If Not (cnnNewImportedBook Is Nothing) Then
            If (cnnNewImportedBook.State And ADODB.ObjectStateEnum.adStateOpen) Then cnnNewImportedBook.Close()
            cnnNewImportedBook = Nothing
            GC.Collect()
        End If


        ' Reopening the library reloads the main form's data from the file that now holds the
        ' imported book. If the reopen fails, a message is shown and control falls into
        ' CorruptError, which ends the program.
        DorberexGlobals.blnContinue = DorberexFunctions.OpenDorberexLibrary(True, False, False)
        If Not DorberexGlobals.blnContinue Then
            MsgBox("There was an error re-starting the Library file, please try again.")
            GoTo CorruptError
        End If

        ' The pickers are rebuilt so that categories added during the import appear in them.
        blnContinue = DorberexFunctions.GatherCategories(cbCategoryPicker, False)
        blnContinue = DorberexFunctions.GatherAuthors(cbAuthorPicker)
        System.Windows.Forms.Application.DoEvents()

        ' Panel visibility follows the stored settings, which are compared as the literal strings
        ' "False" and "True".
        If DorberexGlobals.pulledShowComment = "False" Then
            fraCommentContainer.Visible = False
        Else
            fraCommentContainer.Visible = True
        End If
        fraPreview.Visible = False
        fraMetaData.Visible = False
        If DorberexGlobals.pulledShowRightPanel = "True" Then
            Call viewerPanelviewRoutines(0)
        End If

        ' When the list has books, the selected entry becomes the current book and is loaded. This
        ' needs a selected item, because Items(-1) would raise an error.
        If Not (lstbxBooks.Items.Count = 0) Then
            DorberexGlobals.lngCurrentBookID = CType(lstbxBooks.Items(lstbxBooks.SelectedIndex), BookListItem).BookID
            DorberexGlobals.lngCurrentBook_IDAmongViewers = DorberexGlobals.lngCurrentBookID
            DorberexFunctions.GetABook(DorberexGlobals.lngCurrentBookID)
        End If
        Refresh()
        System.Windows.Forms.Application.DoEvents()
        Exit Sub
' The cleanup matches the success path. The message then points to the compact and repair utility,
' and End stops the whole application instead of returning to the form.
CorruptError:
        Err.Clear()

        If Not (connCategoriesTbl Is Nothing) Then
            If (connCategoriesTbl.State And ADODB.ObjectStateEnum.adStateOpen) Then connCategoriesTbl.Close()
            connCategoriesTbl = Nothing
        End If

        If Not (connBooksTbl Is Nothing) Then
            If (connBooksTbl.State And ADODB.ObjectStateEnum.adStateOpen) Then connBooksTbl.Close()
            connBooksTbl = Nothing
            GC.Collect()
        End If

        If Not (rstNewImportedBook Is Nothing) Then
            If (rstNewImportedBook.State And ADODB.ObjectStateEnum.adStateOpen) Then rstNewImportedBook.Close()
            rstNewImportedBook = Nothing
            GC.Collect()
        End If

        If Not (cnnNewImportedBook Is Nothing) Then
            If (cnnNewImportedBook.State And ADODB.ObjectStateEnum.adStateOpen) Then cnnNewImportedBook.Close()
            cnnNewImportedBook = Nothing
            GC.Collect()
        End If
        MsgBox("There was an error importing your book." & vbCrLf & "It is recommended that you run the 'Compact and Repair Library' utility found under the Utilities menu, as soon as you can, to prevent data corruption. ..." & Environment.NewLine & "and then try again.")
        End
    End Sub

    ''' <summary>
    ''' Imports every *.rre file in the top level of a chosen folder, one at a time, while the form
    ''' is hidden behind the tray icon. The shareware check lets the import go ahead only while the
    ''' book count is five or fewer.
    ''' </summary>
    Public Sub mnuImportFolderOfBooks_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuImportFolderOfBooks.Click
        If DorberexGlobals.blnSharewareOnly Then
            If DorberexFunctions.GetCount("BooksTbl", "", "") > 5 Then
                MsgBox("Shareware version limited to five books")
                Exit Sub
            End If
        End If
        Dim strImportThisFolder As String = ChooseFromDirectory()
        If strImportThisFolder = "" Then Exit Sub
        Dim strImportThisFile_fullFilePath As String
        Dim strMAXName As String = "*.rre"
        Dim fiCheckFileSize As IO.FileInfo
        For Each strImportThisFile_fullFilePath In My.Computer.FileSystem.GetFiles(strImportThisFolder, FileIO.SearchOption.SearchTopLevelOnly, strMAXName)
            ' The form is hidden only before the first file; later passes find it already
            ' invisible. The tray icon has no context menu during the import.
            If Me.Visible Then
                DorberexGlobals.flMinimizeReason = 1
                NotifyIcon1.ContextMenu = Nothing
                NotifyIcon1.Visible = True
                Me.Visible = False
                System.Windows.Forms.Application.DoEvents()
            End If

            ' The library size is checked before every file, in units of 1048576 bytes. A library
            ' of 2,050,000,000 bytes is about 1955 units, so the loop stops and the form is
            ' restored. Files already imported stay in the library.
            fiCheckFileSize = My.Computer.FileSystem.GetFileInfo(DorberexGlobals.strLibraryPath)
            If (CDbl((fiCheckFileSize.Length / 1048576)) > 1950) Then
                MsgBox("Libraries may not exceed 2 gigabytes." & vbNewLine & "This one is getting very close." & vbNewLine & "It is recommended that you start a new library file which can be done from the File menu in the main program window.", MsgBoxStyle.Exclamation, "Maximum Library size has been reached.")
                System.Windows.Forms.Application.DoEvents()
                DorberexGlobals.flMinimizeReason = 0
                NotifyIcon1.ContextMenu = ContextMenu1
                NotifyIcon1.Visible = False
                Me.Visible = True
                System.Windows.Forms.Application.DoEvents()
                Exit Sub
            End If

            ' NotifyIcon.Text accepts at most 63 characters, so the text is cut to that length.
            ' The substring keeps the leading folder separator, as in "Importing \Book.rre".
            NotifyIcon1.Text = Mid("Importing " & strImportThisFile_fullFilePath.Substring(strImportThisFile_fullFilePath.LastIndexOf(IO.Path.DirectorySeparatorChar)), 1, 63)
            ' ImportABook shows its own error and ends the program on failure, so this loop has no
            ' error handling of its own.
            ImportABook(strImportThisFile_fullFilePath)
            System.Windows.Forms.Application.DoEvents()
        Next

        ' After the last file, the tray icon is hidden, its menu is restored and the form is shown
        ' again.
        System.Windows.Forms.Application.DoEvents()
        DorberexGlobals.flMinimizeReason = 0
        NotifyIcon1.ContextMenu = ContextMenu1
        NotifyIcon1.Visible = False
        Me.Visible = True


    End Sub

    ''' <summary>
    ''' A save dialog stands in for a folder picker: the user opens a folder and accepts the
    ''' placeholder file name, and the folder part of the full path is returned. Example: accepting
    ''' in C:\Books gives "C:\Books\Just open the folder you want to use.", and the function returns
    ''' "C:\Books".
    ''' </summary>
    Public Function ChooseFromDirectory() As String
        On Error GoTo ChooseFolderFailed
        ' When the Exports folder exists, the dialog starts there if no export location was saved,
        ' or at the saved location if it still exists, or otherwise at the documents path. When
        ' Exports is missing, it starts at the documents path.
        If Directory.Exists(DorberexGlobals.sUserDocPath & "\My eBooks\Exports") Then
            If DorberexGlobals.pulledLastTextExportLocation = "" Then
                comdiagTextExportsSave.InitialDirectory = DorberexGlobals.sUserDocPath & "\My eBooks\Exports\"
            Else
                If Directory.Exists(DorberexGlobals.pulledLastTextExportLocation) Then
                    comdiagTextExportsSave.InitialDirectory = DorberexGlobals.pulledLastTextExportLocation
                Else
                    comdiagTextExportsSave.InitialDirectory = DorberexGlobals.sUserDocPath
                End If
            End If
        Else
            comdiagTextExportsSave.InitialDirectory = DorberexGlobals.sUserDocPath
        End If
        comdiagTextExportsSave.Title = "Please choose a folder to get your files from."
        comdiagTextExportsSave.Filter = "Retro reader export files|*.rre"
        ' The placeholder name contains no folder separator. If the dialog is cancelled the name is
        ' unchanged, InStrRev returns 0, and Left with -1 raises an error that the handler turns
        ' into "".
        comdiagTextExportsSave.FileName = "Just open the folder you want to use."
        comdiagTextExportsSave.ShowDialog()

        ' A trailing backslash is removed first, so the last separator found below is the one
        ' before the final name.
        If Strings.Right(comdiagTextExportsSave.FileName, 1) = "\" Then
            comdiagTextExportsSave.FileName = Strings.Left(comdiagTextExportsSave.FileName, Len(comdiagTextExportsSave.FileName) - 1)
        End If

        ' Left keeps everything before the last separator, which drops the placeholder file name.
        comdiagTextExportsSave.FileName = Strings.Left(comdiagTextExportsSave.FileName, InStrRev(comdiagTextExportsSave.FileName, IO.Path.DirectorySeparatorChar) - 1)

        Return comdiagTextExportsSave.FileName
ChooseFolderFailed:
        Return ""
    End Function


	''' <summary>
	''' The shareware limit and a size check at 1900 units, lower than the 1950 used by the folder
	''' import, come first. When the program was started with a command switch of type "export", the
	''' switch's path is imported without a dialog, and the flag is cleared so later menu clicks use
	''' the dialog.
	''' </summary>
	Public Sub mnuImportABook_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuImportABook.Click
        Dim strTempFileName As String
        If DorberexGlobals.blnSharewareOnly Then
            If DorberexFunctions.GetCount("BooksTbl", "", "") > 5 Then
                MsgBox("Shareware version limited to five books")
                Exit Sub
            End If
        End If

        Dim fiCheckFileSize As IO.FileInfo = My.Computer.FileSystem.GetFileInfo(DorberexGlobals.strLibraryPath)
        If (CDbl((fiCheckFileSize.Length / 1048576)) > 1900) Then
            MsgBox("Libraries may not exceed 2 gigabytes." & vbNewLine & "This one is getting very close." & vbNewLine & "It is recommended that you start a new library file which can be done from the File menu in the main program window.", MsgBoxStyle.Exclamation, "Maximum Library size has been reached.")
            System.Windows.Forms.Application.DoEvents()
            Exit Sub
        End If

        If DorberexGlobals.blnByCommandSwitch And DorberexGlobals.strCmdSwtchTpe = "export" Then
            Me.Hide()
            strTempFileName = DorberexGlobals.strCmdSwtch
            DorberexGlobals.blnByCommandSwitch = False
        Else
            strTempFileName = GetFileToImport()
        End If
        ' The form is shown again on every exit from here on, including after a command-switch
        ' import that hid it.
        If strTempFileName = "" Then
            Me.Show()
            Exit Sub
        End If
        ImportABook(strTempFileName)
        Me.Show()
    End Sub
	
	''' <summary>
	''' Hides the form to the tray icon and sets flMinimizeReason to 0, the same value the import
	''' paths restore when they finish.
	''' </summary>
	Public Sub mnuMinimize_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuMinimize.Click
		DorberexGlobals.flMinimizeReason = 0
        NotifyIcon1.Visible = True
        Me.Visible = False
	End Sub
	
	''' <summary>
	''' Both library dialogs get the same caption, starting location and filter, and the chosen name
	''' is copied into the save dialog so both dialogs agree later. Returns "" on cancel, on an
	''' empty name or on any error.
	''' </summary>
	Private Function GetLibraryToOpen() As String
		
		On Error GoTo openErr

        comdiagLibrariesOpen.Title = "Locate the Retro Reader Library file you would like to open"
        comdiagLibrariesSave.Title = "Locate the Retro Reader Library file you would like to open"

		' The current library's full file path, not just its folder, is given as the starting
		' location.
		comdiagLibrariesOpen.InitialDirectory = DorberexGlobals.strLibraryPath
		comdiagLibrariesSave.InitialDirectory = DorberexGlobals.strLibraryPath
		comdiagLibrariesOpen.Filter = "Retro Reader Library files| *.rrl"
		comdiagLibrariesSave.Filter = "Retro Reader Library files| *.rrl"
		
		If comdiagLibrariesOpen.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then
			GetLibraryToOpen = ""
			Exit Function
		End If
		comdiagLibrariesSave.FileName = comdiagLibrariesOpen.FileName
        If Not (comdiagLibrariesOpen.FileName = "") Then
            ' get fill path
            GetLibraryToOpen = comdiagLibrariesOpen.FileName
        Else
            GetLibraryToOpen = ""
        End If
        Exit Function
openErr:
        Err.Clear()
		GetLibraryToOpen = ""
		
	End Function
	
	''' <summary>
	''' The old library is flushed through FlushTwice before the global path and connection string
	''' switch to the chosen file. If opening fails, the default library under the documents folder
	''' is reopened and the handler stops without saving the path. On success, the path is written
	''' to the settings file with m_CryptoKey passed to WriteIni.
	''' </summary>
	Public Sub mnuOpenLibraryFile_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOpenLibraryFile.Click
		Dim blnResult As Boolean
		DorberexGlobals.strProposedLibraryPath = GetLibraryToOpen()

		If DorberexGlobals.strProposedLibraryPath = "" Then
			Exit Sub
		End If

		Call DorberexFunctions.FlushTwice()

		DorberexGlobals.strLibraryPath = DorberexGlobals.strProposedLibraryPath
		'This connects, and if associated files are missing, alerts the user, and DIMs
		DorberexGlobals.strDorberexConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Jet OLEDB:Database Password = 6dcsV5RdNnGbAa5lhd;Data Source=" & DorberexGlobals.strLibraryPath & ";"

		DorberexGlobals.blnContinue = DorberexFunctions.OpenDorberexLibrary(True, False, False)
		If Not DorberexGlobals.blnContinue Then
			DorberexGlobals.strLibraryPath = DorberexGlobals.sUserDocPath & "\My eBooks\Libraries\Library.rrl"
			DorberexGlobals.blnContinue = DorberexFunctions.OpenDorberexLibrary(True, False, False)
			Exit Sub
		Else
			blnResult = modINI.WriteIni(DorberexGlobals.sApplicationDataPath & DorberexGlobals.sIniPath, "Settings", "UserSetting00", DorberexGlobals.strLibraryPath, m_CryptoKey)
		End If
		
		blnResult = DorberexFunctions.GatherCategories(cbCategoryPicker, False)
		blnResult = DorberexFunctions.GatherAuthors(cbAuthorPicker)
		System.Windows.Forms.Application.DoEvents()

		If Not (lstbxBooks.Items.Count = 0) Then
			DorberexGlobals.lngCurrentBookID = CType(lstbxBooks.Items(lstbxBooks.SelectedIndex), BookListItem).BookID
			DorberexGlobals.lngCurrentBook_IDAmongViewers = DorberexGlobals.lngCurrentBookID
			DorberexFunctions.GetABook(DorberexGlobals.lngCurrentBookID)
		End If
        Refresh()

        ' A shareware copy refuses libraries with more than six books. After the message, the
        ' handler calls itself to prompt for another library.
        If lstbxBooks.Items.Count > 6 And DorberexGlobals.blnSharewareOnly Then
            MsgBox("I'm sorry." & Environment.NewLine & "Only libraries containing six books or less can be opened with the shareware version." & Environment.NewLine & "It looks like you are really enjoying the software." & Environment.NewLine & "You should purchase software that you really use and enjoy." & Environment.NewLine & "Thanks.")
            mnuOpenLibraryFile_Click(mnuOpenLibraryFile, New System.EventArgs())
        End If
    End Sub
	
	''' <summary>
	''' Save-as: after flushing, the current library file is copied to the chosen path, and work
	''' continues on the copy. If opening the copy fails, the default library is reopened, as in the
	''' open handler.
	''' </summary>
	Public Sub mnuSaveALibrary_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSaveALibrary.Click
		Dim blnResult As Boolean
		DorberexGlobals.strProposedLibraryPath = GetNameForLibrary("Save the current Retro Reader Library as ...")
		If DorberexGlobals.strProposedLibraryPath = "" Then
			Exit Sub
		End If

        Call DorberexFunctions.FlushTwice()

        ' File.Copy overwrites an existing target file, which the save dialog has confirmed. After
        ' the copy, work continues on the new file.
        File.Copy(DorberexGlobals.strLibraryPath, DorberexGlobals.strProposedLibraryPath, True)
		DorberexGlobals.strLibraryPath = DorberexGlobals.strProposedLibraryPath
		'This connects, and if associated files are missing, alerts the user, and DIMs
		DorberexGlobals.blnContinue = DorberexFunctions.OpenDorberexLibrary(True, False, False)
		If Not DorberexGlobals.blnContinue Then
            DorberexGlobals.strLibraryPath = DorberexGlobals.sUserDocPath & "\My eBooks\Libraries\Library.rrl"
            DorberexGlobals.blnContinue = DorberexFunctions.OpenDorberexLibrary(True, False, False)
			Exit Sub
		End If
        blnResult = DorberexFunctions.GatherCategories(cbCategoryPicker, False)
        blnResult = DorberexFunctions.GatherAuthors(cbAuthorPicker)
        System.Windows.Forms.Application.DoEvents()

        If Not (lstbxBooks.Items.Count = 0) Then
			DorberexGlobals.lngCurrentBookID = CType(lstbxBooks.Items(lstbxBooks.SelectedIndex), BookListItem).BookID
			DorberexGlobals.lngCurrentBook_IDAmongViewers = DorberexGlobals.lngCurrentBookID
			DorberexFunctions.GetABook(DorberexGlobals.lngCurrentBookID)
		End If
		Refresh()
	End Sub
	
	''' <summary>
	''' Shows the save dialog with the given caption and returns the chosen path, copying it into
	''' the open dialog as well. Returns "" on cancel, on an empty name or on any error; the ByRef
	''' title is only read.
	''' </summary>
	Private Function GetNameForLibrary(ByRef strdiagTitle As String) As String
		
		On Error GoTo libErr

        'Give the dialog a caption and prepare to Get something

        comdiagLibrariesOpen.Title = strdiagTitle
		comdiagLibrariesSave.Title = strdiagTitle

		comdiagLibrariesOpen.InitialDirectory = DorberexGlobals.strLibraryPath
		comdiagLibrariesSave.InitialDirectory = DorberexGlobals.strLibraryPath
        comdiagLibrariesOpen.Filter = "Retro Reader Library files| *.rrl"
        comdiagLibrariesSave.Filter = "Retro Reader Library files| *.rrl"

        If comdiagLibrariesSave.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then
            GetNameForLibrary = ""
            Exit Function
        End If

		comdiagLibrariesOpen.FileName = comdiagLibrariesSave.FileName
        If Not (comdiagLibrariesOpen.FileName = "") Then
            ' get fill path
            GetNameForLibrary = comdiagLibrariesOpen.FileName
        Else
            GetNameForLibrary = ""
        End If
        Exit Function

libErr:
        Err.Clear()
        GetNameForLibrary = ""

    End Function
End Class
