Imports System.Reflection
Imports System.Windows.Forms
Imports RetroReader

''' <summary>
''' The library window and its forms (organize, locate, help, about) on a library made from
''' bin\Template.rrs in a temporary folder, with three books: Emma and Persuasion by Jane Austen,
''' Walden by Henry Thoreau. Each job runs through the form's own handlers, in trial mode.
''' </summary>
Public Class LibraryTests
    Implements IDisposable

    ''' <summary>
    ''' Every path the tests set (common, appdata, docs, the library files) lies under this root,
    ''' and Dispose deletes it, so instances do not share files.
    ''' </summary>
    Private ReadOnly m_root As String = Path.Combine(Path.GetTempPath(), "LibraryTests" & Guid.NewGuid().ToString("N"))
    Private ReadOnly m_lib As frmDorberexLibrary
    ''' <summary>
    ''' A WinForms timer ticks on the UI thread even while a modal box or dialog runs its own
    ''' message loop, which is how Tick can answer them.
    ''' </summary>
    Private WithEvents m_answerer As New Timer With {.Interval = 100}
    ' The button each message box gets ("Yes", "No", "OK"...), and the boxes' texts in order.
    Private m_answer As String = "OK"
    ''' <summary>
    ''' Tests read these texts with Single or Last, so a step clears the list before asserting on
    ''' later boxes.
    ''' </summary>
    Private ReadOnly m_boxes As New List(Of String)
    ' The file dialogs to answer, in turn, and the path to give each.
    Private ReadOnly m_dialogs As New Queue(Of KeyValuePair(Of FileDialog, String))
    ' What the program raised inside a window's event, where WinForms catches it.
    Private ReadOnly m_errors As New List(Of String)
    ''' <summary>
    ''' The handler is kept in a field because RemoveHandler needs the same delegate instance; a new
    ''' lambda in Dispose would not match and would not remove it.
    ''' </summary>
    Private ReadOnly m_onError As Threading.ThreadExceptionEventHandler = Sub(o, e) m_errors.Add(e.Exception.ToString())

    Public Sub New()
        ' These paths and the library path are set before the window is shown and initialized, so
        ' everything the program writes through them lands under m_root.
        DorberexGlobals.sCommonApplicationDataPath = Path.Combine(m_root, "common")
        DorberexGlobals.sApplicationDataPath = Path.Combine(m_root, "appdata")
        DorberexGlobals.sUserDocPath = Path.Combine(m_root, "docs")
        DorberexFunctions.BookFolderExists()
        DorberexGlobals.strLibraryPath = MakeLibrary(Path.Combine(m_root, "Test.rrl"))
        ' Trial mode holds the limits the tests check: five books for imports and six for opening
        ' a library.
        DorberexGlobals.blnSharewareOnly = True
        DorberexGlobals.lngCurrentCategory = 1
        DorberexGlobals.lngCurrentBook_IDAmongViewers = 0
        DorberexGlobals.blnMyPos = False
        ' The default form instance is used, the same one reached later through
        ' My.MyProject.Forms; the window is shown first and initialized after that.
        m_lib = RetroReader.My.MyProject.Forms.frmDorberexLibrary
        m_lib.Show()
        m_lib.myInitialize()
        ' The error handler is added only after initialization, so m_errors gathers what handlers
        ' raise during the test itself.
        AddHandler Application.ThreadException, m_onError
        m_answerer.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The timer is stopped first so it cannot click on forms that are being torn down.
        m_answerer.Stop()
        RemoveHandler Application.ThreadException, m_onError
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            ' Closing the library or the locate form ends the program: they are hidden and let go.
            If TypeOf f Is frmDorberexLibrary Then f.Hide() Else f.Dispose()
        Next
        DorberexFunctions.FlushTwice()
        Directory.Delete(m_root, True)
        ' The assertion comes after cleanup, so the folder is deleted even when an error from a
        ' window's event fails the test.
        Assert.Empty(m_errors)
    End Sub

    ' Answers the message boxes and the file dialogs that the program shows.
    Private Sub m_answerer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles m_answerer.Tick
        ' Message box forms are matched by type name and their text is read from the private
        ' msgbox_text field.
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If f.GetType().Name.Contains("MessageBox") Then
                m_boxes.Add(CStr(Field(f, "msgbox_text")))
                ' The "&" mnemonic marker is removed before comparing, so "&Yes" matches "Yes"; a
                ' box with no button named m_answer is simply closed.
                Dim b As Button = AllControls(f).OfType(Of Button).FirstOrDefault(Function(x) x.Text.Replace("&", "") = m_answer)
                If b IsNot Nothing Then b.PerformClick() Else f.Close()
            End If
        Next
        ' Only the head of the queue is handled, and only once its form is visible; Peek leaves
        ' the entry queued until then, so answers for later dialogs wait their turn.
        If m_dialogs.Count > 0 Then
            Dim d As FileDialog = m_dialogs.Peek().Key
            Dim f As Form = CType(Field(d, "form"), Form)
            If f IsNot Nothing AndAlso f.Visible Then
                ' As a user would: go to the folder first, then give the file's name.
                Dim answer As String = m_dialogs.Dequeue().Value
                Dim view As Object = Field(d, "mwfFileView")
                view.GetType().GetMethod("ChangeDirectory", {GetType(Object), GetType(String)}).Invoke(view, {Nothing, Path.GetDirectoryName(answer)})
                CType(Field(d, "fileNameComboBox"), ComboBox).Text = answer
                CType(Field(d, "openSaveButton"), Button).PerformClick()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Walks up the base types because GetField with NonPublic does not return private fields
    ''' declared on a base class; returns Nothing if no type in the chain has the name.
    ''' </summary>
    Private Shared Function Field(ByVal o As Object, ByVal name As String) As Object
        Dim t As Type = o.GetType()
        Do Until t Is Nothing
            Dim fi As FieldInfo = t.GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public)
            If fi IsNot Nothing Then Return fi.GetValue(o)
            t = t.BaseType
        Loop
        Return Nothing
    End Function

    Private Shared Function AllControls(ByVal c As Control) As IEnumerable(Of Control)
        ' Depth-first flattening: each child is followed by all of its descendants, so buttons
        ' nested inside panels are found as well.
        Return c.Controls.Cast(Of Control).SelectMany(Function(x) {x}.Concat(AllControls(x)))
    End Function

    Private Shared Sub Pump()
        ' 30 rounds of DoEvents with 5 ms sleeps, about 150 ms, let queued messages and the
        ' answerer's ticks run before the caller asserts.
        For i As Integer = 1 To 30
            Application.DoEvents()
            Threading.Thread.Sleep(5)
        Next
    End Sub

    ' Clicks sender as a user does (the handler named is the one its Click runs): a button or menu
    ' item through PerformClick, which does nothing while it is disabled (nor, as in .NET, on a
    ' hidden menu item, which Mono would click); another control through its OnClick, as a mouse
    ' click on it raises it.
    Private Shared Sub Click(ByVal frm As Form, ByVal handler As String, ByVal sender As Object)
        ' sender is typed Object, so Available, PerformClick, Enabled and Visible are bound late,
        ' at run time.
        If TypeOf sender Is Button OrElse (TypeOf sender Is ToolStripItem AndAlso sender.Available) Then
            sender.PerformClick()
        ElseIf TypeOf sender Is Control AndAlso sender.Enabled AndAlso sender.Visible Then
            ' OnClick is protected, so it is reached through reflection on Control; a disabled or
            ' hidden control is left unclicked.
            GetType(Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(sender, {EventArgs.Empty})
        End If
        ' Pumping after each click lets the handler finish, including any boxes it shows, before
        ' the test reads the results.
        Pump()
    End Sub

    Private Sub AnswerFileDialog(ByVal dialog As FileDialog, ByVal filePath As String)
        ' Enqueue before the click that opens the dialog; the timer gives the answers out in
        ' order.
        m_dialogs.Enqueue(New KeyValuePair(Of FileDialog, String)(dialog, filePath))
    End Sub

    ''' <summary>
    ''' A copy of bin\Template.rrs with three books in three categories (General, Novels, Essays).
    ''' </summary>
    Private Function MakeLibrary(ByVal file As String, Optional ByVal moreBooks As Integer = 0) As String
        ' File.Copy without overwrite throws if the target exists, so each file name can be used
        ' once per root.
        IO.File.Copy(Path.Combine(My.Application.Info.DirectoryPath, "bin", "Template.rrs"), file)
        Dim cn As New ADODB.Connection
        cn.Open("Data Source=" & file & ";")
        ' Category 1, General, comes with the template; the tests' category listings show 1
        ' General, 2 Novels and 3 Essays.
        AddRow(cn, "CategoriesTbl", {"CategoryID", 2, "CategoryName", "Novels"})
        AddRow(cn, "CategoriesTbl", {"CategoryID", 3, "CategoryName", "Essays"})
        ' The categories argument is a dotted list: Emma "1.2" is in General and Novels, Walden
        ' "3" in Essays, Persuasion "2" in Novels.
        AddBook(cn, 1, "Emma", "Jane Austen", "1.2", "A matchmaker in Highbury.", "Highbury")
        AddBook(cn, 2, "Walden", "Henry Thoreau", "3", "Two years by a pond.", "Concord")
        AddBook(cn, 3, "Persuasion", "Jane Austen", "2", "Anne Elliot, eight years on.", "Kellynch")
        ' Extra books take IDs from 4 and sit in General; with 4 extra, Big.rrl holds 7 books, one
        ' more than the trial opens.
        For i As Integer = 1 To moreBooks
            AddBook(cn, 3 + i, "Volume " & i, "Anon", "1", "", "")
        Next
        cn.Close()
        Return file
    End Function

    Private Shared Sub AddBook(ByVal cn As ADODB.Connection, ByVal id As Integer, ByVal title As String, ByVal author As String, ByVal categories As String, ByVal comment As String, ByVal place As String)
        AddRow(cn, "BooksTbl", {"BookID", id, "BookTitle", title, "BookAuthor", author, "BookComment", comment, "BookFontSize", 12, "BookMarkedAt", 3,
               "BookCategory", categories, "BookOriginalTextFileLocation", "", "BookPageCount", 8, "BookNormalizedTitle", title, "BookFullTitle", title,
               "BookFullAuthor", author, "BookOriginalPublisher", title & " Press", "BookCreationDate", #1/2/2020#})
        For p As Integer = 1 To 8
            ' Each page's text names the book, the page and the place, so a preview or search
            ' result points to one page; Walden's fifth page reads "Walden page 5, in Concord. ".
            AddRow(cn, "PagesTbl", {"BookID", id, "PageNumber", p, "PageContent", title & " page " & p & ", in " & place & ". "})
        Next
        AddRow(cn, "ChapsTbl", {"BookID", id, "ChapID", 1, "PageNum", 4, "ChapName", "Chapter I"})
        ' One link row per number in the dotted list, so "1.2" gives rows for 1 and 2; an empty
        ' list would fail at CInt("").
        For Each c As String In categories.Split("."c)
            AddRow(cn, "BooksCategoriesTbl", {"BookID", id, "CategoryID", CInt(c)})
        Next
    End Sub

    Private Shared Sub AddRow(ByVal cn As ADODB.Connection, ByVal table As String, ByVal values() As Object)
        Dim rs As New ADODB.Recordset
        ' A static cursor with optimistic locking over the whole table permits AddNew and Update.
        rs.Open("SELECT * FROM " & table, cn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
        rs.AddNew()
        ' values alternates field name and value, so its length must be even.
        For i As Integer = 0 To values.Length - 1 Step 2
            rs.Fields(values(i)).Value = values(i + 1)
        Next
        rs.Update()
        rs.Close()
    End Sub

    Private Function Titles() As String()
        ' Each item's text starts with the book's title; callers use StartsWith or the first
        ' space-separated word.
        Return m_lib.lstbxBooks.Items.Cast(Of Object).Select(Function(b) b.ToString()).ToArray()
    End Function

    Private Shared Function Scalar(ByVal sql As String) As Object
        ' The empty connection string goes to the program's GetRS; after a library switch, the
        ' tests' reads come from the newly opened library.
        Dim rs As ADODB.Recordset = DorberexFunctions.GetRS(sql, "")
        ' Returns the first column of the first row, or Nothing when the query finds no rows.
        Return If(rs.RecordCount = 0, Nothing, rs.Fields(0).Value)
    End Function

    Private Sub SelectBook(ByVal title As String)
        ' FindIndex gives -1 when no title matches, which clears the selection; the pump lets the
        ' selection handlers fill the preview and details.
        m_lib.lstbxBooks.SelectedIndex = Array.FindIndex(Titles(), Function(t) t.StartsWith(title))
        Pump()
    End Sub

    <Fact>
    Public Sub TheBooksAreListedAndFilteredByCategoryAndByAuthor()
        Assert.Equal(3, m_lib.lstbxBooks.Items.Count)
        ' The picker starts with a blank entry, followed by the category names in alphabetical
        ' order.
        Assert.Equal({"", "Essays", "General", "Novels"}, m_lib.cbCategoryPicker.Items.Cast(Of Object).Select(Function(c) c.ToString()))

        ' Index 3 is Novels, which holds Emma and Persuasion.
        m_lib.cbCategoryPicker.SelectedIndex = 3
        Pump()
        Assert.Equal(2, m_lib.lstbxBooks.Items.Count)
        Assert.Equal("Available Books - List Filtered", m_lib._LibraryUILabels_1.Text)

        ' This button lists every book again, back to 3.
        m_lib._cmdCategory_1.PerformClick()
        Pump()
        Assert.Equal(3, m_lib.lstbxBooks.Items.Count)

        ' The toggle moves filtering from categories to authors before an author is picked.
        m_lib.cmdCatAutToggle.PerformClick()
        m_lib.cbAuthorPicker.SelectedItem = "Henry Thoreau"
        Pump()
        Assert.Equal(1, m_lib.lstbxBooks.Items.Count)
        Assert.StartsWith("Walden", Titles()(0))
    End Sub

    <Fact>
    Public Sub EscapeShowsAllBooksAgainAfterAFilter()
        m_lib.cbCategoryPicker.SelectedIndex = 3
        Pump()
        Assert.Equal(2, m_lib.lstbxBooks.Items.Count)

        ' The Escape key, which the window sees first (KeyPreview).
        GetType(Control).GetMethod("OnKeyUp", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(m_lib, {New KeyEventArgs(Keys.Escape)})
        Pump()
        Assert.Equal(3, m_lib.lstbxBooks.Items.Count)
        Assert.Equal("Available Books", m_lib._LibraryUILabels_1.Text)
    End Sub

    <Fact>
    Public Sub SelectingABookShowsItsPreviewDetailsAndComment()
        SelectBook("Walden")

        ' The preview shows page 5 of Walden.
        Assert.Equal("Walden page 5, in Concord. ", m_lib.tbPreview.Text)
        Assert.Equal("Two years by a pond.", m_lib.tbBookComment.Text)
        Assert.Equal("Henry Thoreau", m_lib._tbMetaData_2.Text)
        Assert.Equal("Walden Press", m_lib._tbMetaData_7.Text)
        ' Categories are listed one per line, each ending in a CrLf.
        Assert.Equal("Essays" & vbCrLf, m_lib.tbMetaCategories.Text)
    End Sub

    <Fact>
    Public Sub ABookOfFourPagesWithNoPageCountAndADotAfterItsCategoryIsShown()
        ' As from an older library: Walden keeps pages 1 to 4, has no page count, and "3." as its categories.
        Dim cn As New ADODB.Connection
        ' The rows are changed straight through the program's connection string, and the library
        ' is then reopened through the menu so the window reloads them.
        cn.Open(DorberexGlobals.strDorberexConnectionString)
        cn.Execute("DELETE FROM PagesTbl WHERE BookID=2 AND PageNumber>4")
        cn.Execute("UPDATE BooksTbl SET BookPageCount=NULL, BookCategory='3.' WHERE BookID=2")
        cn.Close()
        AnswerFileDialog(m_lib.comdiagLibrariesOpen, DorberexGlobals.strLibraryPath)
        Click(m_lib, "mnuOpenLibraryFile_Click", m_lib.mnuOpenLibraryFile)
        SelectBook("Walden")

        Assert.Equal("Walden page 1, in Concord. ", m_lib.tbPreview.Text)
        ' With no page count stored, the details show 4, the number of pages that remain.
        Assert.Equal("4", m_lib._tbMetaData_6.Text)
        Assert.Equal("Essays" & vbCrLf, m_lib.tbMetaCategories.Text)
    End Sub

    <Fact>
    Public Sub EditedDetailsAndCommentAreSaved()
        SelectBook("Walden")
        ' The toggle is clicked before the fields are edited; _cmdEditMeta_0 then saves them.
        Click(m_lib, "pbToggle_Click", m_lib._pbToggle_5)
        m_lib._tbMetaData_2.Text = "Henry David Thoreau"
        m_lib._tbMetaData_8.Text = "1854"
        m_lib._cmdEditMeta_0.PerformClick()
        Pump()

        ' The comment button steps through show, edit and hide.
        Do Until m_lib.fraEditComment.Visible
            Click(m_lib, "pbToggle_Click", m_lib._pbToggle_2)
        Loop
        m_lib.tbEditComment.Text = "Simplicity, simplicity."
        m_lib._cmdEditDetails_0.PerformClick()
        Pump()

        Assert.Equal("Henry David Thoreau", Scalar("SELECT BookAuthor FROM BooksTbl WHERE BookID=2"))
        Assert.Equal("1854", Scalar("SELECT BookOriginalPublishYear FROM BooksTbl WHERE BookID=2"))
        Assert.Equal("Simplicity, simplicity.", Scalar("SELECT BookComment FROM BooksTbl WHERE BookID=2"))
        Assert.Equal("Simplicity, simplicity.", m_lib.tbBookComment.Text)
        ' The library recordset holds every book again (the trial counts it).
        Assert.Equal(3, DorberexGlobals.rsDorberexLibrary.RecordCount)
    End Sub

    <Fact>
    Public Sub ABookIsDeletedAfterYes()
        SelectBook("Walden")
        ' "Yes" answers the delete confirmation.
        m_answer = "Yes"
        Click(m_lib, "mnuDelete_Click", m_lib.mnuDelete)

        Assert.StartsWith("Are you sure you would like to delete the book, Walden", m_boxes.Single())
        ' The first word of each remaining title shows that Walden is gone and the other two keep
        ' their order.
        Assert.Equal({"Emma", "Persuasion"}, Titles().Select(Function(t) t.Split(" "c)(0)))
        ' Both its pages and its category links are removed along with the book.
        Assert.Equal(0, DorberexFunctions.GetCount("PagesTbl", "WHERE BookID=2", ""))
        Assert.Equal(0, DorberexFunctions.GetCount("BooksCategoriesTbl", "WHERE BookID=2", ""))
    End Sub

    <Fact>
    Public Sub OpenBookShowsItInTheReader()
        SelectBook("Persuasion")
        ' No box may appear; the viewer's caption reads "Retro Reader - <title> by <author>", and
        ' the library is hidden.
        m_lib.cmdOpenBook.PerformClick()
        Pump()

        Dim viewer As frmDorberexViewer = RetroReader.My.MyProject.Forms.frmDorberexViewer
        Assert.Empty(m_boxes)
        Assert.True(viewer.Visible)
        Assert.False(m_lib.Visible)
        Assert.Equal("Retro Reader - Persuasion by Jane Austen", viewer.Text)
    End Sub

    <Fact>
    Public Sub OrganizeMakesEditsAssignsUnassignsAndDeletesCategories()
        SelectBook("Walden")
        m_lib.cmdOrganize.PerformClick()
        Pump()
        Dim org As frmOrganize = RetroReader.My.MyProject.Forms.frmOrganize
        Assert.Empty(m_boxes)
        Assert.True(org.Visible)
        ' Walden's one category, Essays, is listed first among its assigned categories.
        Assert.Equal("Essays", org.lstbxAssignedCategories.Items(0).ToString())

        org._cmdOrganize_1.PerformClick()
        org.tbCategoryMaintenance.Text = "Nature"
        ' Okay is offered by the form's timer, every two seconds.
        CatalogBrowserTests.Pump(Function() org._cmdCategoryMaintenance_0.Enabled)
        Click(org, "cmdCategoryMaintenance_Click", org._cmdCategoryMaintenance_0)
        Assert.Equal(1, DorberexFunctions.GetCount("CategoriesTbl", "WHERE CategoryName='Nature'", ""))

        ' The new category is selected by its text, edited through _cmdOrganize_2 and renamed; its
        ' ID is then looked up by name, because the program chose it.
        org.cbAvailableCategories.Text = "Nature"
        Click(org, "cmdOrganize_Click", org._cmdOrganize_2)
        org.tbCategoryMaintenance.Text = "Nature Writing"
        CatalogBrowserTests.Pump(Function() org._cmdCategoryMaintenance_0.Enabled)
        Click(org, "cmdCategoryMaintenance_Click", org._cmdCategoryMaintenance_0)
        Dim id As Integer = CInt(Scalar("SELECT CategoryID FROM CategoriesTbl WHERE CategoryName='Nature Writing'"))

        ' Items are CategoriesListItem, so the entry is found by CategoryID rather than by its
        ' position in the list.
        org.cbAvailableCategories.SelectedIndex = org.cbAvailableCategories.Items.Cast(Of CategoriesListItem).ToList().FindIndex(Function(c) c.CategoryID = id)
        Click(org, "cmdOrganize_Click", org._cmdOrganize_0)
        ' Assigning appends "." and the ID to the dotted list: if the ID is 4, Walden's "3"
        ' becomes "3.4", with a second link row.
        Assert.Equal("3." & id, Scalar("SELECT BookCategory FROM BooksTbl WHERE BookID=2"))
        Assert.Equal(2, DorberexFunctions.GetCount("BooksCategoriesTbl", "WHERE BookID=2", ""))

        ' Removing the first assigned entry, Essays, leaves only the new ID in the list.
        org.lstbxAssignedCategories.SelectedIndex = 0
        Click(org, "cmdOrganize_Click", org._cmdOrganize_5)
        Assert.Equal(CStr(id), Scalar("SELECT BookCategory FROM BooksTbl WHERE BookID=2"))

        ' "Yes" confirms deleting Essays, which then has no row left in CategoriesTbl.
        m_answer = "Yes"
        org.cbAvailableCategories.Text = "Essays"
        Click(org, "cmdOrganize_Click", org._cmdOrganize_3)
        Assert.Equal(0, DorberexFunctions.GetCount("CategoriesTbl", "WHERE CategoryName='Essays'", ""))

        ' Leaving the organize form brings the library window back.
        Click(org, "cmdOrganize_Click", org._cmdOrganize_4)
        Assert.True(m_lib.Visible)
    End Sub

    <Fact>
    Public Sub ACategoryAddedAfterADeleteGetsANewNumber()
        m_lib.cmdOrganize.PerformClick()
        Pump()
        Dim org As frmOrganize = RetroReader.My.MyProject.Forms.frmOrganize
        m_answer = "Yes"
        org.cbAvailableCategories.Text = "Essays"
        ' These clicks go through PerformClick without the Click helper, and Okay is awaited by
        ' sleeping past the form's two-second timer.
        org._cmdOrganize_3.PerformClick()
        org._cmdOrganize_1.PerformClick()
        org.tbCategoryMaintenance.Text = "Drama"
        ' Okay is offered by the form's timer, every two seconds.
        Threading.Thread.Sleep(2100)
        Pump()
        org._cmdCategoryMaintenance_0.PerformClick()
        Pump()

        ' Essays had the top number, 3, which is not given again.
        Assert.Equal({"1|General", "2|Novels", "4|Drama"}, Rows("SELECT CategoryID, CategoryName FROM CategoriesTbl ORDER BY CategoryID"))
    End Sub

    <Fact>
    Public Sub ACategoryIsNotRenamedToAnotherOnesNameAndEditWithNoneOfferedAsksForOne()
        SelectBook("Emma")
        m_lib.cmdOrganize.PerformClick()
        Pump()
        Dim org As frmOrganize = RetroReader.My.MyProject.Forms.frmOrganize
        org.cbAvailableCategories.Text = "Essays"
        Click(org, "cmdOrganize_Click", org._cmdOrganize_2)
        ' Renaming Essays to "Novels" is refused with one box, and the category table stays as
        ' made.
        org.tbCategoryMaintenance.Text = "Novels"
        CatalogBrowserTests.Pump(Function() org._cmdCategoryMaintenance_0.Enabled)
        Click(org, "cmdCategoryMaintenance_Click", org._cmdCategoryMaintenance_0)
        Assert.Equal("Category already exists", m_boxes.Single())
        Assert.Equal({"1|General", "2|Novels", "3|Essays"}, Rows("SELECT CategoryID, CategoryName FROM CategoriesTbl ORDER BY CategoryID"))

        ' Given Essays too, Emma holds every category and the list offers none.
        Click(org, "cmdCategoryMaintenance_Click", org._cmdCategoryMaintenance_1)
        org.cbAvailableCategories.SelectedIndex = 1
        Click(org, "cmdOrganize_Click", org._cmdOrganize_0)
        Click(org, "cmdOrganize_Click", org._cmdOrganize_2)
        ' Last is used because the box from the refused rename is still in the list.
        Assert.Equal("First, select a category from the 'Available Categories' list.", m_boxes.Last())
    End Sub

    <Fact>
    Public Sub ADeletedCategoryLeavesEveryBooksListAndIsNotAssignedBackWithAnother()
        SelectBook("Walden")
        m_lib.cmdOrganize.PerformClick()
        Pump()
        Dim org As frmOrganize = RetroReader.My.MyProject.Forms.frmOrganize
        m_answer = "Yes"
        org.cbAvailableCategories.Text = "Novels"
        Click(org, "cmdOrganize_Click", org._cmdOrganize_3)
        ' Persuasion was in Novels only: it is left in General.
        Assert.Equal("1", Scalar("SELECT BookCategory FROM BooksTbl WHERE BookID=3"))
        Assert.Equal(1, DorberexFunctions.GetCount("BooksCategoriesTbl", "WHERE BookID=3 AND CategoryID=1", ""))

        ' Emma, in General and Novels, is given Essays: Novels does not come back with it.
        org.lstbxBooks.SelectedIndex = org.lstbxBooks.Items.Cast(Of BookListItem).ToList().FindIndex(Function(b) b.BookID = 1)
        Pump()
        org.cbAvailableCategories.SelectedIndex = 1
        Click(org, "cmdOrganize_Click", org._cmdOrganize_0)
        ' General (1) stays and Essays (3) is added; no link row to the deleted category 2 is left
        ' for any book.
        Assert.Equal("1.3", Scalar("SELECT BookCategory FROM BooksTbl WHERE BookID=1"))
        Assert.Equal(0, DorberexFunctions.GetCount("BooksCategoriesTbl", "WHERE CategoryID=2", ""))
    End Sub

    Private Function Search(ByVal loc As frmLocateInLibrary, ByVal searchType As RadioButton, ByVal term As String) As Integer()
        ' The search type is checked before the term is set; result item texts are BookIDs, sorted
        ' so the listing order does not matter.
        searchType.Checked = True
        loc.tbCriteria.Text = term
        loc._cmdSearch_0.PerformClick()
        Pump()
        Return loc.lstvwResults.Items.Cast(Of ListViewItem).Select(Function(i) CInt(i.Text)).OrderBy(Function(i) i).ToArray()
    End Function

    <Fact>
    Public Sub LocateFindsByTitleAuthorCommentDetailsAndContentThenOpensTheBook()
        Click(m_lib, "mnuLocateInLibrary_Click", m_lib.mnuLocateInLibrary)
        Dim loc As frmLocateInLibrary = RetroReader.My.MyProject.Forms.frmLocateInLibrary
        Assert.True(loc.Visible)
        ' The content search, _optSearchType_3, is checked when the form opens.
        Assert.True(loc._optSearchType_3.Checked)

        Assert.Equal({3}, Search(loc, loc._optSearchType_0, "persu"))
        Assert.Equal({1, 3}, Search(loc, loc._optSearchType_1, "austen"))
        Assert.Equal({2}, Search(loc, loc._optSearchType_2, "POND"))
        Assert.Equal({2}, Search(loc, loc._optSearchType_4, "walden press"))
        ' Searches ignore case unless Match case is checked; "PAGE 8" finds all three books, since
        ' each has an eighth page.
        Assert.Equal({1, 2, 3}, Search(loc, loc._optSearchType_3, "PAGE 8"))
        loc.chkMatchCase.CheckState = CheckState.Checked
        ' With Match case on, "HIGHBURY" finds nothing and shows a box, while "Highbury" finds
        ' only Emma.
        Assert.Empty(Search(loc, loc._optSearchType_3, "HIGHBURY"))
        Assert.Equal("I'm sorry, the search revealed no matching records.", m_boxes.Single())
        Assert.Equal({1}, Search(loc, loc._optSearchType_3, "Highbury"))
        Assert.Equal("Total count of books found : 1", loc.lblResults.Text)

        ' The first result is selected before _cmdSearch_3 opens it in the viewer and hides the
        ' locate form.
        loc.lstvwResults.Items(0).Selected = True
        loc._cmdSearch_3.PerformClick()
        Pump()
        Dim viewer As frmDorberexViewer = RetroReader.My.MyProject.Forms.frmDorberexViewer
        Assert.True(viewer.Visible)
        Assert.Equal("Retro Reader - Emma by Jane Austen", viewer.Text)
        Assert.False(loc.Visible)
    End Sub

    Private Shared Function Rows(ByVal sql As String) As String()
        Dim rs As ADODB.Recordset = DorberexFunctions.GetRS(sql, "")
        Dim all As New List(Of String)
        Do Until rs.EOF
            ' Columns are joined with "|" to give rows such as "1|General"; every selected value
            ' must be non-null, because CStr of DBNull throws.
            all.Add(String.Join("|", Enumerable.Range(0, rs.Fields.Count).Select(Function(i) CStr(rs.Fields(i).Value))))
            rs.MoveNext()
        Loop
        Return all.ToArray()
    End Function

    Private ReadOnly Property Exports As String
        Get
            Return Path.Combine(DorberexGlobals.sUserDocPath, "My eBooks", "Exports")
        End Get
    End Property

    <Fact>
    Public Sub AnExportedBookImportsWithItsPagesChaptersAndCategoriesUnderANewBookID()
        SelectBook("Emma")
        ' Exports must hold exactly one .rre afterwards, which Single checks.
        Click(m_lib, "mnuExportABook_Click", m_lib.mnuExportABook)
        Assert.Equal("Your book has been exported.", m_boxes.Single())
        Dim rre As String = Directory.GetFiles(Exports, "*.rre").Single()

        AnswerFileDialog(m_lib.comdiagImporttBookOpen, rre)
        Click(m_lib, "mnuImportABook_Click", m_lib.mnuImportABook)
        ' The import becomes BookID 4, with the same pages, the chapter at page 4, the list "1.2"
        ' and no new category.
        Assert.Equal(4, m_lib.lstbxBooks.Items.Count)
        Assert.Equal(Rows("SELECT PageNumber, PageContent FROM PagesTbl WHERE BookID=1 ORDER BY PageNumber"), Rows("SELECT PageNumber, PageContent FROM PagesTbl WHERE BookID=4 ORDER BY PageNumber"))
        Assert.Equal({"1|Chapter I|4"}, Rows("SELECT ChapID, ChapName, PageNum FROM ChapsTbl WHERE BookID=4"))
        Assert.Equal("1.2", Scalar("SELECT BookCategory FROM BooksTbl WHERE BookID=4"))
        Assert.Equal({"1", "2"}, Rows("SELECT CategoryID FROM BooksCategoriesTbl WHERE BookID=4 ORDER BY CategoryID"))
        Assert.Equal(3, DorberexFunctions.GetCount("CategoriesTbl", "", ""))

        ' In a library that has no Novels, the category comes along under the next free ID.
        Dim other As String = Path.Combine(m_root, "Other.rrl")
        File.Copy(Path.Combine(My.Application.Info.DirectoryPath, "bin", "Template.rrs"), other)
        Dim cn As New ADODB.Connection
        cn.Open("Data Source=" & other & ";")
        AddRow(cn, "CategoriesTbl", {"CategoryID", 2, "CategoryName", "Poems"})
        cn.Close()
        AnswerFileDialog(m_lib.comdiagLibrariesOpen, other)
        Click(m_lib, "mnuOpenLibraryFile_Click", m_lib.mnuOpenLibraryFile)
        AnswerFileDialog(m_lib.comdiagImporttBookOpen, rre)
        Click(m_lib, "mnuImportABook_Click", m_lib.mnuImportABook)

        Assert.Equal(other, DorberexGlobals.strLibraryPath)
        Assert.Equal({"Emma"}, Titles().Select(Function(t) t.Split(" "c)(0)))
        Assert.Equal(8, DorberexFunctions.GetCount("PagesTbl", "WHERE BookID=1", ""))
        Assert.Equal("1.3", Scalar("SELECT BookCategory FROM BooksTbl WHERE BookID=1"))
        Assert.Equal("Novels", Scalar("SELECT CategoryName FROM CategoriesTbl WHERE CategoryID=3"))
    End Sub

    <Fact>
    Public Sub AllBooksExportAndAFolderOfThemImportsUpToTheShareware()
        m_answer = "Yes"
        ' "Yes" answers the export prompt; one .rre is written for each of the three books.
        Click(m_lib, "mnuExportAllBooks_Click", m_lib.mnuExportAllBooks)
        Assert.Equal(3, Directory.GetFiles(Exports, "*.rre").Length)

        ' The dialog is answered with a name inside Exports; the three exports in that folder are
        ' imported, which makes six books.
        AnswerFileDialog(m_lib.comdiagTextExportsSave, Path.Combine(Exports, "Just open the folder you want to use."))
        Click(m_lib, "mnuImportFolderOfBooks_Click", m_lib.mnuImportFolderOfBooks)
        Assert.Equal(6, m_lib.lstbxBooks.Items.Count)
        Assert.True(m_lib.Visible)

        ' Six books are more than the five that the shareware version imports to.
        m_boxes.Clear()
        Click(m_lib, "mnuImportFolderOfBooks_Click", m_lib.mnuImportFolderOfBooks)
        Click(m_lib, "mnuImportABook_Click", m_lib.mnuImportABook)
        ' Both the folder import and the single import are refused with the same box, and the book
        ' count stays 6.
        Assert.Equal({"Shareware version limited to five books", "Shareware version limited to five books"}, m_boxes)
        Assert.Equal(6, DorberexFunctions.GetCount("BooksTbl", "", ""))
    End Sub

    <Fact>
    Public Sub ExportingAllAgainWithOverwriteReplacesTheExports()
        m_answer = "Yes"
        m_lib.mnuExportAllBooks.PerformClick()
        Pump()
        Dim rre As String = Path.Combine(Exports, "Emma by Jane Austen.rre")
        ' The export is overwritten with text that is not a library, then the second export with
        ' "Yes" replaces it; reading 8 pages through the file's own connection string shows it is
        ' a library file again.
        File.WriteAllText(rre, "old")
        m_lib.mnuExportAllBooks.PerformClick()
        Pump()
        Assert.Equal(8, DorberexFunctions.GetCount("PagesTbl", "", "Data Source=" & rre & ";"))
    End Sub

    <Fact>
    Public Sub ABookAndAllBooksExportAsText()
        SelectBook("Walden")
        Click(m_lib, "mnuSaveAsText_Click", m_lib.mnuSaveAsText)
        ' The text starts at page 5, so "page 4," must not appear; pages 5 and 6 follow each other
        ' directly.
        Dim text As String = Path.Combine(DorberexGlobals.sUserDocPath, "My eBooks", "Texts", "Walden by Henry Thoreau.txt")
        Assert.StartsWith("You book has been exported as", m_boxes.Single())
        Assert.Contains("Title: Walden", File.ReadAllText(text))
        Assert.Contains("Walden page 5, in Concord. Walden page 6", File.ReadAllText(text))
        Assert.DoesNotContain("page 4,", File.ReadAllText(text))

        Click(m_lib, "mnuSaveAllAsText_Click", m_lib.mnuSaveAllAsText)
        Assert.Equal(3, Directory.GetFiles(Exports, "*.txt").Length)
        Assert.Equal("You books have been exported suceesfully to your ...My Documents\My eBooks\Exports\ folder.", m_boxes.Last())
    End Sub

    <Fact>
    Public Sub ExportingABookAsTextAgainReplacesTheText()
        ' The first two exports make the book's source text; the next two, declining to make them
        ' the source, go to Exports.
        m_answer = "No"
        SelectBook("Walden")
        For i As Integer = 1 To 4
            m_lib.mnuSaveAsText.PerformClick()
            Pump()
        Next
        Assert.Equal(6, m_boxes.Count)
        Assert.StartsWith("You book has been exported as", m_boxes(5))
    End Sub

    <Fact>
    Public Sub ExportingAllAsTextAgainReplacesTheTexts()
        ' Both clicks run before a single pump; each export shows one box, and the last one is the
        ' success text.
        m_lib.mnuSaveAllAsText.PerformClick()
        m_lib.mnuSaveAllAsText.PerformClick()
        Pump()
        Assert.Equal("You books have been exported suceesfully to your ...My Documents\My eBooks\Exports\ folder.", m_boxes.Last())
        Assert.Equal(2, m_boxes.Count)
    End Sub

    <Fact>
    Public Sub ALibrarySavesAsAnotherFileANewOneStartsEmptyAndOneOpens()
        Dim first As String = DorberexGlobals.strLibraryPath
        Dim saved As String = Path.Combine(m_root, "Saved.rrl")
        ' Saving as another file moves the library path to the new file and keeps the three books.
        AnswerFileDialog(m_lib.comdiagLibrariesSave, saved)
        Click(m_lib, "mnuSaveALibrary_Click", m_lib.mnuSaveALibrary)
        Assert.Equal(saved, DorberexGlobals.strLibraryPath)
        Assert.Equal(3, m_lib.lstbxBooks.Items.Count)

        Dim made As String = Path.Combine(m_root, "New.rrl")
        AnswerFileDialog(m_lib.comdiagLibrariesSave, made)
        ' A new library starts with no books, and Open book is disabled.
        Click(m_lib, "mnuCreateNewLibrary_Click", m_lib.mnuCreateNewLibrary)
        Assert.Equal(made, DorberexGlobals.strLibraryPath)
        Assert.Empty(m_lib.lstbxBooks.Items)
        Assert.False(m_lib.cmdOpenBook.Enabled)

        AnswerFileDialog(m_lib.comdiagLibrariesOpen, first)
        Click(m_lib, "mnuOpenLibraryFile_Click", m_lib.mnuOpenLibraryFile)
        Assert.Equal(first, DorberexGlobals.strLibraryPath)
        Assert.Equal(3, m_lib.lstbxBooks.Items.Count)
        Assert.True(m_lib.cmdOpenBook.Enabled)
        ' The path of the library opened last is read back from the settings file under
        ' Settings/UserSetting00.
        Assert.Equal(first, modINI.ReadIni(DorberexGlobals.sApplicationDataPath & DorberexGlobals.sIniPath, "Settings", "UserSetting00", "", "2wAtadOusIhTaeyr"))
        Assert.Empty(m_boxes)
    End Sub

    <Fact>
    Public Sub TheSharewareVersionOpensNoLibraryOfMoreThanSixBooks()
        Dim first As String = DorberexGlobals.strLibraryPath
        ' A second answer, the original library, is queued behind the seven-book one and is used
        ' only if the dialog is shown again.
        AnswerFileDialog(m_lib.comdiagLibrariesOpen, MakeLibrary(Path.Combine(m_root, "Big.rrl"), 4))
        AnswerFileDialog(m_lib.comdiagLibrariesOpen, first)
        Click(m_lib, "mnuOpenLibraryFile_Click", m_lib.mnuOpenLibraryFile)

        Assert.StartsWith("I'm sorry." & Environment.NewLine & "Only libraries containing six books or less", m_boxes.Single())
        Assert.Equal(first, DorberexGlobals.strLibraryPath)
        Assert.Equal(3, m_lib.lstbxBooks.Items.Count)
    End Sub

    <Fact>
    Public Sub CompactAndRepairKeepsTheBooks()
        Click(m_lib, "mnuCompact_Click", m_lib.mnuCompact)

        Assert.Equal("Your library has been encrypted, compacted and repaired", m_boxes.Single())
        Assert.Equal(3, m_lib.lstbxBooks.Items.Count)
        ' 24 pages is 3 books of 8 pages each.
        Assert.Equal(24, DorberexFunctions.GetCount("PagesTbl", "", ""))
        ' The compacting file under sAppPath is removed once the work is done.
        Assert.False(File.Exists(Path.Combine(DorberexGlobals.sAppPath, "Compacting.rrl")))
    End Sub

    <Fact>
    Public Sub ProgramSettingsOpenTheOptions()
        Click(m_lib, "mnuSettings_Click", m_lib.mnuSettings)

        Assert.True(RetroReader.My.MyProject.Forms.frmOptions.Visible)
        Assert.False(m_lib.Visible)
    End Sub

    <Fact>
    Public Sub HelpShowsItsPagesAndTheBasicUsePage()
        Click(m_lib, "mnuHelpForm_Click", m_lib.mnuHelpForm)
        Dim help As frmHelpThem = RetroReader.My.MyProject.Forms.frmHelpThem
        Assert.True(help.Visible)
        Assert.StartsWith("The RetroReader program was created", help.tbIntroduction.Text)

        ' Basic use: with no browser engine here, its steps show as text.
        help._cmdHelp_1.PerformClick()
        Pump()
        Assert.True(help._fraHelp_1.Visible)
        Assert.StartsWith("1. Make a book", help.tbBasicUse.Text)
        Assert.False(help._fraHelp_0.Visible)

        help._cmdHelp_5.PerformClick()
        Pump()
        Assert.False(help.Visible)
    End Sub

    <Fact>
    Public Sub AboutShowsTheVersionAndTheTrial()
        Click(m_lib, "mnuAbout_Click", m_lib.mnuAbout)
        Dim about As frmDorberexAbout = RetroReader.My.MyProject.Forms.frmDorberexAbout
        Assert.True(about.Visible)
        ' The label carries the assembly's four-part version.
        Assert.Equal("Version " & GetType(frmDorberexAbout).Assembly.GetName().Version.ToString(), about.lblVersion.Text)
        Assert.Equal("Shareware version (trial)", about.lblLicence.Text)

        about.cmdOK.PerformClick()
        Pump()
        Assert.False(about.Visible)
    End Sub

    <Fact>
    Public Sub TheWindowMinimizesToTheTrayWhoseMenuRestoresItAndShowsAbout()
        ' Minimizing hides the window and shows the tray icon; Restore reverses both.
        Click(m_lib, "mnuMinimize_Click", m_lib.mnuMinimize)
        Assert.False(m_lib.Visible)
        Assert.True(m_lib.NotifyIcon1.Visible)

        m_lib.TrayAbout.PerformClick()
        Pump()
        Assert.True(RetroReader.My.MyProject.Forms.frmDorberexAbout.Visible)
        m_lib.TrayRestore.PerformClick()
        Pump()
        Assert.True(m_lib.Visible)
        Assert.False(m_lib.NotifyIcon1.Visible)
    End Sub

    <Fact>
    Public Sub MoreStartsTheGutenbergCatalogUtility()
        ' The process IDs taken beforehand let the new process be found as an ID missing from this
        ' set.
        Dim before As Integer() = Process.GetProcesses().Select(Function(p) p.Id).ToArray()
        Click(m_lib, "mnuMore_Click", m_lib.mnuMore)
        Assert.True(m_lib.mnuGutenbergUtility.Enabled)

        Click(m_lib, "mnuGutenbergUtility_Click", m_lib.mnuGutenbergUtility)
        Dim started As Process = Nothing
        For i As Integer = 1 To 100
            ' The command line is read from /proc, so only a Linux-style process table can match;
            ' polling 100 times at 50 ms waits up to about 5 seconds.
            started = Process.GetProcesses().FirstOrDefault(Function(p) Not before.Contains(p.Id) AndAlso File.Exists("/proc/" & p.Id & "/cmdline") AndAlso File.ReadAllText("/proc/" & p.Id & "/cmdline").Contains("RRRDF_Utility.exe"))
            If started IsNot Nothing Then Exit For
            Threading.Thread.Sleep(50)
        Next
        Assert.NotNull(started)
        ' It runs (finds its dlls beside it) until it is closed.
        Assert.False(started.WaitForExit(4000))
        ' The process is killed so it does not outlive the test.
        started.Kill()
    End Sub

    <Fact>
    Public Sub ABookHasAtMostSevenCategoriesInItsDottedListAndGeneralStays()
        Dim cn As New ADODB.Connection
        cn.Open(DorberexGlobals.strDorberexConnectionString)
        ' Categories 4 to 8 are added, giving eight in all.
        For i As Integer = 4 To 8
            AddRow(cn, "CategoriesTbl", {"CategoryID", i, "CategoryName", "Shelf " & i})
        Next
        cn.Close()
        SelectBook("Emma")
        m_lib.cmdOrganize.PerformClick()
        Pump()
        Dim org As frmOrganize = RetroReader.My.MyProject.Forms.frmOrganize

        ' Emma has General and Novels; the first category offered is assigned six times over.
        For i As Integer = 1 To 6
            org.cbAvailableCategories.SelectedIndex = 1
            Click(org, "cmdOrganize_Click", org._cmdOrganize_0)
        Next
        ' Emma starts with 2 categories, so five assignments reach 7 and the sixth is refused,
        ' leaving "1.2.3.4.5.6.7" and a single box.
        Assert.Equal("A book may be assigned to a maximum of seven categories.", m_boxes.Single())
        Assert.Equal("1.2.3.4.5.6.7", Scalar("SELECT BookCategory FROM BooksTbl WHERE BookID=1"))
        Assert.Equal(7, DorberexFunctions.GetCount("BooksCategoriesTbl", "WHERE BookID=1", ""))

        ' General can be neither renamed nor deleted.
        m_boxes.Clear()
        ' Walden is chosen by BookID 2, with Essays as its only category.
        org.lstbxBooks.SelectedIndex = org.lstbxBooks.Items.Cast(Of BookListItem).ToList().FindIndex(Function(b) b.BookID = 2)
        Pump()
        org.cbAvailableCategories.Text = "General"
        Click(org, "cmdOrganize_Click", org._cmdOrganize_2)
        org.cbAvailableCategories.Text = "General"
        Click(org, "cmdOrganize_Click", org._cmdOrganize_3)
        Assert.Equal({"You cannot edit the General category", "You must keep the General category"}, m_boxes)
        Assert.Equal("General", Scalar("SELECT CategoryName FROM CategoriesTbl WHERE CategoryID=1"))

        ' A book left with no category is in General.
        org.lstbxAssignedCategories.SelectedIndex = 0
        Click(org, "cmdOrganize_Click", org._cmdOrganize_5)
        Assert.Equal("1", Scalar("SELECT BookCategory FROM BooksTbl WHERE BookID=2"))
        ' Removing Essays leaves Walden with "1" and a single link row to General.
        Assert.Equal({"2|1"}, Rows("SELECT BookID, CategoryID FROM BooksCategoriesTbl WHERE BookID=2"))
    End Sub

End Class
