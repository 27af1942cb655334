Option Strict Off
Option Explicit On

Imports ADODB
Imports System.IO

Partial Module DorberexFunctions

#Region " Types and Windows declarations "

    Public Structure LARGE_INTEGER
        Dim LowPart As Integer
        Dim HighPart As Integer
    End Structure

    ''' <summary>
    ''' One fixed disk as GetDisk finds it: its letter and its free bytes.
    ''' </summary>
    Public Structure DriveFreeSpace
        Dim HD_M_DriveLetter As String
        Dim HD_M_FreeSpaceInBytes As Decimal
    End Structure

    ''' <summary>
    ''' One special folder as LoadCSIDLs lists it.
    ''' </summary>
    Public Structure CSIDLEntry
        Dim CSIDL As Integer
        Dim Desc As String
        Dim Tip As Integer
    End Structure

    ' user32 exists only on Windows; elsewhere a call raises an error that the caller must take.
    Public Declare Function FindWindow Lib "user32" Alias "FindWindowA" (ByVal lpClassName As String, ByVal lpWindowName As String) As Integer
    Public Declare Function ShowWindow Lib "user32" (ByVal hwnd As Integer, ByVal nCmdShow As Integer) As Integer
    Public Declare Function SendMessage Lib "user32" Alias "SendMessageA" (ByVal hwnd As Integer, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer

#End Region

#Region " Library: open, lists, records "

    ' The path of the library that cnDorberexLibrary has open.
    Private strOpenLibraryPath As String = ""

    ''' <summary>
    ''' Opens strLibraryPath (the default library under My eBooks\Libraries when none is set, made
    ''' from bin\Template.rrs the first time) on cnDorberexLibrary and reads all its books into
    ''' rsDorberexLibrary. With blnFillList the library window's book list is refilled with the
    ''' books of the current category (lngCurrentCategory above 1), or of strCurrentAuthor when
    ''' blnByAuthor is set, and the current book is selected. blnQuiet leaves out the message for
    ''' a missing file. Returns False when the library can't be opened.
    ''' </summary>
    Public Function OpenDorberexLibrary(ByVal blnFillList As Boolean, ByVal blnQuiet As Boolean, ByVal blnByAuthor As Boolean) As Boolean
        Dim strDefaultLibrary As String = sUserDocPath & "\My eBooks\Libraries\Library.rrl"
        Dim BookData As BookListItem
        Dim i As Integer

        On Error GoTo OpenError

        If strLibraryPath = "" Then strLibraryPath = strDefaultLibrary
        If Not File.Exists(strLibraryPath) Then
            If strLibraryPath = strDefaultLibrary Then
                File.Copy(My.Application.Info.DirectoryPath & "\bin\Template.rrs", strLibraryPath)
            Else
                If Not blnQuiet Then MsgBox("The Library file" & vbNewLine & strLibraryPath & vbNewLine & "could not be found.")
                OpenDorberexLibrary = False
                Exit Function
            End If
        End If
        strDorberexConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Jet OLEDB:Database Password = 6dmpQ4DuJdSaFj2keh;Data Source=" & strLibraryPath & ";"

        ' The connection stays open while the same library is in use, so recordsets opened on it
        ' (rsDorberexBook) keep working.
        If cnDorberexLibrary Is Nothing OrElse Not CBool(cnDorberexLibrary.State And ADODB.ObjectStateEnum.adStateOpen) OrElse strOpenLibraryPath <> strLibraryPath Then
            If Not cnDorberexLibrary Is Nothing Then
                If cnDorberexLibrary.State And ADODB.ObjectStateEnum.adStateOpen Then cnDorberexLibrary.Close()
            End If
            cnDorberexLibrary = New ADODB.Connection
            cnDorberexLibrary.CursorLocation = CursorLocationEnum.adUseClient
            cnDorberexLibrary.Open(strDorberexConnectionString & "Mode=Read|Write")
            strOpenLibraryPath = strLibraryPath
            PreTestForOldFileFormat(strDorberexConnectionString)
        End If

        If Not rsDorberexLibrary Is Nothing Then
            If rsDorberexLibrary.State And ADODB.ObjectStateEnum.adStateOpen Then rsDorberexLibrary.Close()
        End If
        ' The list's filter is the query's, its values as parameters: the author by name, the
        ' category through the dotted list in BookCategory ("1.4.9").
        Dim cmd As New ADODB.Command
        cmd.ActiveConnection = cnDorberexLibrary
        If blnFillList And blnByAuthor Then
            SQLDorberexLibrary = "SELECT * FROM BooksTbl WHERE BookAuthor = ? ORDER BY BookNormalizedTitle ASC, BookID ASC"
            cmd.Parameters.Append(cmd.CreateParameter("BookAuthor", DataTypeEnum.adVarWChar, ParameterDirectionEnum.adParamInput, 255, strCurrentAuthor))
        ElseIf blnFillList And lngCurrentCategory > 1 Then
            SQLDorberexLibrary = "SELECT * FROM BooksTbl WHERE BookCategory = ? OR BookCategory LIKE ? OR BookCategory LIKE ? OR BookCategory LIKE ? ORDER BY BookNormalizedTitle ASC, BookID ASC"
            For Each strPattern As String In New String() {"#", "#.%", "%.#", "%.#.%"}
                cmd.Parameters.Append(cmd.CreateParameter("BookCategory", DataTypeEnum.adVarWChar, ParameterDirectionEnum.adParamInput, 255, Replace(strPattern, "#", CStr(lngCurrentCategory))))
            Next
        Else
            SQLDorberexLibrary = "SELECT * FROM BooksTbl ORDER BY BookNormalizedTitle ASC, BookID ASC"
        End If
        cmd.CommandText = SQLDorberexLibrary
        rsDorberexLibrary = New ADODB.Recordset
        rsDorberexLibrary.Open(cmd, , CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockBatchOptimistic)

        If blnFillList Then
            frmDorberexLibrary.lstbxBooks.Items.Clear()
            If rsDorberexLibrary.RecordCount > 0 Then
                rsDorberexLibrary.MoveFirst()
                Do While Not rsDorberexLibrary.EOF
                    BookData = New BookListItem(CInt(rsDorberexLibrary.Fields("BookID").Value), rsDorberexLibrary.Fields("BookNormalizedTitle").Value & "", rsDorberexLibrary.Fields("BookAuthor").Value & "", rsDorberexLibrary.Fields("BookCategory").Value & "", rsDorberexLibrary.Fields("BookOriginalTextFileLocation").Value & "")
                    frmDorberexLibrary.lstbxBooks.Items.Add(BookData)
                    rsDorberexLibrary.MoveNext()
                Loop
                rsDorberexLibrary.MoveFirst()
            End If
            ' The book shared among the viewers stays selected when it is in the list; otherwise
            ' the first book is.
            If frmDorberexLibrary.lstbxBooks.Items.Count > 0 Then
                For i = 0 To frmDorberexLibrary.lstbxBooks.Items.Count - 1
                    If CType(frmDorberexLibrary.lstbxBooks.Items(i), BookListItem).BookID = lngCurrentBook_IDAmongViewers Then Exit For
                Next i
                If i = frmDorberexLibrary.lstbxBooks.Items.Count Then i = 0
                frmDorberexLibrary.lstbxBooks.SelectedIndex = i
            End If
            frmDorberexLibrary.cmdOpenBook.Enabled = frmDorberexLibrary.lstbxBooks.Items.Count > 0
        End If

        OpenDorberexLibrary = True
        Exit Function

OpenError:
        If Not blnQuiet Then MsgBox("The Library file" & vbNewLine & strLibraryPath & vbNewLine & "could not be opened." & vbNewLine & Err.Description)
        Err.Clear()
        OpenDorberexLibrary = False
    End Function

    ''' <summary>
    ''' Fills the combo with a blank entry and then the categories, by name: every category when
    ''' blnAllCategories is set (for assigning them), otherwise only those that books use (for
    ''' filtering). The library window's category list gets the same categories.
    ''' </summary>
    Public Function GatherCategories(ByRef cbCategories As ComboBox, ByVal blnAllCategories As Boolean) As Boolean
        Dim ListRS As ADODB.Recordset
        Dim strSQL As String
        Dim lstbxCategories As ListBox = Nothing

        If blnAllCategories Then
            strSQL = "SELECT CategoryID, CategoryName FROM CategoriesTbl ORDER BY CategoryName ASC"
        Else
            strSQL = "SELECT Distinct BooksCategoriesTbl.CategoryID, CategoryName FROM BooksCategoriesTbl INNER JOIN " & _
                " CategoriesTbl ON " & _
                " BooksCategoriesTbl.CategoryID = CategoriesTbl.CategoryID order by CategoryName ASC"
        End If
        ListRS = GetRS(strSQL, "")
        If ListRS Is Nothing Then
            GatherCategories = False
            Exit Function
        End If
        If TypeOf cbCategories.FindForm() Is frmDorberexLibrary Then
            lstbxCategories = CType(cbCategories.FindForm(), frmDorberexLibrary).lstbxCategories
            lstbxCategories.Items.Clear()
        End If

        cbCategories.Items.Clear()
        cbCategories.Items.Add(New CategoriesListItem(-1, ""))
        Do While Not ListRS.EOF
            cbCategories.Items.Add(New CategoriesListItem(ListRS.Fields("CategoryID").Value, ListRS.Fields("CategoryName").Value & ""))
            If Not lstbxCategories Is Nothing Then lstbxCategories.Items.Add(New CategoriesListItem(ListRS.Fields("CategoryID").Value, ListRS.Fields("CategoryName").Value & ""))
            ListRS.MoveNext()
        Loop
        ListRS.Close()
        ListRS = Nothing
        GatherCategories = True
    End Function

    ''' <summary>
    ''' Fills the combo with a blank entry and then each author of the library once, by name.
    ''' </summary>
    Public Function GatherAuthors(ByRef cbAuthors As ComboBox) As Boolean
        Dim ListRS As ADODB.Recordset

        ListRS = GetRS("SELECT DISTINCT BookAuthor FROM BooksTbl ORDER BY BookAuthor ASC", "")
        If ListRS Is Nothing Then
            GatherAuthors = False
            Exit Function
        End If
        cbAuthors.Items.Clear()
        cbAuthors.Items.Add("")
        Do While Not ListRS.EOF
            If ListRS.Fields("BookAuthor").Value & "" <> "" Then cbAuthors.Items.Add(ListRS.Fields("BookAuthor").Value & "")
            ListRS.MoveNext()
        Loop
        ListRS.Close()
        ListRS = Nothing
        GatherAuthors = True
    End Function

    ''' <summary>
    ''' Returns the rows of SQL as a client-side recordset detached from the database, read
    ''' through its own connection on ConnXStr, or on the open library when ConnXStr is "". Any
    ''' error, such as a file that won't open, returns Nothing.
    ''' </summary>
    Public Function GetRS(ByRef SQL As String, Optional ByRef ConnXStr As String = "") As ADODB.Recordset
        Dim rs As New ADODB.Recordset
        Dim cn As New ADODB.Connection

        On Error GoTo HandleErr

        If ConnXStr = "" Then
            cn.Open(strDorberexConnectionString & "Mode=Read")
        Else
            cn.Open(ConnXStr)
        End If

        With rs
            .ActiveConnection = cn
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .LockType = ADODB.LockTypeEnum.adLockOptimistic
            .CursorType = ADODB.CursorTypeEnum.adOpenStatic
            .Source = SQL
            .Open()
            ' Detached, the rows stay readable after the connection closes below.
            .ActiveConnection = Nothing
        End With

        GetRS = rs
        If cn.State And ADODB.ObjectStateEnum.adStateOpen Then cn.Close()
        cn = Nothing
        Exit Function

HandleErr:
        Err.Clear()
        If rs.State And ADODB.ObjectStateEnum.adStateOpen Then rs.Close()
        If cn.State And ADODB.ObjectStateEnum.adStateOpen Then cn.Close()
        GetRS = Nothing
    End Function

    ''' <summary>
    ''' Counts the rows of TableName; GCWhereClause, when given, carries its own WHERE keyword.
    ''' ConnXStr "" counts in the open library. Returns -1 on any error.
    ''' </summary>
    Public Function GetCount(ByRef TableName As String, Optional ByRef GCWhereClause As String = "", Optional ByRef ConnXStr As String = "") As Integer
        Dim rs As ADODB.Recordset
        Dim SQL As String

        If GCWhereClause <> "" Then
            SQL = "SELECT COUNT (*) FROM " & TableName & " " & GCWhereClause
        Else
            SQL = "SELECT COUNT (*) FROM " & TableName
        End If
        rs = GetRS(SQL, ConnXStr)
        If rs Is Nothing Then
            GetCount = -1
        ElseIf Not rs.BOF And Not rs.EOF Then
            GetCount = CInt(rs(0).Value)
        Else
            GetCount = 0
        End If
    End Function

    ''' <summary>
    ''' Writes the BooksCategoriesTbl row that puts a book in General, category 1.
    ''' </summary>
    Public Sub LinkBookToGeneral(ByVal lngID As Integer)
        Dim cmd As New ADODB.Command
        cmd.ActiveConnection = cnDorberexLibrary
        cmd.CommandText = "INSERT INTO BooksCategoriesTbl (BookID, CategoryID) VALUES (?, 1)"
        cmd.Parameters.Append(cmd.CreateParameter("BookID", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , lngID))
        cmd.Execute()
    End Sub

    ''' <summary>
    ''' Saves the comment of a book through the library recordset, whose filter is then put back.
    ''' </summary>
    Public Function SetMyComment(ByVal lngID As Integer, ByVal strComment As String) As Boolean
        On Error GoTo ErrHandler
        Dim oFilter As Object = rsDorberexLibrary.Filter
        rsDorberexLibrary.Filter = "BookID=" & lngID
        If rsDorberexLibrary.RecordCount = 0 Then GoTo ErrHandler
        rsDorberexLibrary.Fields("BookComment").Value = strComment
        rsDorberexLibrary.UpdateBatch(AffectEnum.adAffectCurrent)
        rsDorberexLibrary.Filter = oFilter
        SetMyComment = True
        Exit Function
ErrHandler:
        Err.Clear()
        SetMyComment = False
    End Function

    ''' <summary>
    ''' Marks a page of a book (the left-hand page index) as its bookmark, through the library
    ''' recordset, so the viewers see it at once; its filter is then put back.
    ''' </summary>
    Public Function SetMyBookmark(ByVal lngID As Integer, ByVal nPage As Short) As Boolean
        On Error GoTo ErrHandler
        Dim oFilter As Object = rsDorberexLibrary.Filter
        rsDorberexLibrary.Filter = "BookID=" & lngID
        If rsDorberexLibrary.RecordCount = 0 Then GoTo ErrHandler
        rsDorberexLibrary.Fields("BookMarkedAt").Value = nPage
        rsDorberexLibrary.UpdateBatch(AffectEnum.adAffectCurrent)
        rsDorberexLibrary.Filter = oFilter
        SetMyBookmark = True
        Exit Function
ErrHandler:
        Err.Clear()
        SetMyBookmark = False
    End Function

    ''' <summary>
    ''' Takes a book out of the library: its pages, chapters, category links and its row.
    ''' </summary>
    Public Function DeleteABook(ByVal lngID As Integer) As Boolean
        On Error GoTo ErrHandler
        Dim cmd As New ADODB.Command
        cmd.ActiveConnection = cnDorberexLibrary
        cmd.Parameters.Append(cmd.CreateParameter("BookID", DataTypeEnum.adInteger, ParameterDirectionEnum.adParamInput, , lngID))
        For Each strTable As String In New String() {"PagesTbl", "CHAPSTBL", "BooksCategoriesTbl", "BooksTbl"}
            cmd.CommandText = "DELETE * FROM " & strTable & " WHERE BookID = ?"
            cmd.Execute()
        Next
        DeleteABook = True
        Exit Function
ErrHandler:
        MsgBox("The book could not be deleted." & vbNewLine & Err.Description)
        Err.Clear()
        DeleteABook = False
    End Function

    ''' <summary>
    ''' Checks the edited details of the library window before SetMyMeta stores them: a book needs
    ''' a title and an author. Shows what is missing and returns False.
    ''' </summary>
    Public Function ValidateMyMeta(ByVal lngID As Integer) As Boolean
        Dim strProblem As String = ""
        With frmDorberexLibrary
            If Trim(._tbMetaData_1.Text) = "" Then strProblem = "A Title is needed."
            If Trim(._tbMetaData_2.Text) = "" Then strProblem = "An Author is needed."
        End With
        If strProblem <> "" Then
            MsgBox(strProblem, MsgBoxStyle.Exclamation, "Book details")
            Return False
        End If
        Return True
    End Function

#End Region

#Region " Windows, settings, system "

    Private intMyPosTop As Integer
    Private intMyPosLeft As Integer
    Private ctlLockedWindow As Control

    ''' <summary>
    ''' Remembers where the form stands, so the next window opens at the same place; a minimized
    ''' or maximized form is not remembered.
    ''' </summary>
    Public Sub FormPosSave(ByRef frm As Form)
        If frm.WindowState = FormWindowState.Normal Then
            intMyPosTop = frm.Top
            intMyPosLeft = frm.Left
            blnMyPos = True
        End If
    End Sub

    ''' <summary>
    ''' Moves the form to the place FormPosSave remembered; False when there is none.
    ''' </summary>
    Public Function FormPosRestore(ByRef frm As Form) As Boolean
        If Not blnMyPos Then Return False
        frm.Top = intMyPosTop
        frm.Left = intMyPosLeft
        Return True
    End Function

    ''' <summary>
    ''' Holds off the layout of the window with this handle until UnlockWindow.
    ''' </summary>
    Public Sub LockWindow(ByVal hwnd As Integer)
        ctlLockedWindow = Control.FromHandle(New IntPtr(hwnd))
        If Not ctlLockedWindow Is Nothing Then ctlLockedWindow.SuspendLayout()
    End Sub

    Public Sub UnlockWindow()
        If Not ctlLockedWindow Is Nothing Then ctlLockedWindow.ResumeLayout()
        ctlLockedWindow = Nothing
    End Sub

    ''' <summary>
    ''' Runs a program and waits until it ends; returns its exit code, or -1 when it can't be
    ''' started.
    ''' </summary>
    Public Function ExecCmd(ByRef cmdline As String) As Integer
        Try
            Dim p As Process = Process.Start(cmdline)
            p.WaitForExit()
            Return p.ExitCode
        Catch ex As Exception
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' True when Word, through which a book is printed for binding, can be started.
    ''' </summary>
    Public Function WordIsAvailable() As Boolean
        Try
            Return CreateObject("Word.Application") IsNot Nothing
        Catch
            Return False
        End Try
    End Function

    ''' <summary>
    ''' True on Windows Vista and later Windows versions.
    ''' </summary>
    Public Function IsWinVista() As Boolean
        Return Environment.OSVersion.Platform = PlatformID.Win32NT And Environment.OSVersion.Version.Major >= 6
    End Function

    ''' <summary>
    ''' Each word with a capital first letter: "john smith" gives "John Smith".
    ''' </summary>
    Public Function ProperCase(ByVal strText As String) As String
        Return StrConv(strText, VbStrConv.ProperCase)
    End Function

    ''' <summary>
    ''' Reads the settings that RRRDF_Utility keeps in its own plain INI file.
    ''' </summary>
    Public Function getPGDBIniData() As RRGPSettings
        Dim sLines() As String
        Dim sCurrentLine() As String
        Dim mySettings As New RRGPSettings

        sLines = Split(File.ReadAllText(sCommonApplicationDataPath & "\RetroReader\Settings\RetroReaderDownloadUtility.ini").Replace(vbCrLf, vbLf), vbLf)
        For i As Integer = 0 To sLines.Length - 1
            sCurrentLine = Split(sLines(i), "=", 2)
            If sCurrentLine.Length = 2 Then
                If sCurrentLine(1).Trim <> "" Then
                    Select Case sCurrentLine(0)
                        Case "DownloadFrom"
                            mySettings.DownloadFrom = sCurrentLine(1)
                        Case "LastSuccessfulDownloadDate"
                            mySettings.LastSuccessfulDownloadDate = sCurrentLine(1)
                        Case "LastSuccessfulExtractDate"
                            mySettings.LastSuccessfulExtractDate = sCurrentLine(1)
                        Case "Successful"
                            mySettings.Successful = sCurrentLine(1)
                    End Select
                End If
            End If
        Next
        Return mySettings
    End Function

    ''' <summary>
    ''' Loads the user settings (pulled*) from the user's INI; a setting not saved yet keeps the
    ''' default that DorberexGlobals gives it. The numbers are the UserSetting keys that the
    ''' program writes them under.
    ''' </summary>
    Public Sub LoadPulledSettings(ByVal sCryptoKey As String)
        Dim sIni As String = sApplicationDataPath & sIniPath
        pulledFontSize = ReadIni(sIni, "Settings", "UserSetting02", pulledFontSize, sCryptoKey)
        pulledComment = ReadIni(sIni, "Settings", "UserSetting03", pulledComment, sCryptoKey)
        pulledMinimizeWhenReading = ReadIni(sIni, "Settings", "UserSetting04", pulledMinimizeWhenReading, sCryptoKey)
        pulledSingleClickPageTurning = CBool(ReadIni(sIni, "Settings", "UserSetting05", CStr(pulledSingleClickPageTurning), sCryptoKey))
        pulledShowAgentCharacter = ReadIni(sIni, "Settings", "UserSetting06", pulledShowAgentCharacter, sCryptoKey)
        pulledScreenSizeAtStartup = ReadIni(sIni, "Settings", "UserSetting07", pulledScreenSizeAtStartup, sCryptoKey)
        pulledAutoBookmark = ReadIni(sIni, "Settings", "UserSetting08", pulledAutoBookmark, sCryptoKey)
        pulledAIFirstName = ReadIni(sIni, "Settings", "UserSetting09", pulledAIFirstName, sCryptoKey)
        pulledTTSType = ReadIni(sIni, "Settings", "UserSetting10", pulledTTSType, sCryptoKey)
        pulledAgentScale = ReadIni(sIni, "Settings", "UserSetting11", pulledAgentScale, sCryptoKey)
        pulledAgentSpeed = ReadIni(sIni, "Settings", "UserSetting12", pulledAgentSpeed, sCryptoKey)
        pulledAgentPitch = ReadIni(sIni, "Settings", "UserSetting13", pulledAgentPitch, sCryptoKey)
        pulledAgentVoice = ReadIni(sIni, "Settings", "UserSetting14", pulledAgentVoice, sCryptoKey)
        pulledLastBookViewed = ReadIni(sIni, "Settings", "UserSetting15", pulledLastBookViewed, sCryptoKey)
        pulledBookmark_Color = ReadIni(sIni, "Settings", "UserSetting16", pulledBookmark_Color, sCryptoKey)
        pulledMobilePageWidth = ReadIni(sIni, "Settings", "UserSetting17", pulledMobilePageWidth, sCryptoKey)
        pulledMobilePageHeight = ReadIni(sIni, "Settings", "UserSetting18", pulledMobilePageHeight, sCryptoKey)
        pulledMobileFontface = ReadIni(sIni, "Settings", "UserSetting19", pulledMobileFontface, sCryptoKey)
        pulledMobileFontSize = ReadIni(sIni, "Settings", "UserSetting20", pulledMobileFontSize, sCryptoKey)
        pulledMobileBG_Color = ReadIni(sIni, "Settings", "UserSetting21", pulledMobileBG_Color, sCryptoKey)
        pulledMobileFG_Color = ReadIni(sIni, "Settings", "UserSetting22", pulledMobileFG_Color, sCryptoKey)
        pulledMobileMaintainLineBreaks = ReadIni(sIni, "Settings", "UserSetting23", pulledMobileMaintainLineBreaks, sCryptoKey)
        pulledSapiVoice = ReadIni(sIni, "Settings", "UserSetting24", pulledSapiVoice, sCryptoKey)
        pulledSapiRate = ReadIni(sIni, "Settings", "UserSetting25", pulledSapiRate, sCryptoKey)
        pulledSapiVolume = ReadIni(sIni, "Settings", "UserSetting26", pulledSapiVolume, sCryptoKey)
        pulledSapiFormat = ReadIni(sIni, "Settings", "UserSetting27", pulledSapiFormat, sCryptoKey)
        pulledSapiAudioOutput = ReadIni(sIni, "Settings", "UserSetting28", pulledSapiAudioOutput, sCryptoKey)
        pulledSapiHighlightWordsPreference = ReadIni(sIni, "Settings", "UserSetting29", pulledSapiHighlightWordsPreference, sCryptoKey)
        pulledShowComment = ReadIni(sIni, "Settings", "UserSetting30", pulledShowComment, sCryptoKey)
        pulledShowRightPanel = ReadIni(sIni, "Settings", "UserSetting31", pulledShowRightPanel, sCryptoKey)
        pulledShowPreviewDuringClick = ReadIni(sIni, "Settings", "UserSetting32", pulledShowPreviewDuringClick, sCryptoKey)
        pulledLastTextExportLocation = ReadIni(sIni, "Settings", "UserSetting33", pulledLastTextExportLocation, sCryptoKey)
        pulledUseDefPreviewPic = ReadIni(sIni, "Settings", "UserSetting35", pulledUseDefPreviewPic, sCryptoKey)
        pulledPreviewPicPath = ReadIni(sIni, "Settings", "UserSetting36", pulledPreviewPicPath, sCryptoKey)
        pulledUseDefCommentPic = ReadIni(sIni, "Settings", "UserSetting37", pulledUseDefCommentPic, sCryptoKey)
        pulledCommentPicPath = ReadIni(sIni, "Settings", "UserSetting38", pulledCommentPicPath, sCryptoKey)
        pulledUseDefCategoriesPic = ReadIni(sIni, "Settings", "UserSetting39", pulledUseDefCategoriesPic, sCryptoKey)
        pulledCategoriesPicPath = ReadIni(sIni, "Settings", "UserSetting40", pulledCategoriesPicPath, sCryptoKey)
        pulledMobileFontFileAndPath = ReadIni(sIni, "Settings", "UserSetting41", pulledMobileFontFileAndPath, sCryptoKey)
    End Sub

#End Region

    ''' <summary>
    ''' Returns an in-memory copy of the picture so the file itself is not kept open.
    ''' </summary>
    Public Function LoadPictureCopy(ByVal strPath As String) As Image
        Using imgFile As Image = Image.FromFile(strPath)
            Return New Bitmap(imgFile)
        End Using
    End Function

End Module
