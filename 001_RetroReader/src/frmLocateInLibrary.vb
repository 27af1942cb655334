''' <summary>
''' Search window over the current library. It runs one of five searches into rsResultSet, lists the
''' matches, and hands the chosen book to frmDorberexLibrary or frmDorberexViewer.
''' </summary>
Friend Class frmLocateInLibrary
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Selects which search BeginSearch runs and how OpenBookAction presents the chosen book: 0
    ''' titles, 1 authors, 2 comments, 3 page content, 4 metadata. Load sets it to 3, so page
    ''' content is the default until an option button changes it.
    ''' </summary>
    Dim m_SearchType As Short
    Dim m_SearchState As Short
    Dim m_Result As String
    ''' <summary>
    ''' Set by each search routine from the row count of its result and reset by ClearResults.
    ''' BeginSearch reads it after the search to decide whether to show the no-match message.
    ''' </summary>
    Public m_booResultsFound As Boolean
    ''' <summary>
    ''' SearchContent sets this True before its page loop and polls it through CheckForContinue on
    ''' every page. The Clear and Close buttons set it False. Because the loop calls DoEvents, those
    ''' clicks can run while the loop is going, so the search stops at its next poll.
    ''' </summary>
    Dim m_continuelongsearch As Boolean
    ''' <summary>
    ''' Mirrors the Match Case box. Only SearchComments and SearchContent read it. Title and author
    ''' searches leave case to the database's LIKE, and the metadata search always upper-cases both
    ''' sides.
    ''' </summary>
    Dim m_matchcase As Boolean
    Dim Col As Single
    Private Sub chkMatchCase_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkMatchCase.CheckStateChanged

        ' Unchecked is 0 and gives False; Checked and Indeterminate are nonzero and both give
        ' True.
        m_matchcase = CBool(chkMatchCase.CheckState)

    End Sub
    Private Sub cmdSearch_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _cmdSearch_0.Click, _cmdSearch_1.Click, _cmdSearch_2.Click, _cmdSearch_3.Click

        ' The index is the character at zero-based position 11 of the button's name.
        ' "_cmdSearch_2" has twelve characters, so position 11 is its trailing digit and Index
        ' becomes 2. A renamed button or a two-digit suffix would break this lookup.
        Dim Index As Short = CShort(DirectCast(eventSender, System.Windows.Forms.Control).Name(11).ToString())

        Select Case Index

            Case 0 'search

                BeginSearch()
                ' Refocuses the criteria box and selects all of its text, so the next typing
                ' replaces the old term.
                tbCriteria.Focus()
                tbCriteria.SelectionStart = 0
                tbCriteria.SelectionLength = Len(tbCriteria.Text)

            Case 1 'clear

                ' Clears the flag before clearing the list, so a running content search ends at
                ' its next poll instead of adding rows to the emptied results.
                m_continuelongsearch = False
                ClearResults()
                tbCriteria.Focus()
                tbCriteria.SelectionStart = 0
                tbCriteria.SelectionLength = Len(tbCriteria.Text)

            Case 2 'close

                m_continuelongsearch = False
                ' Saves the window position for Load to restore later. The window is hidden rather
                ' than closed, because its FormClosed handler ends the whole application.
                FormPosSave(Me)
                Me.Hide()
                frmDorberexLibrary.Show()
                frmDorberexLibrary.myInitialize()

            Case 3

                ' Opens a book only when there are results and a row has been picked. foundbookid
                ' is -1 after ClearResults until a row is selected.
                If lstvwResults.Items.Count > 0 Then
                    If foundbookid <> -1 Then
                        OpenBookAction(foundbookid)
                    End If
                End If

        End Select
    End Sub
    Private Sub BeginSearch()
        ' Blank or whitespace-only criteria do nothing at all: no clearing, no search and no
        ' message.
        If Len(Trim(tbCriteria.Text)) > 0 Then
            ' ClearResults resets m_booResultsFound to False, so the check after the Select
            ' reflects only this search.
            Call ClearResults()
            'search engine
            Select Case m_SearchType

                Case 0

                    SearchTitles()

                Case 1

                    SearchAuthors()

                Case 2

                    SearchComments()

                Case 3

                    SearchContent()

                Case 4

                    SearchMetaData()

            End Select
            ' All five searches set the flag from their own row count, so this message appears for
            ' any search type that finds nothing.
            If Not m_booResultsFound Then
                MsgBox("I'm sorry, the search revealed no matching records.")
            End If
        End If
    End Sub

    Private Sub frmLocateInLibrary_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        tbCriteria.Focus()
    End Sub

    Private Sub frmLocateInLibrary_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        If Not blnMyPos Then
            ' Centers the window when no saved position is in use. For example, a 1080-pixel-high
            ' screen and a 400-pixel form give Top = 340.
            Top = CInt((Screen.PrimaryScreen.Bounds.Height - Height) / 2)
            Left = CInt((Screen.PrimaryScreen.Bounds.Width - Width) / 2)
        Else
            Dim pban As Boolean
            ' Restores the position that FormPosSave stored when this window was last closed with
            ' the Close button.
            pban = FormPosRestore(Me)
        End If
        m_SearchState = 0
        m_SearchType = 3
        m_booResultsFound = False
        m_matchcase = False

        tbCriteria.Focus()


    End Sub
    Private Sub ClearResults()

        lstvwResults.Items.Clear()
        ' DoEvents lets the list repaint empty before a possibly long search starts.
        System.Windows.Forms.Application.DoEvents()
        m_SearchState = 0
        m_booResultsFound = False
        ' -1 is the "nothing selected" marker that the Open button checks.
        foundbookid = -1
        lblResults.Text = ""
        lblResults.Visible = False
        tbCriteria.Focus()
        tbCriteria.SelectionStart = 0
        tbCriteria.SelectionLength = Len(tbCriteria.Text)

    End Sub

    Private Sub frmLocateInLibrary_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' End terminates the whole application, not just this window, after FlushTwice runs.
        FlushTwice()
        End
    End Sub
    Private Sub optSearchType_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _optSearchType_0.CheckedChanged, _optSearchType_1.CheckedChanged, _optSearchType_2.CheckedChanged, _optSearchType_3.CheckedChanged, _optSearchType_4.CheckedChanged

        ' CheckedChanged fires both for the option being turned off and for the one being turned
        ' on; only the newly checked sender updates the state. Checked is read late-bound, because
        ' eventSender is typed Object.
        If eventSender.Checked Then
            Select Case DirectCast(eventSender, System.Windows.Forms.Control).Name
                Case "_optSearchType_0"

                    m_SearchType = 0
                    ' Match Case is shown only for comments (2) and content (3), the two searches
                    ' that read m_matchcase.
                    chkMatchCase.Visible = False

                Case "_optSearchType_1"

                    m_SearchType = 1
                    chkMatchCase.Visible = False

                Case "_optSearchType_2"

                    m_SearchType = 2
                    chkMatchCase.Visible = True

                Case "_optSearchType_3"

                    m_SearchType = 3
                    chkMatchCase.Visible = True

                Case "_optSearchType_4"

                    m_SearchType = 4
                    chkMatchCase.Visible = False

            End Select

            tbCriteria.Focus()
            tbCriteria.SelectionStart = 0
            tbCriteria.SelectionLength = Len(tbCriteria.Text)

        End If
    End Sub
    ''' <summary>
    ''' BookID of the selected result row, or -1 when nothing is selected. The Open button and
    ''' double-click both act on it.
    ''' </summary>
    Dim foundbookid As Integer = -1
    Private Sub lstvwResults_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstvwResults.SelectedIndexChanged
        If lstvwResults.SelectedItems.Count > 0 Then
            ' The first column of a row holds the BookID as text, so assigning it to the Integer
            ' field converts it implicitly.
            foundbookid = lstvwResults.SelectedItems(0).Text
        End If
    End Sub
    Private Sub lstvwResults_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstvwResults.DoubleClick
        ' The ID passes through m_Result as a string before OpenBookAction converts it back to an
        ' Integer.
        m_Result = foundbookid
        OpenBookAction(CInt(m_Result))
    End Sub
    ''' <summary>
    ''' Finds the book in the library window's list by ID and selects it there, so the library's own
    ''' handlers act on it. It then branches on the search type, and finally hides this window. If
    ''' no list item matches, nothing is selected and this window stays open.
    ''' </summary>
    Private Sub OpenBookAction(ByVal bookid As Integer)

        Dim i As Short

        m_Result = CStr(bookid)
        For i = 0 To frmDorberexLibrary.lstbxBooks.Items.Count - 1
            If CShort(CType(frmDorberexLibrary.lstbxBooks.Items(i), BookListItem).BookID) = CShort(m_Result) Then
                frmDorberexLibrary.lstbxBooks.SelectedIndex = i
                ' Lets the library window process the selection change before its handlers run
                ' against the selected item.
                System.Windows.Forms.Application.DoEvents()
                ' For title and author hits, the book is simply opened through the library's Open
                ' menu handler.
                If m_SearchType = 0 Or m_SearchType = 1 Then
                    ''open book
                    frmDorberexLibrary.mnuOpen_Click(Nothing, New System.EventArgs())
                ElseIf m_SearchType = 2 Then
                    ' For comment hits, the library is shown and re-initialized, and the comment
                    ' panel is opened unless the comment view or the comment editor is already
                    ' visible.
                    frmDorberexLibrary.Show()
                    frmDorberexLibrary.myInitialize()
                    If Not frmDorberexLibrary.fraCommentContainer.Visible And Not frmDorberexLibrary.fraEditComment.Visible Then
                        frmDorberexLibrary.fraCommentContainer.Visible = True
                        ' Marks the comment toggle as active and sets its Tag, which is the label
                        ' of its next action.
                        frmDorberexLibrary._pbToggle_2.BackColor = System.Drawing.ColorTranslator.FromOle(&HC000)
                        frmDorberexLibrary._pbToggle_2.Tag = "Edit Comment"
                    End If
                ElseIf m_SearchType = 4 Then
                    ' For metadata hits, the library is shown with its metadata frame visible.
                    frmDorberexLibrary.Show()
                    frmDorberexLibrary.myInitialize()
                    frmDorberexLibrary.fraMetaData.Visible = True
                ElseIf m_SearchType = 3 Then
                    ''open book
                    frmDorberexLibrary.mnuOpen_Click(Nothing, New System.EventArgs())
                    ' For content hits, the book is opened and the viewer is given the same
                    ' criteria text, both in the shared strToSearchFor and in its search box,
                    ' before ActuallySearchBook runs on this book's ID.
                    System.Windows.Forms.Application.DoEvents()
                    frmDorberexViewer.navMethod(0)
                    strToSearchFor = tbCriteria.Text
                    frmDorberexViewer.tbToSearchFor.Text = strToSearchFor
                    frmDorberexViewer.ActuallySearchBook(CInt(m_Result), True)
                End If

                Me.Hide()
                Exit For
            End If
        Next i
    End Sub
    Private Sub SearchTitles()

        ' Releases the previous shared result recordset before replacing it. It is closed only if
        ' its State bitmask includes adStateOpen, so an already closed one is just dropped.
        If Not rsResultSet Is Nothing Then
            If rsResultSet.State And ADODB.ObjectStateEnum.adStateOpen Then
                rsResultSet.Close()
            End If
            rsResultSet = Nothing
            GC.Collect()
        End If
        Dim SQLStatement As String
        ' Wraps the criteria in % so it matches anywhere in the title, and doubles any double
        ' quote so the quoted literal stays one string. For example, typing Say "hi" gives LIKE
        ' "%Say ""hi""%".
        SQLStatement = "SELECT BookID, BookAuthor, BookTitle" & " FROM BooksTbl WHERE BookTitle LIKE " & Chr(34) & "%" & Replace(tbCriteria.Text, Chr(34), Chr(34) & Chr(34)) & "%" & Chr(34)
        rsResultSet = GetRS(SQLStatement, "")

        ' A recordset that GetRS returned as Nothing is treated the same as an empty result.
        If Not rsResultSet Is Nothing Then
            If rsResultSet.RecordCount > 0 Then
                m_booResultsFound = True
                lblResults.Text = "Total count of books found : " & CStr(rsResultSet.RecordCount)
                lblResults.Visible = True
                Call DisplaySimple(rsResultSet)
            Else
                m_booResultsFound = False
                lblResults.Text = ""
                lblResults.Visible = False
            End If
        Else
            m_booResultsFound = False
            lblResults.Text = ""
            lblResults.Visible = False
        End If
    End Sub
    Private Sub SearchAuthors()

        If Not rsResultSet Is Nothing Then
            If rsResultSet.State And ADODB.ObjectStateEnum.adStateOpen Then
                rsResultSet.Close()
            End If
            rsResultSet = Nothing
            GC.Collect()
        End If


        Dim SQLStatement As String
        ' Same query shape as SearchTitles, but matched against BookAuthor.
        SQLStatement = "SELECT BookID, BookAuthor, BookTitle" & " FROM BooksTbl WHERE BookAuthor LIKE " & Chr(34) & "%" & Replace(tbCriteria.Text, Chr(34), Chr(34) & Chr(34)) & "%" & Chr(34)
        rsResultSet = GetRS(SQLStatement, "")

        If Not rsResultSet Is Nothing Then
            If rsResultSet.RecordCount > 0 Then
                m_booResultsFound = True
                lblResults.Text = "Total count of books found : " & CStr(rsResultSet.RecordCount)
                lblResults.Visible = True
                Call DisplaySimple(rsResultSet)
            Else
                m_booResultsFound = False
                lblResults.Text = ""
                lblResults.Visible = False
            End If
        Else
            m_booResultsFound = False
            lblResults.Text = ""
            lblResults.Visible = False
        End If
    End Sub
    Private Function CheckForContinue() As Boolean
        ' Polled once per page by the SearchContent loop.
        CheckForContinue = m_continuelongsearch
    End Function
    Private Sub SearchMetaData()
        If Not rsResultSet Is Nothing Then
            If rsResultSet.State And ADODB.ObjectStateEnum.adStateOpen Then
                rsResultSet.Close()
            End If
            rsResultSet = Nothing
            GC.Collect()
        End If

        Dim recordsfound As Boolean

        Dim m_i As Short
        Dim lngCreatorID As Short
        Dim strTextToSearch As String
        Dim rsOne, rsTwo As ADODB.Recordset
        Dim sqlStatement As String
        Dim strHolder As String

        ' The two queries read the same table with no ORDER BY. The loop below steps both in
        ' lockstep and treats row n of each as the same book, which relies on both returning their
        ' rows in the same order.
        sqlStatement = "SELECT BookID, BookAuthor, BookTitle, BookExtendedRightsDeclaration, BookAcknowledgements, BookDedication, BookBackCoverText, BookJacketText FROM BooksTbl"
        rsOne = GetRS(sqlStatement, "")

        sqlStatement = "SELECT BookID, BookAuthor, BookTitle, BookOriginalPublisher, BookOriginalPublishYear, BookCopyrightYear, BookISBNCode, BookNormalizedTitle, BookCountryOfOriginalPublishing, BookOriginalLanguage, BookSourceOrganization, BookDigitizersName, BookProofReaderName FROM BooksTbl"
        rsTwo = GetRS(sqlStatement, "")

        ' An in-memory, client-side recordset holding only the three columns DisplaySimple reads.
        ' Matching rows are appended with AddNew and Update.
        rsResultSet = New ADODB.Recordset
        rsResultSet.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        With rsResultSet.Fields
            .Append("BookID", ADODB.DataTypeEnum.adInteger, , ADODB.FieldAttributeEnum.adFldUpdatable)
            .Append("BookAuthor", ADODB.DataTypeEnum.adVarChar, 50, ADODB.FieldAttributeEnum.adFldUpdatable)
            .Append("BookTitle", ADODB.DataTypeEnum.adVarChar, 50, ADODB.FieldAttributeEnum.adFldUpdatable)
        End With
        rsResultSet.Open()

        If Not rsOne Is Nothing Then

            If rsOne.RecordCount > 0 Then

                rsOne.MoveFirst()
                rsTwo.MoveFirst()

                ' The metadata search always compares upper-cased text, whatever Match Case says.
                strTextToSearch = tbCriteria.Text.ToUpper()

                'this will search the metadata

                For lngCreatorID = 0 To rsOne.RecordCount - 1


                    strHolder = ""
                    recordsfound = False

                    'from field 3 (BookExtendedRightsDeclaration) to field 7 (BookJacketText)
                    For m_i = 3 To 7
                        ' Once any field has matched, the remaining fields of this book are
                        ' skipped.
                        If Not recordsfound Then
                            ' A Null field becomes an empty string through ToString and is skipped
                            ' by the length test below.
                            strHolder = rsOne.Fields(m_i).Value.ToString().ToUpper()
                            If Len(strHolder) = Len("") Then
                            Else
                                If InStr(1, strHolder, strTextToSearch) > 0 Then
                                    recordsfound = True
                                End If
                            End If
                        End If
                    Next

                    'from field 3 (BookOriginalPublisher) to field 12 (BookProofReaderName)
                    For m_i = 3 To 12
                        If Not recordsfound Then
                            strHolder = rsTwo.Fields(m_i).Value.ToString().ToUpper()
                            If Len(strHolder) = Len("") Then
                            Else
                                If InStr(1, strHolder, strTextToSearch) > 0 Then
                                    recordsfound = True
                                End If
                            End If
                        End If
                    Next

                    ' Each book is added at most once, however many of its fields match.
                    If recordsfound Then
                        rsResultSet.AddNew()
                        rsResultSet.Fields("BookID").Value = rsOne.Fields("BookID").Value
                        rsResultSet.Fields("BookAuthor").Value = rsOne.Fields("BookAuthor").Value
                        rsResultSet.Fields("BookTitle").Value = rsOne.Fields("BookTitle").Value
                        rsResultSet.Update()
                    End If
                    rsOne.MoveNext()
                    rsTwo.MoveNext()
                Next

            End If
        End If

        ' Both source recordsets are closed once the scan ends; the in-memory result stays open
        ' for DisplaySimple.
        If Not rsOne Is Nothing Then
            If rsOne.State And ADODB.ObjectStateEnum.adStateOpen Then
                rsOne.Close()
            End If
        End If
        If Not rsTwo Is Nothing Then
            If rsTwo.State And ADODB.ObjectStateEnum.adStateOpen Then
                rsTwo.Close()
            End If
        End If

        If rsResultSet.RecordCount > 0 Then
            m_booResultsFound = True
            lblResults.Text = "Total count of books found : " & CStr(rsResultSet.RecordCount)
            lblResults.Visible = True
            Call DisplaySimple(rsResultSet)
        Else
            m_booResultsFound = False
            lblResults.Text = ""
            lblResults.Visible = False
        End If

    End Sub
    Private Sub SearchComments()
        'search the comments only

        If Not rsResultSet Is Nothing Then
            If rsResultSet.State And ADODB.ObjectStateEnum.adStateOpen Then
                rsResultSet.Close()
            End If
            rsResultSet = Nothing
            GC.Collect()
        End If


        Dim lngCreatorID As Short
        Dim strTextToSearch As String
        Dim strHolder As String
        Dim SQLStatement As String
        Dim rsOne As ADODB.Recordset

        SQLStatement = "SELECT BookID, BookAuthor, BookTitle, BookComment FROM BooksTbl"
        rsOne = GetRS(SQLStatement, "")

        rsResultSet = New ADODB.Recordset
        rsResultSet.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        With rsResultSet.Fields
            .Append("BookID", ADODB.DataTypeEnum.adInteger, , ADODB.FieldAttributeEnum.adFldUpdatable)
            .Append("BookAuthor", ADODB.DataTypeEnum.adVarChar, 50, ADODB.FieldAttributeEnum.adFldUpdatable)
            .Append("BookTitle", ADODB.DataTypeEnum.adVarChar, 50, ADODB.FieldAttributeEnum.adFldUpdatable)
        End With
        rsResultSet.Open()

        If Not rsOne Is Nothing Then

            If rsOne.RecordCount > 0 Then

                rsOne.MoveFirst()

                'this will search the comments
                For lngCreatorID = 0 To rsOne.RecordCount - 1

                    'store the comments to the strHolder
                    If m_matchcase Then
                        strHolder = rsOne.Fields("BookComment").Value.ToString()
                        strTextToSearch = tbCriteria.Text
                    Else
                        strHolder = UCase(rsOne.Fields("BookComment").Value.ToString())
                        strTextToSearch = UCase(tbCriteria.Text)
                    End If

                    ' InStr returns the 1-based position of the term, or 0 when it is absent, so
                    ' any value above 0 is a hit.
                    If InStr(1, strHolder, strTextToSearch) > 0 Then
                        rsResultSet.AddNew()
                        rsResultSet.Fields("BookID").Value = rsOne.Fields("BookID").Value
                        rsResultSet.Fields("BookAuthor").Value = rsOne.Fields("BookAuthor").Value
                        rsResultSet.Fields("BookTitle").Value = rsOne.Fields("BookTitle").Value
                        rsResultSet.Update()
                    End If
                    rsOne.MoveNext()
                Next

            End If
            If rsOne.State And ADODB.ObjectStateEnum.adStateOpen Then
                rsOne.Close()
            End If
        End If

        If rsResultSet.RecordCount > 0 Then
            m_booResultsFound = True
            lblResults.Text = "Total count of books found : " & CStr(rsResultSet.RecordCount)
            lblResults.Visible = True
            Call DisplaySimple(rsResultSet)
        Else
            m_booResultsFound = False
            lblResults.Text = ""
            lblResults.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Searches the pages of every book for the term, with Match Case as for the comments. The pages
    ''' are read in book order; a book is listed once, at its first matching page. The progress bar
    ''' moves per book, and Clear stops the search through CheckForContinue.
    ''' </summary>
    Private Sub SearchContent()
        If Not rsResultSet Is Nothing Then
            If rsResultSet.State And ADODB.ObjectStateEnum.adStateOpen Then
                rsResultSet.Close()
            End If
            rsResultSet = Nothing
            GC.Collect()
        End If

        ' lngBookID tracks the book of the current page and lngFoundID the last book added to the
        ' results. Both start at -1, so the first page is always treated as a new book.
        Dim lngBookID As Integer = -1
        Dim lngFoundID As Integer = -1
        Dim strTextToSearch As String
        Dim strHolder As String
        Dim rsBooks, rsPages As ADODB.Recordset

        rsBooks = GetRS("SELECT BookID, BookAuthor, BookTitle FROM BooksTbl", "")
        ' Ordering by BookID and then PageNumber keeps each book's pages together. That lets a
        ' change of BookID mark a new book, and makes the first hit fall on the book's earliest
        ' matching page.
        rsPages = GetRS("SELECT BookID, PageContent FROM PagesTbl ORDER BY BookID ASC, PageNumber ASC", "")

        rsResultSet = New ADODB.Recordset
        rsResultSet.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        With rsResultSet.Fields
            .Append("BookID", ADODB.DataTypeEnum.adInteger, , ADODB.FieldAttributeEnum.adFldUpdatable)
            .Append("BookAuthor", ADODB.DataTypeEnum.adVarChar, 50, ADODB.FieldAttributeEnum.adFldUpdatable)
            .Append("BookTitle", ADODB.DataTypeEnum.adVarChar, 50, ADODB.FieldAttributeEnum.adFldUpdatable)
        End With
        rsResultSet.Open()

        If m_matchcase Then
            strTextToSearch = tbCriteria.Text
        Else
            strTextToSearch = UCase(tbCriteria.Text)
        End If

        If Not rsBooks Is Nothing And Not rsPages Is Nothing Then
            m_continuelongsearch = True
            ' The bar advances once per distinct BookID among the pages and is capped at Maximum.
            ' With 10 books, Maximum is 11 and the bar reaches at most 10.
            progbarContentSearch.Maximum = rsBooks.RecordCount + 1
            progbarContentSearch.Value = 0
            progbarContentSearch.Visible = True
            Do While Not rsPages.EOF And CheckForContinue()
                If rsPages.Fields("BookID").Value <> lngBookID Then
                    lngBookID = rsPages.Fields("BookID").Value
                    If progbarContentSearch.Value < progbarContentSearch.Maximum Then progbarContentSearch.Value = progbarContentSearch.Value + 1
                    ' DoEvents once per book keeps the window responsive and lets the Clear and
                    ' Close handlers run and clear the flag.
                    System.Windows.Forms.Application.DoEvents()
                End If
                ' Pages of a book that has already matched are skipped without reading their
                ' content.
                If lngFoundID <> lngBookID Then
                    ' Concatenating "" turns a Null page into an empty string.
                    strHolder = rsPages.Fields("PageContent").Value & ""
                    If Not m_matchcase Then strHolder = UCase(strHolder)
                    If InStr(1, strHolder, strTextToSearch) > 0 Then
                        lngFoundID = lngBookID
                        ' The Filter narrows rsBooks to the matching book. A page whose BookID has
                        ' no row in BooksTbl adds nothing to the results.
                        rsBooks.Filter = "BookID = " & lngBookID
                        If rsBooks.RecordCount > 0 Then
                            rsResultSet.AddNew()
                            rsResultSet.Fields("BookID").Value = rsBooks.Fields("BookID").Value
                            rsResultSet.Fields("BookAuthor").Value = rsBooks.Fields("BookAuthor").Value
                            rsResultSet.Fields("BookTitle").Value = rsBooks.Fields("BookTitle").Value
                            rsResultSet.Update()
                        End If
                    End If
                End If
                rsPages.MoveNext()
            Loop
            ' Reset so the flag is True only while the loop runs.
            m_continuelongsearch = False
        End If
        ' Hidden whether the loop finished, was stopped, or never ran because a query returned
        ' Nothing.
        progbarContentSearch.Visible = False

        If rsResultSet.RecordCount > 0 Then
            m_booResultsFound = True
            lblResults.Text = "Total count of books found : " & CStr(rsResultSet.RecordCount)
            lblResults.Visible = True
            Call DisplaySimple(rsResultSet)
        Else
            m_booResultsFound = False
            lblResults.Text = ""
            lblResults.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds the list from scratch. Clear removes both the items and the columns, so the columns
    ''' are added again on every call.
    ''' </summary>
    Private Sub DisplaySimple(ByRef rsResults As ADODB.Recordset)
        Dim i As Short
        Dim viewline As System.Windows.Forms.ListViewItem
        Dim viewcolumn As System.Windows.Forms.ColumnHeader

        lstvwResults.Clear()
        lstvwResults.View = Windows.Forms.View.Details
        lstvwResults.LabelEdit = False
        lstvwResults.AllowColumnReorder = True
        lstvwResults.CheckBoxes = False
        lstvwResults.FullRowSelect = True
        lstvwResults.GridLines = True
        ' Ascending sorting orders the rows by their item text, which is the BookID as a string,
        ' so the order is textual: "10" comes before "9".
        lstvwResults.Sorting = Windows.Forms.SortOrder.Ascending 'sort alphabetically

        viewcolumn = New System.Windows.Forms.ColumnHeader
        viewcolumn.Text = "ID" : viewcolumn.Width = 35 : lstvwResults.Columns.Add(viewcolumn) : viewcolumn = Nothing : GC.Collect()
        viewcolumn = New System.Windows.Forms.ColumnHeader
        viewcolumn.Text = "Title" : viewcolumn.Width = 468 : lstvwResults.Columns.Add(viewcolumn) : viewcolumn = Nothing : GC.Collect()
        viewcolumn = New System.Windows.Forms.ColumnHeader
        viewcolumn.Text = "Author" : viewcolumn.Width = 250 : lstvwResults.Columns.Add(viewcolumn) : viewcolumn = Nothing : GC.Collect()
        '//////////////////////////////////////////////////////////////////////
        rsResults.MoveFirst()
        For i = 0 To rsResults.RecordCount - 1
            viewline = New System.Windows.Forms.ListViewItem
            viewline.Text = rsResults.Fields("BookID").Value.ToString()
            viewline.SubItems.Add(rsResults.Fields("BookTitle").Value.ToString())
            viewline.SubItems.Add(rsResults.Fields("BookAuthor").Value.ToString())
            lstvwResults.Items.Add(viewline)
            rsResults.MoveNext()
        Next i

        ' Resets the progress bar so the next content search starts from an empty bar.
        progbarContentSearch.Visible = False
        progbarContentSearch.Value = 0

    End Sub

End Class
