Imports System.Reflection
Imports System.Windows.Forms
Imports RetroReader

''' <summary>
''' Reading a book in frmDorberexViewer: turning, going to a page, finding, bookmarks, chapters
''' (frmChapters) and printing as a bound book. Each test opens a book of twenty pages, written
''' into a copy of the built Template.rrs, through the library's Open Book button.
''' </summary>
Public Class ReadingTests
    Implements IDisposable

    Private ReadOnly m_root As String = Path.Combine(Path.GetTempPath(), "ReadingTests" & Guid.NewGuid().ToString("N"))
    Private WithEvents m_boxAnswerer As New Timer With {.Interval = 100}
    ' The buttons the answerer may press on a message box or input box ("Yes|OK"), and the text it
    ' types first.
    Private m_answer As String = "OK"
    Private m_typed As String = ""
    Private m_boxes As New List(Of String)

    Private ReadOnly Property Viewer As frmDorberexViewer
        Get
            Return RetroReader.My.MyProject.Forms.frmDorberexViewer
        End Get
    End Property

    Public Sub New()
        DorberexGlobals.sApplicationDataPath = Path.Combine(m_root, "appdata")
        DorberexGlobals.sUserDocPath = Path.Combine(m_root, "docs")
        Directory.CreateDirectory(DorberexGlobals.sApplicationDataPath & "/RetroReader/Settings")
        Directory.CreateDirectory(DorberexGlobals.sUserDocPath)
        DorberexGlobals.strLibraryPath = Path.Combine(m_root, "Reading.rrl")
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "bin", "Template.rrs"), DorberexGlobals.strLibraryPath)
        DorberexGlobals.blnSharewareOnly = True
        DorberexGlobals.pulledAutoBookmark = "True"
        DorberexGlobals.pulledSingleClickPageTurning = False
        DorberexGlobals.lngCurrentCategory = 1
        DorberexGlobals.tmpProposedMarkOrChapterName = ""
        Assert.True(DorberexFunctions.OpenDorberexLibrary(False, True, False))

        ' Pages 0 to 3 are the title and blank pages; the text starts at 4. "needle" is on 9 and
        ' 14, chapter headings on 4 and 12; lines end in Environment.NewLine, as Create Now makes them.
        With DorberexGlobals.rsDorberexLibrary
            .AddNew()
            .Fields("BookID").Value = 7
            .Fields("BookTitle").Value = "The Test Book"
            .Fields("BookNormalizedTitle").Value = "Test Book, The"
            .Fields("BookAuthor").Value = "Ann Author"
            .Fields("BookComment").Value = "Kept for Sam."
            .Fields("BookFontSize").Value = 10
            .Fields("BookMarkedAt").Value = 4
            .Fields("BookPageCount").Value = 20
            .Fields("BookCategory").Value = "1"
            .Fields("BookCreationDate").Value = Today
            .Fields("BookEditedFromOriginal").Value = False
            ' The other particulars are left blank, as a book made from a plain text file has them.
            For i As Integer = 0 To .Fields.Count - 1
                If IsDBNull(.Fields(i).Value) Then .Fields(i).Value = ""
            Next
            .UpdateBatch()
        End With
        Dim rs As New ADODB.Recordset
        rs.Open("SELECT * FROM PagesTbl WHERE BookID=7", DorberexGlobals.cnDorberexLibrary, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockBatchOptimistic, ADODB.CommandTypeEnum.adCmdText)
        For n As Integer = 0 To 19
            rs.AddNew()
            rs.Fields("BookID").Value = 7
            rs.Fields("PageNumber").Value = n
            rs.Fields("PageContent").Value = PageText(n)
            rs.UpdateBatch()
        Next
        rs.Close()
        Dim ok As Boolean
        Answering("OK", "", Sub() ok = DorberexFunctions.OpenDorberexLibrary(True, False, False))
        Assert.True(ok, String.Join(";", m_boxes))

        ' The library lists the book; it is chosen and opened as a user does.
        RetroReader.My.MyProject.Forms.frmDorberexLibrary.Show()
        RetroReader.My.MyProject.Forms.frmDorberexLibrary.lstbxBooks.SelectedIndex = 0
        RetroReader.My.MyProject.Forms.frmDorberexLibrary.cmdOpenBook.PerformClick()
        Pump()
    End Sub

    Private Shared Function PageText(ByVal n As Integer) As String
        Select Case n
            Case 0 : Return "The Test Book"
            Case 1, 2, 3 : Return ""
            Case 4 : Return "CHAPTER 1" & Environment.NewLine & Environment.NewLine & "The Start" & Environment.NewLine & "Text of page 4."
            Case 12 : Return "II" & Environment.NewLine & Environment.NewLine & "The Middle" & Environment.NewLine & "Text of page 12."
            Case 9, 14 : Return "Text of page " & n & " with a needle in it."
            Case Else : Return "Text of page " & n & "."
        End Select
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        m_boxAnswerer.Stop()
        ' Closing the viewers, the library or the search window ends the program, so the windows
        ' are disposed without closing; the library is kept, as the other tests do.
        Viewer.NotifyIcon1.Visible = False
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If TypeOf f Is frmDorberexLibrary Then f.Hide() Else f.Dispose()
        Next
        If DorberexGlobals.cnDorberexLibrary IsNot Nothing AndAlso DorberexGlobals.cnDorberexLibrary.State = ADODB.ObjectStateEnum.adStateOpen Then DorberexGlobals.cnDorberexLibrary.Close()
        DorberexGlobals.rsDorberexBook = Nothing
        Directory.Delete(m_root, True)
    End Sub

    ' Answers each message box or input box the program shows: types m_typed into its text box
    ' and presses the button named m_answer.
    Private Sub m_boxAnswerer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles m_boxAnswerer.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If f.Modal AndAlso f.GetType().Assembly IsNot GetType(frmDorberexViewer).Assembly Then
                ' Mono's message box draws its text itself and keeps it in this field.
                Dim fi = f.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
                m_boxes.Add(If(fi Is Nothing, f.Text, CStr(fi.GetValue(f))))
                For Each c As Control In AllControls(f)
                    If TypeOf c Is TextBox Then c.Text = m_typed
                Next
                For Each c As Control In AllControls(f)
                    If TypeOf c Is Button AndAlso m_answer.Split("|"c).Contains(c.Text.Replace("&", "")) Then
                        DirectCast(c, Button).PerformClick()
                        Exit For
                    End If
                Next
            End If
        Next
    End Sub

    Private Shared Function AllControls(ByVal c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control).SelectMany(Function(x) {x}.Concat(AllControls(x)))
    End Function

    Private Sub Answering(ByVal answer As String, ByVal typed As String, ByVal act As Action)
        m_answer = answer
        m_typed = typed
        m_boxes.Clear()
        m_boxAnswerer.Start()
        act()
        Pump()
        m_boxAnswerer.Stop()
    End Sub

    Private Shared Sub Pump()
        For i As Integer = 1 To 20
            Application.DoEvents()
        Next
    End Sub

    ' Raises a control's event as Windows does when the mouse, a key or the focus acts on it
    ' (OnClick, OnKeyUp, OnMouseDown, OnLeave...).
    Private Shared Sub Raise(ByVal target As Control, ByVal name As String, ByVal e As EventArgs)
        GetType(Control).GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(target, {e})
    End Sub

    Private Shared Function StoredBookmark() As Integer
        Return CInt(DorberexFunctions.GetRS("SELECT BookMarkedAt FROM BooksTbl WHERE BookID=7", "").Fields(0).Value)
    End Function

    Private Sub Nav(ByVal index As Integer)
        CType(Viewer.Controls.Find("_cmdNav_" & index, True)(0), Button).PerformClick()
    End Sub

    Private Sub Key(ByVal k As Keys)
        ' The window sees the key first (KeyPreview).
        Raise(Viewer, "OnKeyUp", New KeyEventArgs(k))
    End Sub

    <Fact>
    Public Sub AnOpenedBookTurnsGoesToAPageAndFinds()
        Assert.True(Viewer.Visible)
        Assert.Equal(4, DorberexGlobals.nCurrentPage)
        Assert.Contains("Text of page 4.", Viewer.Text1.Text)
        Assert.Contains("Text of page 5.", Viewer.Text2.Text)
        Assert.Equal("Page 1 of 16", Viewer.mnuPagePosition.Text)

        ' Turning: >, the arrow keys, >|, |<; a click on a page turns only when single-click
        ' turning is on.
        Nav(3)
        Assert.Equal(6, DorberexGlobals.nCurrentPage)
        Key(Keys.Right)
        Assert.Equal(8, DorberexGlobals.nCurrentPage)
        Key(Keys.Left)
        Assert.Equal(6, DorberexGlobals.nCurrentPage)
        Raise(Viewer.Text2, "OnClick", EventArgs.Empty)
        Assert.Equal(6, DorberexGlobals.nCurrentPage)
        Viewer.mnuUIpageturn.PerformClick()
        Raise(Viewer.Text2, "OnClick", EventArgs.Empty)
        Assert.Equal(8, DorberexGlobals.nCurrentPage)
        Raise(Viewer.Text1, "OnClick", EventArgs.Empty)
        Assert.Equal(6, DorberexGlobals.nCurrentPage)
        Nav(5)
        Assert.Equal(18, DorberexGlobals.nCurrentPage)
        Assert.Equal("Page 15 of 16", Viewer.mnuPagePosition.Text)
        Nav(0)
        Assert.Equal(4, DorberexGlobals.nCurrentPage)

        ' Holding >> for two seconds jumps 4 pages and 4 more for each second.
        Raise(Viewer._cmdNav_4, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
        CatalogBrowserTests.Pump(Function() Viewer.mnuPagePosition.Text = "Moving to page 9")
        Assert.Equal("Moving to page 9", Viewer.mnuPagePosition.Text)
        Raise(Viewer._cmdNav_4, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
        Nav(4)
        Assert.Equal(16, DorberexGlobals.nCurrentPage)

        ' Go to page 7: the spread of stored pages 10 and 11.
        Answering("OK", "7", Sub() Viewer.mnuGoToPage.PerformClick())
        Assert.Equal(10, DorberexGlobals.nCurrentPage)

        ' Find "needle" (pages 9 and 14) from page 4; Enter in the search box runs it.
        Nav(0)
        Viewer.mnuFindinText.PerformClick()
        Viewer.tbToSearchFor.Text = "needle"
        Key(Keys.Return)
        Assert.False(Viewer.fraToSearchFor.Visible)
        Assert.Equal(8, DorberexGlobals.nCurrentPage)
        Assert.Equal("needle", Viewer.Text2.SelectedText)
        Assert.True(Viewer.mnuFindNext.Enabled)
        Viewer.mnuFindNext.PerformClick()
        Assert.Equal(14, DorberexGlobals.nCurrentPage)
        Assert.Equal("needle", Viewer.Text1.SelectedText)
        ' Past the last hit the search starts again from the first, and says so.
        Answering("OK", "", Sub() Viewer.mnuFindNext.PerformClick())
        Assert.Equal(8, DorberexGlobals.nCurrentPage)
        Assert.Equal({"End of book reached. Searched from beginning."}, m_boxes)
    End Sub

    <Fact>
    Public Sub GoToPageWithANumberPastAShortIsRefused()
        Answering("OK", "40000", Sub() Viewer.mnuGoToPage.PerformClick())
        Assert.Contains("Please enter a number.", m_boxes)
        Assert.Equal(4, DorberexGlobals.nCurrentPage)
    End Sub

    <Fact>
    Public Sub PrintingIsRefusedInTheTrialAndOtherwiseWritesTheFrontAndBackDocuments()
        Dim front As String = Path.Combine(DorberexGlobals.sUserDocPath, "The_Test_Book_FrontPrint.doc")
        Dim back As String = Path.Combine(DorberexGlobals.sUserDocPath, "The_Test_Book_BackPrint.doc")

        Answering("OK", "", Sub() Viewer.mnuPrint.PerformClick())
        Assert.Equal({"Printing only allowed from the registered version of Retro Reader"}, m_boxes)
        Assert.False(File.Exists(front))

        DorberexGlobals.blnSharewareOnly = False
        Answering("Yes|OK", "", Sub() Viewer.mnuPrint.PerformClick())
        Assert.Equal(2, m_boxes.Count)
        Assert.StartsWith("Your Book has been created as two Word Documents", m_boxes(1))
        ' The front holds pages 0, 3, 4, 7, 8 ... and the back 1, 2, 5, 6 ..., with the comment
        ' on the inside cover (page 1).
        Dim frontText As String = File.ReadAllText(front)
        Dim backText As String = File.ReadAllText(back)
        Assert.Contains("Text of page 4.", frontText)
        Assert.Contains("Text of page 7.", frontText)
        Assert.DoesNotContain("Text of page 5.", frontText)
        Assert.Contains("Text of page 5.", backText)
        Assert.Contains("Kept for Sam.", backText)
        Assert.DoesNotContain("Kept for Sam.", frontText)
    End Sub

    <Fact>
    Public Sub ABookmarkIsStoredInBooksTblAndSetByItselfOnLeavingWhenAutoBookmarkIsOn()
        Key(Keys.Right)
        Key(Keys.Right)
        Key(Keys.Right)
        Viewer.mnuBookmark.PerformClick()
        Assert.Equal(10, StoredBookmark())
        Assert.True(Viewer.lnBookmark.Visible)
        Key(Keys.Right)
        Assert.False(Viewer.lnBookmark.Visible)

        ' Without the automatic bookmark, Close leaves it where it was; the book opens there again.
        DorberexGlobals.pulledAutoBookmark = "False"
        Answering("OK", "", Sub() Viewer.mnuClose.PerformClick())
        Assert.False(Viewer.Visible)
        Assert.True(RetroReader.My.MyProject.Forms.frmDorberexLibrary.Visible)
        Assert.Equal(10, StoredBookmark())
        RetroReader.My.MyProject.Forms.frmDorberexLibrary.cmdOpenBook.PerformClick()
        Assert.Equal(10, DorberexGlobals.nCurrentPage)
        Assert.True(Viewer.lnBookmark.Visible)

        DorberexGlobals.pulledAutoBookmark = "True"
        Key(Keys.Right)
        Answering("OK", "", Sub() Viewer.mnuOpenBook.PerformClick())
        Assert.Equal(12, StoredBookmark())
    End Sub

    <Fact>
    Public Sub TheViewerMinimisesToTheTrayAndComesBack()
        Viewer.mnuMinimize.PerformClick()
        Assert.False(Viewer.Visible)
        Assert.True(Viewer.NotifyIcon1.Visible)
        Viewer.TrayRestore.PerformClick()
        Assert.True(Viewer.Visible)
        Assert.False(Viewer.NotifyIcon1.Visible)
    End Sub

    Private ReadOnly Property Chapters As frmChapters
        Get
            Return RetroReader.My.MyProject.Forms.frmChapters
        End Get
    End Property

    Private Shared Function StoredChapters() As String
        Dim rs As ADODB.Recordset = DorberexFunctions.GetRS("SELECT PageNum, ChapName FROM CHAPSTBL WHERE BookID=7 ORDER BY PageNum", "")
        Dim l As New List(Of String)
        Do While Not rs.EOF
            l.Add(rs.Fields(0).Value & " " & rs.Fields(1).Value)
            rs.MoveNext()
        Loop
        Return String.Join(";", l)
    End Function

    <Fact>
    Public Sub AChapterIsSetFromTheSelectedTextEditedAndDeleted()
        DorberexFunctions.PresentAPage(12)
        Viewer.Text1.Select(Viewer.Text1.Text.IndexOf("The Middle"), 10)
        Raise(Viewer.Text1, "OnLeave", EventArgs.Empty)
        Viewer.mnuManageChapters.PerformClick()
        Pump()
        Assert.True(Chapters.Visible)
        Assert.False(Viewer.Visible)

        Chapters.cmdChapters_SetNew.PerformClick()
        Assert.Equal("The Middle", Chapters.tbEditChap.Text)
        Chapters.cmdEditChap_Okay.PerformClick()
        Assert.Equal("12 The Middle", StoredChapters())
        Assert.Equal("Chapter 1- Page 9 - The Middle", Chapters.lstbxChapters.Items(0).ToString())

        Chapters.cmdChapters_Edit.PerformClick()
        Chapters.tbEditChap.Text = "  The Middle Part "
        Chapters.cmdEditChap_Okay.PerformClick()
        Assert.Equal("12 The Middle Part", StoredChapters())

        Chapters.cmdChapters_Delete.PerformClick()
        Assert.Equal("", StoredChapters())
        Assert.Equal(0, Chapters.lstbxChapters.Items.Count)
        Assert.False(Chapters.cmdChapters_Edit.Enabled)
    End Sub

    <Fact>
    Public Sub SetNewWithNothingSelectedProposesTheHeadingOnThePage()
        Viewer.mnuManageChapters.PerformClick()
        Chapters.cmdChapters_SetNew.PerformClick()
        Assert.Equal("The Start", Chapters.tbEditChap.Text)
    End Sub

    <Fact>
    Public Sub SetNewInTheSpeakingViewerProposesTheHeadingAfterANumeralOnItsPage()
        DorberexGlobals.pulledTTSType = "Sapi"
        Viewer.mnuSpeechEnabler.PerformClick()
        Dim sapi As frmSapiDorberexViewer = RetroReader.My.MyProject.Forms.frmSapiDorberexViewer
        ' User page 9 is stored page 12, whose heading is the numeral "II".
        Answering("OK", "9", Sub() sapi.mnuGoToPage.PerformClick())
        sapi.mnuManageChapters.PerformClick()
        Chapters.cmdChapters_SetNew.PerformClick()
        Assert.Equal("The Middle", Chapters.tbEditChap.Text)
    End Sub

    <Fact>
    Public Sub AutoChapterizeFindsTheHeadingsAndTheViewerGoesToThemAndBetweenThem()
        Viewer.mnuManageChapters.PerformClick()
        Pump()
        Answering("Yes", "", Sub() Chapters.cmdChapters_AutoCreate.PerformClick())
        Assert.Equal("4 The Start;12 The Middle", StoredChapters())
        Assert.Equal(2, Chapters.lstbxChapters.Items.Count)

        Chapters.lstbxChapters.SelectedIndex = 1
        Chapters.cmdChapters_GoTo.PerformClick()
        Pump()
        Assert.False(Chapters.Visible)
        Assert.True(Viewer.Visible)
        Assert.Equal(12, DorberexGlobals.nCurrentPage)

        ' The chapter menu offers only the directions that have a chapter.
        Viewer.mnuChapters.PerformClick()
        Assert.True(Viewer.mnuPreviousChapter.Enabled)
        Assert.False(Viewer.mnuNextChapter.Enabled)
        Viewer.mnuPreviousChapter.PerformClick()
        Assert.Equal(4, DorberexGlobals.nCurrentPage)
        Viewer.mnuChapters.PerformClick()
        Viewer.mnuNextChapter.PerformClick()
        Assert.Equal(12, DorberexGlobals.nCurrentPage)
    End Sub

    <Fact>
    Public Sub TheMenusOpenHelpTheSpeakingViewerAndLocate()
        Dim f = RetroReader.My.MyProject.Forms
        Viewer.mnuHelpForm.PerformClick()
        Assert.True(f.frmHelpThem.Visible)

        ' Enable Speech opens the speaking viewer that the settings name.
        DorberexGlobals.pulledTTSType = "Sapi"
        Viewer.mnuSpeechEnabler.PerformClick()
        Assert.False(Viewer.Visible)
        Assert.True(f.frmSapiDorberexViewer.Visible)
        f.frmSapiDorberexViewer.Hide()

        Viewer.Show()
        Key(Keys.Right)
        Answering("OK", "", Sub() Viewer.mnuLocateInLibrary.PerformClick())
        Assert.False(Viewer.Visible)
        Assert.True(f.frmLocateInLibrary.Visible)
        Assert.Equal(6, StoredBookmark())
    End Sub

    <Fact>
    Public Sub GoToPageInTheSpeakingViewerTurnsItsPages()
        Viewer.mnuSpeechEnabler.PerformClick()
        Dim sapi As frmSapiDorberexViewer = RetroReader.My.MyProject.Forms.frmSapiDorberexViewer
        Answering("OK", "7", Sub() sapi.mnuGoToPage.PerformClick())
        Assert.Equal("Page 7 of 16", sapi.mnuPagePosition.Text)
        Assert.Contains("Text of page 10.", sapi.Text1.Text)
    End Sub
End Class
