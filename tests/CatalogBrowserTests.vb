Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection
Imports System.Windows.Forms
Imports RetroReader
Imports RRRDF_Utility

''' <summary>
''' The Gutenberg catalog browser (Library, Utilities, Locate in Gutenberg catalog) on a catalog
''' that 002 builds from the stand-in server's catalog: the searches, a book's file list, and
''' Import of a text from the stand-in server into the library. The program's folders are pointed
''' at a new temporary folder.
''' </summary>
Public Class CatalogBrowserTests
    Implements IDisposable

    ''' <summary>
    ''' A new folder for each test instance, so tests do not share catalog, library or downloads;
    ''' Dispose deletes it with all its contents.
    ''' </summary>
    Private ReadOnly m_root As String = Path.Combine(Path.GetTempPath(), "CatalogBrowserTests" & Guid.NewGuid().ToString("N"))
    Private m_server As Process
    ''' <summary>
    ''' A Windows Forms timer ticks on the test thread only while messages are pumped, so its ticks
    ''' run inside Pump's DoEvents calls.
    ''' </summary>
    Private WithEvents m_boxCloser As New Timer With {.Interval = 100}
    ''' <summary>
    ''' Counted by the tick handler and checked by the import test after Create is pressed.
    ''' </summary>
    Private m_boxesClosed As Integer

    Public Sub New()
        ' The global folders are set before any form or catalog work, and the folder layout the
        ' program expects under them is made next.
        DorberexGlobals.sCommonApplicationDataPath = Path.Combine(m_root, "common")
        DorberexGlobals.sApplicationDataPath = Path.Combine(m_root, "appdata")
        DorberexGlobals.sUserDocPath = Path.Combine(m_root, "docs")
        Directory.CreateDirectory(DorberexGlobals.sCommonApplicationDataPath & "/RetroReader/Gutenberg")
        Directory.CreateDirectory(DorberexGlobals.sApplicationDataPath & "/RetroReader/Settings")
        Directory.CreateDirectory(DorberexGlobals.sUserDocPath & "/My eBooks/Libraries")
        Directory.CreateDirectory(DorberexGlobals.sUserDocPath & "/My eBooks/Gutenberg")
        Dim bin As String = AppDomain.CurrentDomain.BaseDirectory
        ' Builds the catalog database PGDB.pgd from the test catalog feed and the Template2.rrs
        ' template; the test class fails at once if this returns False.
        Assert.True(RdfReader.GetAndProcessFeed(Path.Combine(bin, "data", "feeds", "catalog.rdf"), "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=", Path.Combine(bin, "bin", "Template2.rrs"), DorberexGlobals.sCommonApplicationDataPath & "/RetroReader/Gutenberg/PGDB.pgd"))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Only the import test starts the server, so for the other tests m_server stays Nothing.
        If m_server IsNot Nothing Then m_server.Kill()
        ' Clears the proxy set by the import test, so later web requests do not go to the killed
        ' server.
        WebRequest.DefaultWebProxy = Nothing
        m_boxCloser.Stop()
        ' Closing the catalog, the library or the book maker ends the program, so they are only
        ' hidden.
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            f.Hide()
        Next
        ' The catalog form keeps its catalog's path from when it was made; it goes (disposed, not
        ' closed). So does the book maker, whose disposing would also end the program had its
        ' terminate not run.
        RetroReader.My.MyProject.Forms.frmGutenbergCatalog = Nothing
        For Each create As frmCreateNewDorberex In Application.OpenForms.OfType(Of frmCreateNewDorberex).ToList()
            ' Sets the private field whose name contains fTerminateCalled to True; First throws if
            ' the form has no such non-public instance field.
            GetType(frmCreateNewDorberex).GetFields(BindingFlags.NonPublic Or BindingFlags.Instance).First(Function(x) x.Name.Contains("fTerminateCalled")).SetValue(create, True)
            create.Dispose()
        Next
        ' Only an open connection is closed; one that is Nothing or already closed is left as it
        ' is, and this runs before the folder is deleted.
        If DorberexGlobals.cnDorberexLibrary IsNot Nothing AndAlso DorberexGlobals.cnDorberexLibrary.State = ADODB.ObjectStateEnum.adStateOpen Then DorberexGlobals.cnDorberexLibrary.Close()
        Directory.Delete(m_root, True)
    End Sub

    ' Answers each message box the program shows, so the steps run on.
    Private Sub m_boxCloser_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles m_boxCloser.Tick
        ' ToList takes a copy first, because closing a form changes OpenForms while the loop runs,
        ' which would break the enumeration.
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If f.GetType().Name.Contains("MessageBox") Then
                f.Close()
                m_boxesClosed += 1
            End If
        Next
    End Sub

    Friend Shared Sub Pump(ByVal until As Func(Of Boolean))
        ' Polls until the condition holds or 30 seconds pass; on a timeout it returns without
        ' failing, so the assertions after each call catch a step that never finished.
        Dim limit As Date = Now.AddSeconds(30)
        Do While Not until() AndAlso Now < limit
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub

    ' The browser as the library opens it, once its lists are loaded.
    Private Function OpenBrowser() As frmGutenbergCatalog
        ' The default instance from My.Forms; Dispose sets it to Nothing, so each test gets a new
        ' form built on its own catalog.
        Dim f As frmGutenbergCatalog = RetroReader.My.MyProject.Forms.frmGutenbergCatalog
        f.Show()
        Pump(Function() Not f.pnlLoading.Visible)
        Return f
    End Function

    ' Types the criteria; the typing starts the form's timer, whose tick runs the search.
    Private Sub Search(ByVal f As frmGutenbergCatalog, ByVal kind As RadioButton, ByVal criteria As String, ByVal matchCase As Boolean)
        ' The search kind and match case are set before the text, so the search that the text
        ' change starts already uses them.
        kind.Checked = True
        f.chbMatchCase.Checked = matchCase
        f.tbSearchCriteria.Text = criteria
        ' Waits until Timer2 is off again, taken here as the search having run.
        Pump(Function() Not f.Timer2.Enabled)
    End Sub

    <Theory>
    <InlineData("rbEText", "the", False, "The Adventures of Tom Sawyer|The Federalist Papers|The Wonderful Wizard of Oz", "The Adventures of Tom Sawyer")>
    <InlineData("rbEText", "the", True, "", "list: ")>
    <InlineData("rbCreator", "twain", False, "Mark Twain", "The Adventures of Tom Sawyer")>
    <InlineData("rbContributor", "DENSLOW", False, "W W Denslow - Illustrator", "The Wonderful Wizard of Oz")>
    <InlineData("rbSubject", "fantasy", False, "Fantasy", "list: etext11|etext55")>
    <InlineData("rbMetaData", "chapter 2", False, "Pride and Prejudice", "Pride and Prejudice")>
    Public Sub ASearchFindsItsItemsAndShowsTheFirst(ByVal radio As String, ByVal criteria As String, ByVal matchCase As Boolean, ByVal found As String, ByVal shown As String)
        Dim f As frmGutenbergCatalog = OpenBrowser()
        ' Looks the radio button up by name among the form's own controls.
        Search(f, CType(f.Controls(radio), RadioButton), criteria, matchCase)

        Assert.Equal(found, String.Join("|", f.lstbxFoundCriteria.Items.Cast(Of Object).Select(Function(o) o.ToString())))
        If f.lstvwBookListResults.Visible Then
            Assert.Equal(shown, "list: " & String.Join("|", f.lstvwBookListResults.Items.Cast(Of ListViewItem).Select(Function(i) i.Text)))
        Else
            Assert.Equal(shown, f.tbBookTitle.Text)
        End If
    End Sub

    <Fact>
    Public Sub AnApostropheShowsOnceAndTheBooksSubjectSearchesOnDoubleClick()
        Dim f As frmGutenbergCatalog = OpenBrowser()
        Search(f, f.rbEText, "alice", False)
        Assert.Equal("Alice's Adventures in Wonderland", f.tbBookTitle.Text)

        f.lbBookSubjects.SelectedIndex = f.lbBookSubjects.FindString("Children")
        ' OnDoubleClick is protected, so it is called by reflection to raise the list's
        ' DoubleClick as a user would, with "Children" selected.
        GetType(Control).GetMethod("OnDoubleClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f.lbBookSubjects, {EventArgs.Empty})
        Pump(Function() Not f.Timer2.Enabled)
        ' The subject search finds the one subject, its apostrophe shown once.
        Assert.Equal("Children's stories", String.Join("|", f.lstbxFoundCriteria.Items.Cast(Of Object).Select(Function(o) o.ToString())))
    End Sub

    <Fact>
    Public Sub ABookListsItsFilesWithTheirActions()
        ' A local copy of 11.txt, so the txt row shows it as downloaded and offers the edit
        ' button.
        Directory.CreateDirectory(DorberexGlobals.sUserDocPath & "/My eBooks/Gutenberg/1/11")
        File.WriteAllText(DorberexGlobals.sUserDocPath & "/My eBooks/Gutenberg/1/11/11.txt", "x")
        Dim f As frmGutenbergCatalog = OpenBrowser()
        Search(f, f.rbEText, "alice", False)

        Dim rows = f.DataRepeater1.Controls.Cast(Of Control).ToList()
        ' One row for each file of the book: the text first, then the zip.
        Assert.Equal(2, rows.Count)
        Dim txt As Control = rows(0), zip As Control = rows(1)
        Assert.Equal("Import", txt.Controls("cmdOpenFile").Text)
        Assert.Equal("http://www.gutenberg.org/dirs/1/11/11.txt", txt.Controls("cmdOpenFile").Tag)
        ' The size comes from the catalog: the local file holds one byte, yet the row shows "2
        ' Kb".
        Assert.Equal("2 Kb", txt.Controls("lblDRSize").Text)
        Assert.Equal("Already downloaded", txt.Controls("lblDRAvailableLocally").Text)
        Assert.True(txt.Controls("cmdEditFile").Visible)
        Assert.Equal("Download", zip.Controls("cmdOpenFile").Text)
        Assert.Equal("", zip.Controls("lblDRAvailableLocally").Text)
        Assert.False(zip.Controls("cmdEditFile").Visible)
    End Sub

    <Fact>
    Public Sub ImportOfATextFromTheServerMakesABookInTheLibrary()
        ' Binding to port 0 lets the system pick a free port; it is read, the listener is stopped,
        ' and the number is passed to the server.
        Dim l As New TcpListener(IPAddress.Loopback, 0)
        l.Start()
        Dim port As Integer = CType(l.LocalEndpoint, IPEndPoint).Port
        l.Stop()
        ' Runs GutenbergServer.exe under mono from the test's bin folder, with the port as its
        ' only argument.
        Dim psi As New ProcessStartInfo("mono", "GutenbergServer.exe " & port)
        psi.WorkingDirectory = AppDomain.CurrentDomain.BaseDirectory
        psi.UseShellExecute = False
        psi.RedirectStandardOutput = True
        m_server = Process.Start(psi)
        ' Blocks until the server writes its first line, so no request goes out before it has
        ' printed it.
        m_server.StandardOutput.ReadLine()
        ' The program's proxy setting points at the stand-in server.
        WebRequest.DefaultWebProxy = New WebProxy("127.0.0.1", port)
        DorberexGlobals.strLibraryPath = ""
        Assert.True(DorberexFunctions.OpenDorberexLibrary(False, True, False))

        Dim f As frmGutenbergCatalog = OpenBrowser()
        Search(f, f.rbEText, "alice", False)
        ' The first row is the text file, whose button reads Import.
        Dim import As Button = CType(f.DataRepeater1.Controls(0).Controls("cmdOpenFile"), Button)
        import.PerformClick()
        Dim create As frmCreateNewDorberex = RetroReader.My.MyProject.Forms.frmCreateNewDorberex
        ' Waits until the book maker is shown with the imported text in its preview.
        Pump(Function() create.Visible AndAlso create.tbPreview.Text <> "")

        ' The import stored the download at the same local path the file-list test created by
        ' hand.
        Assert.True(File.Exists(DorberexGlobals.sUserDocPath & "/My eBooks/Gutenberg/1/11/11.txt"))
        ' The browser stays hidden while the book maker is open.
        Assert.False(f.Visible)
        create._tbParticulars_0.Text = "Alice's Adventures in Wonderland"
        create._tbParticulars_1.Text = "Lewis Carroll"
        ' Create Now, once the book maker's own timer offers it.
        Pump(Function() create._cmdCreateBook_0.Enabled)
        ' Started just before the click, so only boxes raised by Create Now are counted and
        ' answered.
        m_boxCloser.Start()
        create._cmdCreateBook_0.PerformClick()
        ' Waits until the browser shows again after the book is made.
        Pump(Function() f.Visible)

        ' The one box says the book was made; the browser shows again.
        Assert.Equal(1, m_boxesClosed)
        Assert.True(f.Visible)
        Assert.False(create.Visible)
        Dim rs As ADODB.Recordset = DorberexFunctions.GetRS("SELECT * FROM BooksTbl")
        ' Exactly one book in the library just opened, with the author typed above.
        Assert.Equal(1, rs.RecordCount)
        Assert.Equal("Lewis Carroll", rs.Fields("BookAuthor").Value)
    End Sub
End Class
