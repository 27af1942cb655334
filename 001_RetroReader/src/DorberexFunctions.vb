' Applies schema changes to a library database through ADODB and rebuilds derived category data.
' AddATable runs one named schema step on its own connection. Its "FileVersionInfoTbl" step adds
' the extended BooksTbl columns and then calls CategoryBuilder. CategoryBuilder writes each book's
' dot-joined category IDs into BooksTbl.BookCategory and refills the form's category list.
' PreTestForOldFileFormat reads FileVersionInfoTbl through GetRS and runs the
' "FileVersionInfoTblConvert" step when Version_ID is stored as a double. Every connection is
' built from strDorberexConnectionString, so that string must be set before any of these run.
Option Strict Off
Option Explicit On

Imports ADODB
Partial Module DorberexFunctions
    ''' <summary>
    ''' Runs the schema step named by TableName on its own connection. Names not listed do nothing.
    ''' It returns True whenever it ends normally; there is no error handler, so a failed statement
    ''' raises to the caller after the connection is closed.
    ''' </summary>
    Public Function AddATable(ByRef TableName As String) As Boolean
        'Open the Name of Connection Variable.
        Dim cnn As New ADODB.Connection
        ' Mode is appended directly, so strDorberexConnectionString must already end with a
        ' separator.
        cnn.Open(strDorberexConnectionString & "Mode=Read|Write")
        Try
        Select Case TableName
            Case "CHAPSTBL"
                ' TableName is concatenated into the SQL, so this step only works because the Case
                ' has already pinned it to the literal "CHAPSTBL".
                cnn.Execute("CREATE TABLE " & TableName & "(BookID LONG, ChapID LONG, PageNum Integer, ChapName Text(125))")
            Case "BookCategoryConvert"
                cnn.Execute("ALTER TABLE BooksTbl ALTER COLUMN BookCategory Text(50)")
            Case "BooksCategoriesTbl"
                ' The composite primary key lets each BookID and CategoryID pair appear only once,
                ' so inserting a duplicate pair fails.
                cnn.Execute("CREATE TABLE BooksCategoriesTbl (BookID Integer, CategoryID Integer, CONSTRAINT pkDually PRIMARY KEY(BookID, CategoryID))")
            Case "FileVersionInfoTblConvert"
                cnn.Execute("ALTER TABLE FileVersionInfoTbl ALTER COLUMN Version_ID Text(25)")
                ' All rows are cleared first so the table holds exactly one version row
                ' afterwards.
                cnn.Execute("DELETE * FROM FileVersionInfoTbl")
                cnn.Execute("INSERT INTO FileVersionInfoTbl (Version_ID) VALUES ('" & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Revision & "')")
            Case "FileVersionInfoTblUpdate"
                cnn.Execute("DELETE * FROM FileVersionInfoTbl")
                cnn.Execute("INSERT INTO FileVersionInfoTbl (Version_ID) VALUES ('" & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Revision & "')")
            Case "FileVersionInfoTbl"
                cnn.Execute("CREATE TABLE " & TableName & " (Version_ID  Text(25))")
                ' Unlike the other steps, the value is not quoted and only Major and Minor are
                ' used, so version 2.1 is sent as the numeric literal 2.1.
                cnn.Execute("INSERT INTO " & TableName & " (Version_ID) VALUES (" & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & ")")

                'Skip to the next table creator. Need to update the File too so it should also run.
                cnn.Execute("ALTER TABLE BooksTbl ALTER COLUMN BookCategory Text(255)")
                ' These statements run one after another on the same connection. If any of them
                ' raises, the remaining ALTERs and the CategoryBuilder call are skipped and the
                ' exception reaches the caller.
                cnn.Execute("ALTER TABLE BooksTbl ADD COLUMN BookPageCount INTEGER")
                cnn.Execute("ALTER TABLE BooksTbl ADD COLUMN BookOriginalPublisher Text(255)")
                cnn.Execute("ALTER TABLE BooksTbl ADD COLUMN BookOriginalPublishYear Text(4)")
                cnn.Execute("ALTER TABLE BooksTbl ADD COLUMN BookCopyrightYear Text(4)")
                cnn.Execute("ALTER TABLE BooksTbl ADD COLUMN BookExtendedRightsDeclaration Note")
                cnn.Execute("ALTER TABLE BooksTbl ADD COLUMN BookAcknowledgements Note")
                cnn.Execute("ALTER TABLE BooksTbl ADD COLUMN BookISBNCode Text(13)")
                cnn.Execute("ALTER TABLE BooksTbl ADD COLUMN BookNormalizedTitle Text(103)")
                cnn.Execute("ALTER TABLE BooksTbl ADD COLUMN BookCountryOfOriginalPublishing Text(50)")
                cnn.Execute("ALTER TABLE BooksTbl ADD COLUMN BookOriginalLanguage Text(35)")
                cnn.Execute("ALTER TABLE BooksTbl ADD COLUMN BookDedication Note")
                cnn.Execute("ALTER TABLE BooksTbl ADD COLUMN BookBackCoverText Note")
                cnn.Execute("ALTER TABLE BooksTbl ADD COLUMN BookJacketText Note")
                cnn.Execute("ALTER TABLE BooksTbl ADD COLUMN BookSourceOrganization Text(255)")
                cnn.Execute("ALTER TABLE BooksTbl ADD COLUMN BookDigitizersName Text(100)")
                cnn.Execute("ALTER TABLE BooksTbl ADD COLUMN BookProofReaderName Text(100)")
                cnn.Execute("ALTER TABLE BooksTbl ADD COLUMN BookEditedFromOriginal BIT")
                cnn.Execute("ALTER TABLE BooksTbl ADD COLUMN BookCreationDate Date")
                cnn.Execute("ALTER TABLE BooksTbl ADD COLUMN BookISBN13Code Text(15)")
                cnn.Execute("ALTER TABLE BooksTbl ADD COLUMN BookFullTitle Note")
                cnn.Execute("ALTER TABLE BooksTbl ADD COLUMN BookAuthorLastName Text(100)")
                cnn.Execute("ALTER TABLE BooksTbl ADD COLUMN BookFullAuthor Note")
                cnn.Execute("ALTER TABLE BooksTbl ADD COLUMN BookFrontCover Text(255)")
                'Build Categories for the first time.
                CategoryBuilder()
        End Select
        Finally
        If Not cnn Is Nothing Then
            If cnn.State And ADODB.ObjectStateEnum.adStateOpen Then
                cnn.Close()
            End If
            cnn = Nothing
            System.GC.Collect()
        End If
        End Try

        ' Reached only when no statement raised, which is why any normal return reports True.
        AddATable = True
    End Function
    Public Function CategoryBuilder() As Boolean
        Dim bkrs As ADODB.Recordset
        Dim catrs As ADODB.Recordset
        Dim bkcnn As ADODB.Connection
        Dim catcnn As ADODB.Connection
        ' BookID is read into this Short, so an ID above 32767 overflows on assignment and jumps
        ' to the error label.
        Dim CatID As Short
        Dim i As Short
        Dim j As Short
        Dim NewText As String
        bkrs = New ADODB.Recordset
        catrs = New ADODB.Recordset
        bkcnn = New ADODB.Connection
        catcnn = New ADODB.Connection
        NewText = ""

        ' Any error jumps to CategoryBuildError, which falls straight into cleanup and still
        ' returns True, so callers cannot tell a failed build from a successful one.
        On Error GoTo CategoryBuildError
        bkcnn.Open(strDorberexConnectionString & "Mode=Read|Write")
        catcnn.Open(strDorberexConnectionString & "Mode=Read|Write")
        'Open the Recordset.
        On Error GoTo CategoryBuildError
        With bkrs
            .let_ActiveConnection(bkcnn)
            ' A client-side cursor keeps RecordCount and Filter available locally. Batch
            ' optimistic locking keeps edits in the local cache until UpdateBatch sends them.
            .CursorLocation = CursorLocationEnum.adUseClient
            .LockType = ADODB.LockTypeEnum.adLockBatchOptimistic
            .CursorType = CursorTypeEnum.adOpenDynamic
            .Source = "SELECT * FROM BooksTbl ORDER BY BookID ASC"
            .Open()
        End With
        With catrs
            .let_ActiveConnection(catcnn)
            .CursorLocation = CursorLocationEnum.adUseClient
            .LockType = ADODB.LockTypeEnum.adLockBatchOptimistic
            .CursorType = CursorTypeEnum.adOpenDynamic
            .Source = "SELECT * FROM BooksCategoriesTbl ORDER BY BookID, CategoryID ASC"
            .Open()
        End With

        If bkrs.RecordCount > 0 Then
            bkrs.MoveFirst()
            For i = 0 To bkrs.RecordCount - 1
                CatID = bkrs.Fields("BookID").Value
                NewText = ""
                ' The filter narrows catrs to this book's rows and puts it on the first of them.
                ' For example, categories 3 and 7 build "3.7.", which becomes "3.7" after the
                ' trailing dot is trimmed.
                catrs.Filter = "BookID = " & CatID
                For j = 0 To catrs.RecordCount - 1
                    NewText = NewText & catrs.Fields("CategoryID").Value & "."
                    catrs.MoveNext()
                Next j
                ' A book with no category rows, or with a single category 0, gets the default "1"
                ' instead.
                If Len(NewText) >= 1 And NewText <> "0." Then
                    NewText = Mid(NewText, 1, Len(NewText) - 1)
                Else
                    NewText = "1"
                End If
                bkrs.Fields("BookCategory").Value = NewText
                ' The new text is compared with the value read from the database, so only changed
                ' rows are sent. Otherwise the pending edit is cancelled.
                If bkrs.Fields("BookCategory").Value <> bkrs.Fields("BookCategory").UnderlyingValue Then
                    bkrs.UpdateBatch()

                Else
                    bkrs.CancelUpdate()
                End If
                ' Stops early if the cursor has already run past the last book.
                If bkrs.EOF Then Exit For
                bkrs.MoveNext()
            Next i
            ' catrs is released here without being closed, so the cleanup block below finds it
            ' Nothing and skips it.
            catrs = Nothing
            System.GC.Collect()
            'Add Categories to the Form's List(s).
            Dim ListRS As ADODB.Recordset
            Dim strChapSQL As String
            Dim strTableName As String
            ' The inner join with DISTINCT lists each category used by at least one book once,
            ' sorted by name. Categories with no books are left out.
            strChapSQL = "SELECT Distinct BooksCategoriesTbl.CategoryID, CategoryName FROM BooksCategoriesTbl INNER JOIN " & _
                " CategoriesTbl ON " & _
                " BooksCategoriesTbl.CategoryID = CategoriesTbl.CategoryID order by CategoryName ASC"
            strTableName = ""
            ListRS = GetRS(strChapSQL, strTableName)
            frmDorberexLibrary.lstbxCategories.Items.Clear()

            'Create List.
            If Not ListRS Is Nothing Then
                ' The picker gets only a placeholder item with ID -1 and an empty name. The
                ' category names themselves go into lstbxCategories.
                frmDorberexLibrary.cbCategoryPicker.Items.Add(New CategoriesListItem(-1, ""))
                For i = 0 To ListRS.RecordCount - 1
                    'Add to list.
                    frmDorberexLibrary.lstbxCategories.Items.Add(New CategoriesListItem(ListRS.Fields("CategoryID").Value, ListRS.Fields("CategoryName").Value))
                    ListRS.MoveNext()
                Next i
                If ListRS.State And ADODB.ObjectStateEnum.adStateOpen Then
                    ListRS.Close()
                End If
                ListRS = Nothing
            End If
        End If
        GoTo CategoryFinishedNow

' This label has no statements of its own, so an error runs the same cleanup as a normal finish.
CategoryBuildError:

CategoryFinishedNow:
        ' Each recordset and connection is closed only if its state has the open bit set, then
        ' released. This handles objects that were never opened because an error came first.
        If Not bkrs Is Nothing Then
            If bkrs.State And ADODB.ObjectStateEnum.adStateOpen Then
                bkrs.Close()
            End If
            bkrs = Nothing
            System.GC.Collect()
        End If
        If Not catrs Is Nothing Then
            If catrs.State And ADODB.ObjectStateEnum.adStateOpen Then
                catrs.Close()
            End If
            catrs = Nothing
            System.GC.Collect()
        End If
        If Not bkcnn Is Nothing Then
            If bkcnn.State And ADODB.ObjectStateEnum.adStateOpen Then
                bkcnn.Close()
            End If
            bkcnn = Nothing
            System.GC.Collect()
        End If
        If Not catcnn Is Nothing Then
            If catcnn.State And ADODB.ObjectStateEnum.adStateOpen Then
                catcnn.Close()
            End If
            catcnn = Nothing
            System.GC.Collect()
        End If
        CategoryBuilder = True
    End Function
    ''' <summary>
    ''' Looks at the stored data type of Version_ID rather than its value to decide whether the file
    ''' needs converting.
    ''' </summary>
    Public Sub PreTestForOldFileFormat(ByRef ConnXStr As String)
        Dim rsFileFormat As ADODB.Recordset
        Dim strFileSQL As String
        Dim strFileTable As String
        'Find out if the file functions with the old field format or not.
        'changed for 2.1, Looking for & fixing changed field types.
        On Error GoTo FileFormatError
        strFileSQL = "SELECT * FROM FileVersionInfoTbl"
        strFileTable = ""
        rsFileFormat = GetRS(strFileSQL, strFileTable)
        If Not rsFileFormat Is Nothing Then
            ' A double-typed Version_ID is treated as the old format. The Convert step changes the
            ' column to Text(25) and rewrites it with the current version.
            If rsFileFormat.Fields("Version_ID").Type = ADODB.DataTypeEnum.adDouble Then
                'If it's a double, change "strFileTable" to new and then call table builder. Otherwise it does nothing.
                strFileTable = "FileVersionInfoTblConvert"
                AddATable(strFileTable)
            End If
        End If

        ' Normal path cleanup. If AddATable raises instead, control passes to FileFormatError,
        ' which releases the recordset in the same way.
        If Not rsFileFormat Is Nothing Then
            If rsFileFormat.State And ADODB.ObjectStateEnum.adStateOpen Then
                rsFileFormat.Close()
            End If
            rsFileFormat = Nothing
            System.GC.Collect()
        End If
        Exit Sub
FileFormatError:
        If Not rsFileFormat Is Nothing Then
            If rsFileFormat.State And ADODB.ObjectStateEnum.adStateOpen Then
                rsFileFormat.Close()
            End If
            rsFileFormat = Nothing
            System.GC.Collect()
        End If

        ' Only this error code shows the lost-connection message, unloads the forms and ends the
        ' program. Every other error is cleared and ignored, so the caller carries on.
        If Err.Number = -2147217865 Then 'May = 0x80040E37
            MsgBox("It appears that you have lost the connection to your Library file." & vbNewLine & "If you are trying to open a Library located on another machine then" & vbNewLine & "try opening a window on that folder to make sure that you can reach the file" & vbNewLine & "and then restart the program.")
            Err.Clear()
            UnloadAllForms("Bob")
            End
        Else
            Err.Clear()
        End If
    End Sub
End Module
