' Manages the library's categories and which of them each book belongs to, writing every change
' straight to the database through ADO and then rebuilding the window from the recordsets. A
' book's categories are kept twice: as a dot-separated ID string in BooksTbl.BookCategory, such as
' "1.4.7", and as one BooksCategoriesTbl row per ID, so assign, unassign and delete rewrite both.
' Choosing a book fills the assigned list and strips those entries from the category combo. New
' and Edit open a name frame whose OK and Cancel go through cmdCategoryMaintenance_Click, while a
' timer enables OK as the name is typed. RebuildEverything runs after each change and reselects
' the previous book, which in turn refreshes the assigned list.
Imports System.Math
Partial Friend Class frmOrganize
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Holds "New" or "Edit" while the name frame is open and "" otherwise; the OK handler and the
    ''' timer branch on it.
    ''' </summary>
    Dim strTypeOfMaintenance As String
    Dim lngTempBookID As Integer
    ''' <summary>
    ''' Name the category had when Edit was pressed; the timer keeps OK disabled until the typed
    ''' name differs from it.
    ''' </summary>
    Dim strOldCategoryName As String
    ''' <summary>
    ''' Recordset reused by every database step on this form; action statements are run through its
    ''' Open, and FormClosing closes it if it is still open.
    ''' </summary>
    Public rsCategoryMaintenance As ADODB.Recordset
    Public strCategoryMaintenance As String
    ''' <summary>
    ''' ID of the category under edit, excluded from the duplicate-name check and used in the
    ''' UPDATE's WHERE clause.
    ''' </summary>
    Public lngOldCategoryID As Integer
    ''' <summary>
    ''' ID of the category most recently appended by ActuallyAssign.
    ''' </summary>
    Public mylngTempCategory As Integer
    ''' <summary>
    ''' Book ID that was current in the viewers when the form loaded, used to reselect that book
    ''' after the first rebuild.
    ''' </summary>
    Public gotTheirCurrent As Integer
    ''' <summary>
    ''' When True, lstbxBooks_SelectedIndexChanged returns at once, so other code can change the
    ''' selection without reloading the book.
    ''' </summary>
    Public blnSkipClick As Boolean
    Private blnLoading As Boolean

    ''' <summary>
    ''' OK and Cancel of the category name frame share this handler and are told apart by control
    ''' name. OK acts on strTypeOfMaintenance, which case 1 or 2 of cmdOrganize_Click sets before
    ''' showing the frame.
    ''' </summary>
    Private Sub cmdCategoryMaintenance_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _cmdCategoryMaintenance_1.Click, _cmdCategoryMaintenance_0.Click
        Dim blnSuccess As Boolean
        Dim intRecords As Integer
        Select Case CType(eventSender, System.Windows.Forms.Control).Name
            Case "_cmdCategoryMaintenance_0"
                'Okay Button
                Select Case strTypeOfMaintenance
                    ' Adds a row only if the cleaned name is neither empty nor already in
                    ' CategoriesTbl; each Exit Sub leaves the frame open in New mode so the user
                    ' can retype.
                    Case "New"
                        'get the recordset of CategoriesTbl
                        If replaceThese(tbCategoryMaintenance.Text, genreplaceChars, "", True, 1, True, "", True) <> "" Then
                            rsCategoryMaintenance = New ADODB.Recordset
                            strCategoryMaintenance = "SELECT * FROM CategoriesTbl"
                            ' Cursor type 2 is adOpenDynamic and lock type 4 is
                            ' adLockBatchOptimistic, which is why the new row is written with
                            ' UpdateBatch below.
                            rsCategoryMaintenance.Open(strCategoryMaintenance, strDorberexConnectionString, 2, 4)
                            ' The count uses the same replaceThese cleaning that AddNew stores, so
                            ' a name that differs only in removed characters counts as a
                            ' duplicate.
                            intRecords = GetCount("CategoriesTbl", "Where CategoryName='" & replaceThese(tbCategoryMaintenance.Text, genreplaceChars, "", True, 1, True, "", True) & "'", "")
                            If intRecords > 0 Then
                                rsCategoryMaintenance.Close()
                                MsgBox("Category already exists")
                                Exit Sub
                            End If
                            'update it
                            rsCategoryMaintenance.AddNew()
                            rsCategoryMaintenance.Fields("CategoryName").Value = replaceThese(tbCategoryMaintenance.Text, genreplaceChars, "", True, 1, True, "", True)
                            ' 3 is adAffectAll, sending every pending change in the batch, here
                            ' the single added row.
                            rsCategoryMaintenance.UpdateBatch(3)
                            System.Windows.Forms.Application.DoEvents()
                            'Close it
                            rsCategoryMaintenance.Close()
                            rsCategoryMaintenance = Nothing
                            GC.Collect()
                            ' Rebuilding reloads the category combo and the book list, so the new
                            ' category appears in cbAvailableCategories.
                            System.Windows.Forms.Application.DoEvents()
                            'now get the new category and display it in cbAvailableCategories
                            blnSuccess = RebuildEverything()
                            System.Windows.Forms.Application.DoEvents()
                            tbCategoryMaintenance.Text = ""
                            fraCategoryMaintenance.Visible = False
                        Else
                            MsgBox("A category requires a Name")
                            Exit Sub
                        End If
                    ' Renames an existing category; lngOldCategoryID and strOldCategoryName were
                    ' set when Edit was pressed, and General (ID 1) never reaches this branch.
                    Case "Edit"
                        'Get recordset of Category Tbl
                        If replaceThese(tbCategoryMaintenance.Text, genreplaceChars, "", True, 1, True, "", True) <> "" Then
                            ' The name is compared as the UPDATE below stores it, its quotes single.
                            Dim cmdSameName As New ADODB.Command
                            ' A parameterised command on the shared connection that skips the
                            ' edited row's own ID, so the category never clashes with its own
                            ' current name.
                            cmdSameName.ActiveConnection = cnDorberexLibrary
                            cmdSameName.CommandText = "SELECT CategoryID FROM CategoriesTbl WHERE CategoryName = ? AND CategoryID <> ?"
                            cmdSameName.Parameters.Append(cmdSameName.CreateParameter("CategoryName", ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, 255, Replace(Trim(MonkeyCull((tbCategoryMaintenance.Text), False, True)), "''", "'")))
                            cmdSameName.Parameters.Append(cmdSameName.CreateParameter("CategoryID", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , lngOldCategoryID))
                            rsCategoryMaintenance = New ADODB.Recordset
                            ' Cursor 3 is adOpenStatic and lock 1 is adLockReadOnly; a static
                            ' cursor reports a real RecordCount, which the check below depends on.
                            rsCategoryMaintenance.Open(cmdSameName, , 3, 1)
                            intRecords = rsCategoryMaintenance.RecordCount
                            rsCategoryMaintenance.Close()
                            If intRecords > 0 Then
                                MsgBox("Category already exists")
                                Exit Sub
                            End If
                            ' Executed through Recordset.Open; an UPDATE returns no rows, so the
                            ' recordset is simply dropped afterwards.
                            strCategoryMaintenance = "UPDATE CategoriesTbl SET CategoryName ='" & Trim(MonkeyCull((tbCategoryMaintenance.Text), False, True)) & "' WHERE CategoryID =" & CStr(lngOldCategoryID)
                            rsCategoryMaintenance = New ADODB.Recordset
                            rsCategoryMaintenance.Open(strCategoryMaintenance, strDorberexConnectionString, 2, 4)
                            System.Windows.Forms.Application.DoEvents()
                            'close it
                            rsCategoryMaintenance = Nothing
                            GC.Collect()
                            'now get the new category and display it in cbAvailableCategories
                            blnSuccess = RebuildEverything()
                            ' The combo and book list disabled for editing were already re-enabled
                            ' by NormalizeUI inside RebuildEverything, so only the frame is reset
                            ' here.
                            tbCategoryMaintenance.Text = ""
                            fraCategoryMaintenance.Visible = False
                        Else
                            MsgBox("A category requires a Name")
                        End If
                End Select
            Case "_cmdCategoryMaintenance_1"
                'Cancel button
                tbCategoryMaintenance.Text = ""
                fraCategoryMaintenance.Visible = False
                ' NormalizeUI re-enables the combo and book list that New and Edit disabled and
                ' resets the button states.
                blnSuccess = NormalizeUI()
        End Select
        ' Reached only by paths without Exit Sub, so a rejected New entry keeps its mode for
        ' another try.
        strTypeOfMaintenance = ""
    End Sub
    ''' <summary>
    ''' The unassign button works on the selected assigned category, so it is usable only while one
    ''' is selected.
    ''' </summary>
    Private Sub lstbxAssignedCategories_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstbxAssignedCategories.SelectedIndexChanged
        If lstbxAssignedCategories.SelectedIndex >= 0 Then
            _cmdOrganize_5.Enabled = True
        Else
            _cmdOrganize_5.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Removes the selected assigned category from the selected book, rewriting both the link rows
    ''' and the BookCategory string, then rebuilds the window. It needs a book selected in
    ''' lstbxBooks, whose item supplies the ID string.
    ''' </summary>
    Private Sub ActuallyUnassign()
        Dim BookID As Integer
        Dim CategoryID As String
        Dim Position As Short
        Dim UpdateString As String
        Dim ExArray() As String
        Dim NewArray() As String
        Dim d As Short
        Dim Y As Short
        ' With no books there is nothing to unassign.
        If lstbxBooks.Items.Count = 0 Then
            Exit Sub
        End If
        rsCategoryMaintenance = New ADODB.Recordset
        'get rid of the category and make Cat 1 if needed
        BookID = CType(lstbxBooks.Items.Item(lstbxBooks.SelectedIndex), BookListItem).BookID
        ' Nothing happens unless an assigned category is selected; its list entry is removed at
        ' once, before the database is changed.
        If lstbxAssignedCategories.SelectedIndex >= 0 Then
            CategoryID = CStr(CType(lstbxAssignedCategories.Items.Item(lstbxAssignedCategories.SelectedIndex), CategoriesListItem).CategoryID)
            ' The book's stored ID string, for example "1.4.7", split into "1", "4" and "7".
            ExArray = Split(CType(lstbxBooks.Items.Item(lstbxBooks.SelectedIndex), BookListItem).Categories, ".")
            Position = CShort(lstbxAssignedCategories.SelectedIndex)
            lstbxAssignedCategories.Items.RemoveAt(Position)
            lstbxAssignedCategories.Refresh()
            UpdateString = ""
            ' Rebuilds the string from every ID that differs from the removed one, each followed
            ' by a dot: removing 4 from "1.4.7" gives "1.7.", trimmed below to "1.7"; removing 4
            ' from "4" leaves "", which becomes "1".
            For Y = 0 To UBound(ExArray)
                If ExArray(Y) = CategoryID Then
                Else
                    UpdateString = UpdateString & ExArray(Y) & "."
                End If
            Next Y

            'assuming "General" is categoriesID=1, assign it.

            If UpdateString = "" Then UpdateString = "1"

            'now take the trailing period off of UpdateString

            If Mid(UpdateString, Len(UpdateString), 1) = "." Then UpdateString = Mid(UpdateString, 1, Len(UpdateString) - 1)

            'remove the book's old category
            strCategoryMaintenance = "Delete * from BooksCategoriesTbl WHERE BookID=" & BookID & ""
            ' "Mode=Read|Write" is appended with no separator, so strDorberexConnectionString has
            ' to end in one.
            rsCategoryMaintenance.Open(strCategoryMaintenance, strDorberexConnectionString & "Mode=Read|Write", 2, 4)
            System.Windows.Forms.Application.DoEvents()
            'update the Book's category
            strCategoryMaintenance = "UPDATE BooksTbl SET BookCategory=" & Chr(34) & UpdateString & Chr(34) & " WHERE BookID=" & BookID & ""
            ' The string is written between double quotes, Chr(34), as the BookCategory text.
            rsCategoryMaintenance.Open(strCategoryMaintenance, strDorberexConnectionString & "Mode=Read|Write", 2, 4)
            System.Windows.Forms.Application.DoEvents()
            ' One INSERT per ID restores the link rows deleted above; "1.7" gives rows for
            ' categories 1 and 7, and a book that lost its only category gets the single row for
            ' 1.
            NewArray = Split(UpdateString, ".")
            For d = 0 To UBound(NewArray)
                strCategoryMaintenance = "INSERT INTO BooksCategoriesTbl (BookID, CategoryID) VALUES (" & CStr(BookID) & ", " & NewArray(d) & ")"
                rsCategoryMaintenance.Open(strCategoryMaintenance, strDorberexConnectionString & "Mode=Read|Write", 2, 4)
                System.Windows.Forms.Application.DoEvents()
            Next d
            'now resets things
            'set rsCategory back to nothing
            rsCategoryMaintenance = Nothing
            GC.Collect()
            ' Requerying the shared book and library recordsets lets RebuildEverything read the
            ' new BookCategory value into lstbxBooks.
            rsDorberexBook.Requery()
            rsDorberexLibrary.Requery()
            RebuildEverything()
        End If
    End Sub
    ''' <summary>
    ''' Appends the category selected in the combo to the selected book, up to seven categories,
    ''' then rewrites the link rows and the BookCategory string and rebuilds. The book ID comes from
    ''' lngCurrentBookID, which lstbxBooks_SelectedIndexChanged sets from the same selected item
    ''' whose Categories string is read here.
    ''' </summary>
    Private Sub ActuallyAssign()
        Dim blnSuccess As Boolean
        Dim UpdateString As String
        Dim LibCategory As String
        Dim MyCategoryArray() As String
        Dim CategoryCount As Short
        Dim c As Short
        Dim lngTempBookID As Integer
        'assign the category from cbAvailableCategories 
        'we need to create a string out of all the existing (including +1)
        'and update that to the tables somehow
        If cbAvailableCategories.SelectedIndex > 0 Then
            ' Index 0 of the combo is not taken as a category, so only index 1 and above can be
            ' assigned.
            LibCategory = CType(lstbxBooks.Items.Item(lstbxBooks.SelectedIndex), BookListItem).Categories
            MyCategoryArray = Split(LibCategory, ".")
            ' UBound is the number of IDs minus one: "1.4.7" gives 2. Below 6 means at most six
            ' existing IDs and seven after the append; "1.2.3.4.5.6.7" gives 6 and is refused.
            CategoryCount = CShort(UBound(MyCategoryArray))
            If CategoryCount < 6 Then
                rsCategoryMaintenance = New ADODB.Recordset
                mylngTempCategory = CType(cbAvailableCategories.Items.Item(cbAvailableCategories.SelectedIndex), CategoriesListItem).CategoryID
                ' The new ID goes on the end: category 9 added to "1.4" gives "1.4.9", with
                ' General (1) kept.
                UpdateString = LibCategory & "." & mylngTempCategory
                'remove the book's old category
                lngTempBookID = lngCurrentBookID
                ' As in ActuallyUnassign, all link rows of the book are deleted and then inserted
                ' again, one per ID of UpdateString.
                strCategoryMaintenance = "Delete * from BooksCategoriesTbl WHERE BookID=" & lngTempBookID & ""
                rsCategoryMaintenance.Open(strCategoryMaintenance, strDorberexConnectionString & "Mode=Read|Write", 2, 4)
                System.Windows.Forms.Application.DoEvents()

                ' The State test closes the recordset only if the statement left it open, so the
                ' next Open on the same object is not made on an open recordset.
                If rsCategoryMaintenance.State And ADODB.ObjectStateEnum.adStateOpen Then
                    'Recordset is open
                    rsCategoryMaintenance.Close()
                End If

                Dim NewArray() As String
                NewArray = Split(UpdateString, ".")
                For c = 0 To UBound(NewArray)
                    strCategoryMaintenance = "INSERT INTO BooksCategoriesTbl (BookID, CategoryID) VALUES (" & CStr(lngTempBookID) & ", " & NewArray(c) & ")"
                    rsCategoryMaintenance.Open(strCategoryMaintenance, strDorberexConnectionString & "Mode=Read|Write", 2, 4)

                    If rsCategoryMaintenance.State And ADODB.ObjectStateEnum.adStateOpen Then
                        'Recordset is open
                        rsCategoryMaintenance.Close()
                    End If

                    System.Windows.Forms.Application.DoEvents()
                Next c

                'update the Book's category
                strCategoryMaintenance = "UPDATE BooksTbl SET BookCategory=" & Chr(34) & UpdateString & Chr(34) & " WHERE BookID=" & lngTempBookID & ""
                ' The BookCategory string is written after the link rows, with the same value
                ' those rows were built from.
                rsCategoryMaintenance.Open(strCategoryMaintenance, strDorberexConnectionString & "Mode=Read|Write", 2, 4)
                System.Windows.Forms.Application.DoEvents()

                If rsCategoryMaintenance.State And ADODB.ObjectStateEnum.adStateOpen Then
                    'Recordset is open
                    rsCategoryMaintenance.Close()
                End If

                System.Windows.Forms.Application.DoEvents()
                'now resets things
                'set rsCategory back to nothing
                rsCategoryMaintenance = Nothing
                GC.Collect()
                blnSuccess = RebuildEverything()
            Else
                MsgBox("A book may be assigned to a maximum of seven categories.")
            End If
        End If
        ' Whatever happened above, the combo goes back to its first selectable entry when there is
        ' one.
        If cbAvailableCategories.Items.Count > 1 Then
            cbAvailableCategories.SelectedIndex = 1
        End If
        System.Windows.Forms.Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Six buttons share this handler; the digit after "_cmdOrganize_" (character 13) picks the
    ''' action: 0 assign, 1 new, 2 edit, 3 delete, 4 close, 5 unassign. Only a single-digit suffix
    ''' is read.
    ''' </summary>
    Private Sub cmdOrganize_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _cmdOrganize_4.Click, _cmdOrganize_3.Click, _cmdOrganize_2.Click, _cmdOrganize_1.Click, _cmdOrganize_0.Click, _cmdOrganize_5.Click
        Dim MyResult1 As MsgBoxResult
        Dim blnSuccess As Boolean
        Dim TempCategoryID As Integer
        Dim intI As Short
        Dim intK As Short
        Select Case CShort(CType(eventSender, System.Windows.Forms.Control).Name.Substring(13, 1))
            Case 0
                'this is the assign button
                ActuallyAssign()
            Case 5
                'this is the unassign button
                ActuallyUnassign()
            ' Opens the name frame in New mode; the mask disables the five organize buttons,
            ' leaves OK to the timer and enables Cancel, and the combo and book list stay locked
            ' until OK or Cancel.
            Case 1
                strTypeOfMaintenance = "New"
                lblCategoryMaintenance.Text = "Enter a name for your new category"
                fraCategoryMaintenance.Visible = True
                blnSuccess = CategoryButtonEnabler("FFFFFXT")
                timerCategory.Enabled = True
                cbAvailableCategories.Enabled = False
                lstbxBooks.Enabled = False
            Case 2
                'Need to give this one a simpler name, as the program can't differentiate
                'between Normalized names or what have you, but if a nonexisting book is passed everything tanks.
                If cbAvailableCategories.Text <> "" Then
                    ' If the combo text matches an entry's name, with doubled quotes shown single,
                    ' that entry is selected, so a typed name works like a selection.
                    If cbAvailableCategories.Items.Count > 0 Then
                        For intI = 0 To cbAvailableCategories.Items.Count - 1
                            If CType(cbAvailableCategories.Items.Item(intI), CategoriesListItem).CategoryName.Replace("''", "'").Equals(cbAvailableCategories.Text) Then
                                cbAvailableCategories.SelectedIndex = intI
                                Exit For
                            End If
                        Next intI
                    End If
                End If

                'Edit
                If cbAvailableCategories.SelectedIndex > 0 Then
                    ' The name as held in the item, and its ID, are kept for the timer comparison
                    ' and for the UPDATE in the OK handler.
                    strOldCategoryName = CType(cbAvailableCategories.Items.Item(cbAvailableCategories.SelectedIndex), CategoriesListItem).CategoryName
                    lngOldCategoryID = CType(cbAvailableCategories.Items.Item(cbAvailableCategories.SelectedIndex), CategoriesListItem).CategoryID

                    'You can't edit category 1, the "General" category
                    If lngOldCategoryID <> 1 Then
                        strTypeOfMaintenance = "Edit"
                        lblCategoryMaintenance.Text = "Enter your changes to this category"
                        fraCategoryMaintenance.Visible = True
                        blnSuccess = CategoryButtonEnabler("FFFFFXT")
                        ' The text box starts with the current name, so OK stays disabled until it
                        ' is changed.
                        tbCategoryMaintenance.Text = strOldCategoryName
                        timerCategory.Enabled = True
                        cbAvailableCategories.Enabled = False
                        lstbxBooks.Enabled = False
                    Else
                        MsgBox("You cannot edit the General category")
                    End If
                Else
                    ' Setting index 1 needs at least two items in the combo, so it is skipped
                    ' with fewer.
                    If cbAvailableCategories.Items.Count > 1 Then
                        cbAvailableCategories.SelectedIndex = 1
                    End If
                    MsgBox("First, select a category from the 'Available Categories' list.")
                End If
            Case 3
                'Need to give this one a simpler name, as the program can't differentiate
                'between Normalized names or what have you, but if a nonexisting book is passed everything tanks.
                If cbAvailableCategories.Text <> "" Then
                    If cbAvailableCategories.Items.Count > 0 Then
                        For intK = 0 To cbAvailableCategories.Items.Count - 1
                            ' Same name matching as the Edit case, so Delete acts on a typed
                            ' category name too.
                            If CType(cbAvailableCategories.Items.Item(intK), CategoriesListItem).CategoryName.Replace("''", "'").Equals(cbAvailableCategories.Text) Then
                                cbAvailableCategories.SelectedIndex = intK
                                Exit For
                            End If
                        Next intK
                    End If
                End If

                'Delete
                If cbAvailableCategories.SelectedIndex > 0 Then
                    ' Category 1 is refused, keeping General for books that lose their last
                    ' category.
                    If cbAvailableCategories.Items.Count > 1 Then
                        If CType(cbAvailableCategories.Items.Item(cbAvailableCategories.SelectedIndex), CategoriesListItem).CategoryID <> 1 Then
                            TempCategoryID = CType(cbAvailableCategories.Items.Item(cbAvailableCategories.SelectedIndex), CategoriesListItem).CategoryID
                        Else
                            MsgBox("You must keep the General category")
                            Exit Select
                        End If
                    Else
                        MsgBox("You must keep the General category")
                        Exit Select
                    End If
                    ' DefaultButton2 makes No the default, so pressing Enter does not delete.
                    MyResult1 = MsgBox("Are you sure you would like to delete the category " & CType(cbAvailableCategories.Items.Item(cbAvailableCategories.SelectedIndex), CategoriesListItem).CategoryName & "?", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, "Confirm Category delete")
                    If MyResult1 = MsgBoxResult.Yes Then
                        'now this category
                        rsCategoryMaintenance = New ADODB.Recordset
                        ' The category row goes first, then its link rows, then the ID in each
                        ' book's BooksTbl.BookCategory string.
                        strCategoryMaintenance = "DELETE * FROM CategoriesTbl WHERE CategoryID=" & CStr(TempCategoryID) & ""
                        rsCategoryMaintenance.Open(strCategoryMaintenance, strDorberexConnectionString, 2, 4)
                        System.Windows.Forms.Application.DoEvents()

                        'also remove it from BooksCategoriesTbl
                        strCategoryMaintenance = "DELETE * FROM BooksCategoriesTbl WHERE CategoryID=" & CStr(TempCategoryID) & ""
                        rsCategoryMaintenance.Open(strCategoryMaintenance, strDorberexConnectionString, 2, 4)
                        System.Windows.Forms.Application.DoEvents()

                        'and from each book's ID string; a book left with none goes to General
                        rsCategoryMaintenance.Open("SELECT BookID, BookCategory FROM BooksTbl", strDorberexConnectionString & "Mode=Read|Write", 1, 3)
                        ' Walks every book with a keyset cursor (1) and optimistic locking (3), so
                        ' each Update writes its row at once.
                        Do While Not rsCategoryMaintenance.EOF
                            Dim CategoryIDs() As String = Split(rsCategoryMaintenance.Fields("BookCategory").Value & "", ".")
                            ' Whole parts are compared, so deleting 4 leaves ID 14 in "1.14"
                            ' untouched.
                            If Array.IndexOf(CategoryIDs, CStr(TempCategoryID)) >= 0 Then
                                ' Removes every copy of the ID: deleting 4 turns "1.4.7" into
                                ' "1.7", and "4" alone into an empty array that is stored as "1".
                                CategoryIDs = CategoryIDs.Where(Function(ID) ID <> CStr(TempCategoryID)).ToArray()
                                rsCategoryMaintenance.Fields("BookCategory").Value = If(CategoryIDs.Length = 0, "1", Join(CategoryIDs, "."))
                                rsCategoryMaintenance.Update()
                                ' General's link row too, as an unassign of the last category writes it.
                                If CategoryIDs.Length = 0 Then LinkBookToGeneral(rsCategoryMaintenance.Fields("BookID").Value)
                            End If
                            rsCategoryMaintenance.MoveNext()
                        Loop
                        rsCategoryMaintenance.Close()

                        'now closes
                        rsCategoryMaintenance = Nothing
                        GC.Collect()
                        'all these changes requiresthe category property be dirtied and requered at this point
                        rsDorberexLibrary.Requery()
                        ' The rebuild refills the combo without the deleted category and the book
                        ' list with the new strings.
                        blnSuccess = RebuildEverything()
                    End If
                Else
                    If cbAvailableCategories.Items.Count > 1 Then
                        cbAvailableCategories.SelectedIndex = 1
                    End If
                    MsgBox("First, select a category from the 'Available Categories' list.")
                End If
            ' Me.Close raises FormClosing, which shows the library form and calls myInitialize
            ' again.
            Case 4
                'Close button    
                Me.Hide()
                frmDorberexLibrary.Show()
                frmDorberexLibrary.myInitialize()
                Me.Close()
        End Select
    End Sub
    ''' <summary>
    ''' Reloads the whole window from the database: it reopens the library, requeries the shared
    ''' recordsets, refills the category combo and book list, resets the buttons and reselects the
    ''' previously selected book.
    ''' </summary>
    Private Function RebuildEverything() As Boolean
        '############walkthru - ,,
        'resets the window to the beginning, then rebuilds it again from scratch
        Dim lngToLose As Integer
        Dim blnSuccess As Boolean
        Dim Y As Short
        Dim BookData As BookListItem
        ' Clearing the mode stops the timer from adjusting OK until New or Edit is pressed again.
        strTypeOfMaintenance = ""
        lstbxAssignedCategories.Items.Clear()
        ' Reopens the library through OpenDorberexLibrary and clears the main form's author picker
        ' before the lists are rebuilt.
        blnContinue = OpenDorberexLibrary(False, False, False)
        frmDorberexLibrary.cbAuthorPicker.SelectedIndex = -1
        System.Windows.Forms.Application.DoEvents()
        ' -1 marks no selection; otherwise the index of the selected book is kept, to be restored
        ' after the list is refilled.
        lngToLose = -1
        If lstbxBooks.Items.Count > 0 Then
            If lstbxBooks.SelectedIndex >= 0 Then
                lngToLose = CShort(lstbxBooks.SelectedIndex)
            End If
        End If
        ' Requery runs only when the recordset is open, since a closed recordset cannot be
        ' requeried.
        If rsDorberexLibrary.State And ADODB.ObjectStateEnum.adStateOpen Then
            'Recordset is open
            rsDorberexLibrary.Requery()
        End If

        If Not rsDorberexBook Is Nothing Then
            If rsDorberexBook.State And ADODB.ObjectStateEnum.adStateOpen Then
                'Recordset is open
                rsDorberexBook.Requery()
            End If
        End If
        blnSuccess = GatherCategories(cbAvailableCategories, True)
        lstbxBooks.Items.Clear()
        If rsDorberexLibrary.RecordCount > 0 Then
            rsDorberexLibrary.MoveFirst()
            ' One pass per record, each becoming a BookListItem with ID, normalised title, author,
            ' ID string and text file location; the list is filled in recordset order, so its
            ' indexes follow the records.
            For Y = 0 To rsDorberexLibrary.RecordCount - 1
                BookData = New BookListItem(CInt(rsDorberexLibrary.Fields("BookID").Value), CStr(rsDorberexLibrary.Fields("BookNormalizedTitle").Value), CStr(rsDorberexLibrary.Fields("BookAuthor").Value), CStr(rsDorberexLibrary.Fields("BookCategory").Value), CStr(rsDorberexLibrary.Fields("BookOriginalTextFileLocation").Value))
                lstbxBooks.Items.Add(BookData)
                If rsDorberexLibrary.EOF = True Then
                    Exit For
                Else
                    rsDorberexLibrary.MoveNext()
                End If
            Next Y
            ' Leaves the shared library recordset on its first record rather than at the end of
            ' the pass.
            rsDorberexLibrary.MoveFirst()
        End If
        blnSuccess = GatherAuthors(frmDorberexLibrary.cbAuthorPicker)
        blnSuccess = NormalizeUI()
        ' The list was cleared above, so setting the remembered index selects the book again and
        ' raises lstbxBooks_SelectedIndexChanged, which rebuilds the assigned list. With no
        ' earlier selection and a list the same size as the main form's, the main form's selection
        ' is copied.
        If lngToLose <= rsDorberexLibrary.RecordCount And Not lngToLose = -1 Then
            lstbxBooks.SelectedIndex = lngToLose
        Else
            If lstbxBooks.Items.Count = frmDorberexLibrary.lstbxBooks.Items.Count And lngToLose = -1 And rsDorberexLibrary.RecordCount > 0 Then
                lstbxBooks.SelectedIndex = frmDorberexLibrary.lstbxBooks.SelectedIndex
            End If
        End If
    End Function

    ''' <summary>
    ''' Each activation reloads the custom picture when pulledUseDefCategoriesPic is "False" and the
    ''' trimmed path, longer than seven characters, names an existing file; otherwise the picture is
    ''' hidden.
    ''' </summary>
    Private Sub frmOrganize_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Activated
        If pulledUseDefCategoriesPic = "False" Then
            If Len(Trim(pulledCategoriesPicPath)) > 7 Then
                If System.IO.File.Exists(pulledCategoriesPicPath) Then
                    ' The old image is disposed before the new copy is assigned, so repeated
                    ' activations release the previous one.
                    If _Image1_1.Image IsNot Nothing Then _Image1_1.Image.Dispose()
                    _Image1_1.Image = LoadPictureCopy(pulledCategoriesPicPath)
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
    End Sub
    ''' <summary>
    ''' Restores the saved position, sets the picture, builds the window and selects the book that
    ''' was current in the viewers.
    ''' </summary>
    Private Sub frmOrganize_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        '############walkthru
        'opens the library, fills both listboxes, turns off all other elements
        Dim Y As Short
        Dim blnSuccess As Boolean
        FormPosRestore(Me)

        If pulledUseDefCategoriesPic = "False" Then
            If Len(Trim(pulledCategoriesPicPath)) > 7 Then
                If System.IO.File.Exists(pulledCategoriesPicPath) Then
                    _Image1_1.Image = Image.FromFile(pulledCategoriesPicPath)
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

        ' AbsolutePosition is negative when the recordset has no current record (unknown, BOF or
        ' EOF), so it is moved to the first record when there are any.
        If rsDorberexLibrary.AbsolutePosition < 0 And rsDorberexLibrary.RecordCount > 0 Then rsDorberexLibrary.MoveFirst()
        gotTheirCurrent = lngCurrentBook_IDAmongViewers
        blnSuccess = RebuildEverything()
        ' Matches by BookID rather than index, since the list order comes from rsDorberexLibrary.
        For Y = 0 To lstbxBooks.Items.Count - 1
            If CType(lstbxBooks.Items.Item(Y), BookListItem).BookID = gotTheirCurrent Then
                lstbxBooks.SelectedIndex = Y
                Exit For
            End If
        Next Y
    End Sub
    ''' <summary>
    ''' Returns the window to its idle state: combo and book list usable, organize buttons set by
    ''' what exists, OK and Cancel disabled. It always returns True.
    ''' </summary>
    Private Function NormalizeUI() As Boolean
        '###walkthru
        cbAvailableCategories.Enabled = True

        lstbxBooks.Enabled = True
        ' With more than one combo entry there is a category to edit or delete; otherwise only New
        ' and Close are enabled.
        If cbAvailableCategories.Items.Count > 1 Then
            CategoryButtonEnabler("TTTTTFF")
        Else
            CategoryButtonEnabler("FTFFTFF")
        End If
        ' Overrides only the first character, so Assign depends on there being books.
        If lstbxBooks.Items.Count > 0 Then
            CategoryButtonEnabler("TXXXXXX")
        Else
            CategoryButtonEnabler("FXXXXXX")
        End If
        NormalizeUI = True
    End Function

    ''' <summary>
    ''' Applies a seven-character mask to Assign, New, Edit, Delete, Close, OK and Cancel in that
    ''' order: "T" enables, "F" disables and any other character, such as "X", leaves the button as
    ''' it is. "XXXXXTT" touches only OK and Cancel. It always returns True.
    ''' </summary>
    Private Function CategoryButtonEnabler(ByRef strSetting As String) As Boolean
        If Mid(strSetting, 1, 1) = "T" Then
            _cmdOrganize_0.Enabled = True
        ElseIf Mid(strSetting, 1, 1) = "F" Then
            _cmdOrganize_0.Enabled = False
        End If
        If Mid(strSetting, 2, 1) = "T" Then
            _cmdOrganize_1.Enabled = True
        ElseIf Mid(strSetting, 2, 1) = "F" Then
            _cmdOrganize_1.Enabled = False
        End If
        If Mid(strSetting, 3, 1) = "T" Then
            _cmdOrganize_2.Enabled = True
        ElseIf Mid(strSetting, 3, 1) = "F" Then
            _cmdOrganize_2.Enabled = False
        End If
        If Mid(strSetting, 4, 1) = "T" Then
            _cmdOrganize_3.Enabled = True
        ElseIf Mid(strSetting, 4, 1) = "F" Then
            _cmdOrganize_3.Enabled = False
        End If
        If Mid(strSetting, 5, 1) = "T" Then
            _cmdOrganize_4.Enabled = True
        ElseIf Mid(strSetting, 5, 1) = "F" Then
            _cmdOrganize_4.Enabled = False
        End If
        If Mid(strSetting, 6, 1) = "T" Then
            _cmdCategoryMaintenance_0.Enabled = True
        ElseIf Mid(strSetting, 6, 1) = "F" Then
            _cmdCategoryMaintenance_0.Enabled = False
        End If
        If Mid(strSetting, 7, 1) = "T" Then
            _cmdCategoryMaintenance_1.Enabled = True
        ElseIf Mid(strSetting, 7, 1) = "F" Then
            _cmdCategoryMaintenance_1.Enabled = False
        End If
        CategoryButtonEnabler = True
    End Function

    ''' <summary>
    ''' Saves the position, closes the shared recordset if it is open and returns to the main
    ''' library form; the close always goes ahead, because Cancel is written back unchanged.
    ''' </summary>
    Private Sub frmOrganize_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim Cancel As Boolean = eventArgs.Cancel
        FormPosSave(Me)
        If Not rsCategoryMaintenance Is Nothing Then
            If (rsCategoryMaintenance.State And ADODB.ObjectStateEnum.adStateOpen) Then
                rsCategoryMaintenance.Close()
            End If
            rsCategoryMaintenance = Nothing
            GC.Collect()
        End If
        frmDorberexLibrary.Show()
        frmDorberexLibrary.myInitialize()
        eventArgs.Cancel = Cancel
    End Sub
    ''' <summary>
    ''' The tooltip carries the label's full text.
    ''' </summary>
    Private Sub lblOrganize_Change() Handles lblOrganize.TextChanged
        ToolTip1.SetToolTip(lblOrganize, lblOrganize.Text)
    End Sub

    ''' <summary>
    ''' Loads the selected book: records its ID in the shared current-book variables, shows its
    ''' title and refills the combo. Each category named in the book's ID string then moves from the
    ''' combo into the assigned list, and GetABook runs last.
    ''' </summary>
    Private Sub lstbxBooks_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstbxBooks.SelectedIndexChanged
        Dim blnSuccess As Boolean
        Dim BookArray() As String
        Dim NoOfCategories As Short
        Dim Y As Short
        Dim X As Short
        Dim Z As Short
        If blnSkipClick Then
            Exit Sub
        End If
        '############walkthru
        'it takes the current library, sets the ID to CurrentBookID
        'then splits out the book's categories and moves them to the assigned list

        If lstbxBooks.Items.Count > 0 Then
            ' Both globals are set, so the main form and ActuallyAssign work on this book.
            lngCurrentBookID = CType(lstbxBooks.Items.Item(lstbxBooks.SelectedIndex), BookListItem).BookID
            lngCurrentBook_IDAmongViewers = lngCurrentBookID
            ' When the main form's comment editor is open, it is hidden and its two buttons
            ' disabled, so it does not stay open on the previous book.
            If frmDorberexLibrary.fraEditComment.Visible Then
                'status=open and editing comments - close and reset, keeps on hopping to next book w/out saving
                frmDorberexLibrary.fraEditComment.Visible = False
                frmDorberexLibrary._cmdEditDetails_0.Enabled = False
                frmDorberexLibrary._cmdEditDetails_1.Enabled = False
            End If
            lblOrganize.Text = CType(lstbxBooks.Items.Item(lstbxBooks.SelectedIndex), BookListItem).ToString
            blnSuccess = GatherCategories(cbAvailableCategories, True)
            ' Last index of the refilled combo, the upper bound of the inner scan.
            NoOfCategories = CShort(cbAvailableCategories.Items.Count - 1)
            lstbxAssignedCategories.Items.Clear()
            Y = 0
            'get the split out numbers
            BookArray = Split(CType(lstbxBooks.Items.Item(lstbxBooks.SelectedIndex), BookListItem).Categories, ".")
            'now check them against the available categories and add them in
            For X = 0 To UBound(BookArray)
                ' VB evaluates a For bound once, so decrementing NoOfCategories after a removal
                ' only shortens the scans for later IDs; within the current scan the check below
                ' stops Z passing the shrunken list. With five entries and a match at 2, four
                ' remain, the scan goes on to 3 and skips 4, and the next ID scans 0 to 3.
                For Z = 0 To NoOfCategories
                    If Z <= cbAvailableCategories.Items.Count - 1 Then
                        ' Empty parts, from an empty field or a stray dot, are skipped because CInt
                        ' cannot convert them. IDs with no entry in the combo are simply not listed
                        ' as assigned.
                        If BookArray(X) <> "" AndAlso CInt(BookArray(X)) = CType(cbAvailableCategories.Items.Item(Z), CategoriesListItem).CategoryID Then
                            lstbxAssignedCategories.Items.Add(New CategoriesListItem(CType(cbAvailableCategories.Items.Item(Z), CategoriesListItem).CategoryID, CType(cbAvailableCategories.Items.Item(Z), CategoriesListItem).CategoryName))
                            lstbxAssignedCategories.Refresh()
                            ' Once the entry is removed, the combo offers only categories the book
                            ' does not yet have.
                            cbAvailableCategories.Items.RemoveAt(Z)
                            cbAvailableCategories.Refresh()
                            NoOfCategories = CShort(NoOfCategories - 1)
                        End If
                    End If
                Next Z
            Next X
            lngCurrentBookID = CType(lstbxBooks.Items.Item(lstbxBooks.SelectedIndex), BookListItem).BookID
            lstbxBooks.Refresh()
            lstbxAssignedCategories.Refresh()
            ' The extra parentheses pass a copy of lngCurrentBookID.
            GetABook((lngCurrentBookID))
        End If
    End Sub

    ''' <summary>
    ''' Runs while New or Edit is active. OK is enabled only when the trimmed name is non-empty for
    ''' New, or differs from the trimmed old name for Edit, and Cancel stays enabled; with no mode,
    ''' nothing changes.
    ''' </summary>
    Private Sub timerCategory_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles timerCategory.Tick
        If strTypeOfMaintenance = "New" Then
            If Trim(tbCategoryMaintenance.Text) <> "" Then
                CategoryButtonEnabler("XXXXXTT")
            Else
                CategoryButtonEnabler("XXXXXFT")
            End If
        ElseIf strTypeOfMaintenance = "Edit" Then
            If Trim(tbCategoryMaintenance.Text) <> Trim(strOldCategoryName) Then
                CategoryButtonEnabler("XXXXXTT")
            Else
                CategoryButtonEnabler("XXXXXFT")
            End If
        End If
    End Sub
End Class
