Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection
Imports System.Text
Imports System.Windows.Forms
Imports RRRDF_Utility

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' 002's jobs as its main window runs them: Run (download from the INI's DownloadFrom, unzip,
''' build PGDB.pgd) against the Gutenberg stand-in server, a failed download, a catalog that can't
''' be read, Reset, and the RDF batches. The window's CommonApplicationData folder is pointed at a
''' new temporary folder.
''' </summary>
Public Class CatalogUtilityTests
    Implements IDisposable

    Private ReadOnly m_root As String = Path.Combine(Path.GetTempPath(), "CatalogUtilityTests" & Guid.NewGuid().ToString("N"))
    Private ReadOnly m_common As String = m_root & "/RetroReader"
    Private ReadOnly m_ini As String = m_common & "/Settings/RetroReaderDownloadUtility.ini"
    Private ReadOnly m_db As String = m_common & "/Gutenberg/PGDB.pgd"
    Private m_server As Process
    ''' <summary>
    ''' A Windows Forms timer ticks on the UI thread, so its handler runs between the window's own
    ''' messages while a test pumps them. Each test starts it just before it clicks.
    ''' </summary>
    Private WithEvents m_answerer As New Timer With {.Interval = 100}
    ' The message boxes answered.
    Private ReadOnly m_boxes As New List(Of Form)

    ''' <summary>
    ''' Creates m_root and both subfolders, because writing the INI or the catalog zip into a
    ''' missing folder would throw.
    ''' </summary>
    Public Sub New()
        Directory.CreateDirectory(m_common & "/Settings")
        Directory.CreateDirectory(m_common & "/Gutenberg")
    End Sub

    ''' <summary>
    ''' The server is killed only if the test started one. The recursive delete removes the catalog,
    ''' database and INI together.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        If m_server IsNot Nothing Then m_server.Kill()
        m_answerer.Stop()
        Directory.Delete(m_root, True)
    End Sub

    ' Answers Yes or OK to each message box (on the box's own thread).
    Private Sub m_answerer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles m_answerer.Tick
        ' ToList takes a snapshot, because boxes opening or closing during the loop would
        ' otherwise change the collection being enumerated.
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            ' A box stays open until its queued click runs, so it is recorded here to be answered
            ' only once. The list also serves as the count of boxes that the tests wait for.
            If f.GetType().Name.Contains("MessageBox") AndAlso Not m_boxes.Contains(f) Then
                m_boxes.Add(f)
                f.BeginInvoke(New Action(Sub()
                                             ' Button texts may carry "&" mnemonic markers, as in
                                             ' "&Yes", and these are stripped before comparing.
                                             Dim yes As Button = f.Controls.OfType(Of Button).FirstOrDefault(Function(b) {"Yes", "OK"}.Contains(b.Text.Replace("&", "")))
                                             ' A box with neither a Yes nor an OK button is closed
                                             ' instead.
                                             If yes IsNot Nothing Then yes.PerformClick() Else f.Close()
                                         End Sub))
            End If
        Next
    End Sub

    ' The window as it is made, its folder fields (set from CommonApplicationData) pointed at m_root.
    Private Function NewUtility() As frmGutenbergDownloadUtility
        Dim f As New frmGutenbergDownloadUtility
        For Each name As String In {"sCommonApplicationDataPath", "whereToSave"}
            ' The fields are private, so they are reached by reflection. If a name were absent,
            ' GetField would return Nothing and the next line would throw.
            Dim fi As FieldInfo = GetType(frmGutenbergDownloadUtility).GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance)
            ' Only the CommonApplicationData prefix is swapped, so the rest of each path is kept
            ' and now lies under m_root, where m_ini and m_db look for the window's files.
            fi.SetValue(f, CStr(fi.GetValue(f)).Replace(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), m_root))
        Next
        Return f
    End Function

    ' Run on a catalog already downloaded, its questions answered Yes.
    Private Function RunOnCatalog(ByVal rdf As String) As frmGutenbergDownloadUtility
        ' The INI gives no DownloadFrom and marks the last run as unsuccessful.
        File.WriteAllText(m_ini, "Successful=False")
        ' Each test has a new m_root, so this zip does not exist yet. Save writes a new archive
        ' with one entry, the given text stored as catalog.rdf.
        Using zip As New Ionic.Zip.ZipFile(m_common & "/Gutenberg/catalog.rdf.zip")
            zip.AddEntry("catalog.rdf", rdf)
            zip.Save()
        End Using
        Dim f As frmGutenbergDownloadUtility = NewUtility()
        f.Show()
        ' The answerer has to run before the click, because the run's questions appear during it.
        m_answerer.Start()
        ' PerformClick runs the Run handler at once. Callers that need its later boxes pump
        ' messages themselves before reading results.
        f.cmdRun.PerformClick()
        Return f
    End Function

    Private Function StartServer() As Integer
        ' Binding port 0 lets the system pick a free loopback port, which is read and then
        ' released so the server process can bind it.
        Dim l As New TcpListener(IPAddress.Loopback, 0)
        l.Start()
        Dim port As Integer = CType(l.LocalEndpoint, IPEndPoint).Port
        l.Stop()
        ' The server is launched through mono from the test's output folder, with the port as its
        ' only argument.
        Dim psi As New ProcessStartInfo("mono", "GutenbergServer.exe " & port)
        psi.WorkingDirectory = AppDomain.CurrentDomain.BaseDirectory
        psi.UseShellExecute = False
        ' Redirecting the output lets the next ReadLine block until the server writes its first
        ' line, so no download starts before that.
        psi.RedirectStandardOutput = True
        m_server = Process.Start(psi)
        m_server.StandardOutput.ReadLine()
        Return port
    End Function

    ''' <summary>
    ''' Opens its own Jet connection on m_db for each count and closes it afterwards, so the
    ''' database file is not held between asserts.
    ''' </summary>
    Private Function Count(ByVal table As String) As Integer
        Dim cn As New ADODB.Connection
        cn.Open("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & m_db)
        Dim n As Integer = Module1.GetCount(table, cn)
        cn.Close()
        Return n
    End Function

    <Fact>
    Public Sub RunDownloadsTheCatalogFromDownloadFromAndBuildsTheDatabase()
        Dim port As Integer = StartServer()
        File.WriteAllText(m_ini, "DownloadFrom=http://127.0.0.1:" & port & "/feeds/catalog.rdf.zip" & vbCrLf & "Successful=False")
        ' Without a zip the run has to download. File.Delete does nothing if the file is absent.
        File.Delete(m_common & "/Gutenberg/catalog.rdf.zip")

        Dim f As frmGutenbergDownloadUtility = NewUtility()
        f.Show()
        m_answerer.Start()
        f.cmdRun.PerformClick()
        ' Download and extraction continue after the click returns. Messages are pumped every 20
        ' ms until the INI carries today's extract date or 60 seconds pass. On a timeout, the
        ' asserts below report the failure.
        Dim until As Date = Now.AddSeconds(60)
        Do While Not File.ReadAllText(m_ini).Contains("LastSuccessfulExtractDate=" & Format(Now, "MM/dd/yyyy")) AndAlso Now < until
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
        Dim ini As String = File.ReadAllText(m_ini)
        f.Close()

        ' The run rewrites the INI but has to keep its DownloadFrom line.
        Assert.Contains("DownloadFrom=http://127.0.0.1:" & port & "/feeds/catalog.rdf.zip", ini)
        Assert.Contains("Successful=True", ini)
        ' The expected counts depend on the feed the server serves.
        Assert.Equal(5, Count("eTextTBL"))
        Assert.Equal(6, Count("FileTBL"))
        Assert.True(Count("CreatorTBL") > 0 AndAlso Count("ContributorTBL") > 0 AndAlso Count("SubjectTBL") > 0)
        ' Only the first row of PGDescriptionTBL is read, and its update state has to show
        ' Updated.
        Dim rs As ADODB.Recordset = Module1.GetRS("SELECT PGUpdateState FROM PGDescriptionTBL", "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & m_db)
        Assert.Equal("Updated", rs.Fields(0).Value)
    End Sub

    <Fact>
    Public Sub AFailedDownloadShowsTheWindowAgain()
        ' Nothing is expected to answer on loopback port 1, so the download fails.
        File.WriteAllText(m_ini, "DownloadFrom=http://127.0.0.1:1/feeds/catalog.rdf.zip" & vbCrLf & "Successful=False")
        File.Delete(m_common & "/Gutenberg/catalog.rdf.zip")
        Dim f As frmGutenbergDownloadUtility = NewUtility()
        f.Show()
        m_answerer.Start()
        f.cmdRun.PerformClick()
        ' The run's question, "An error occurred while downloading file", "Download aborted".
        CatalogBrowserTests.Pump(Function() m_boxes.Count = 3 AndAlso f.Visible)
        ' Visibility is read before Close, which would hide the window.
        Dim visible As Boolean = f.Visible
        f.Close()

        Assert.True(visible)
        Assert.Equal(3, m_boxes.Count)
    End Sub

    <Fact>
    Public Sub ACatalogThatCannotBeReadIsAFailedExtraction()
        ' The text is not XML, so it cannot be read as a catalog.
        Dim f As frmGutenbergDownloadUtility = RunOnCatalog("not a catalog")
        CatalogBrowserTests.Pump(Function() m_boxes.Count = 2)
        Dim ini As String = File.ReadAllText(m_ini)
        f.Close()
        ' The zip is removed after the window is closed.
        File.Delete(m_common & "/Gutenberg/catalog.rdf.zip")

        Assert.Contains("Successful=False", ini)
        ' A failed extraction must not record today as the last successful extract date.
        Assert.DoesNotContain("LastSuccessfulExtractDate=" & Format(Now, "MM/dd/yyyy"), ini)
    End Sub

    <Fact>
    Public Sub ABookWithADescriptionOfOver32767CharactersIsExtractedWithTheOthers()
        ' 3000 repeats of the 12-character "A long one. " give a 36000-character description. That
        ' is over 32767, the largest 16-bit signed value, and a short second book follows it.
        Dim f As frmGutenbergDownloadUtility = RunOnCatalog("<?xml version=""1.0""?><rdf:RDF xmlns:rdf=""http://www.w3.org/1999/02/22-rdf-syntax-ns#"" xmlns:dc=""http://purl.org/dc/elements/1.1/"" xmlns:pgterms=""http://www.gutenberg.org/rdfterms/"">" &
                         "<rdf:Description rdf:about=""""><dc:created>2010-03-14</dc:created></rdf:Description>" &
                         "<pgterms:etext rdf:ID=""etext1""><dc:title>Book 1</dc:title><dc:description>" & String.Concat(Enumerable.Repeat("A long one. ", 3000)) & "</dc:description></pgterms:etext>" &
                         "<pgterms:etext rdf:ID=""etext2""><dc:title>Book 2</dc:title></pgterms:etext></rdf:RDF>")
        ' The INI is read straight after the click, without pumping.
        Dim ini As String = File.ReadAllText(m_ini)
        f.Close()

        Assert.Contains("Successful=True", ini)
        Assert.Equal(2, Count("eTextTBL"))
    End Sub

    <Fact>
    Public Sub ARunUnderALocaleWithAnotherDateSeparatorIsUpToDateAtTheNextStart()
        Dim culture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        ' de-DE puts "." between date parts, so "MM/dd/yyyy" formats 14 March 2010 as 03.14.2010
        ' under it.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
        Try
            Dim f As frmGutenbergDownloadUtility = RunOnCatalog("<?xml version=""1.0""?><rdf:RDF xmlns:rdf=""http://www.w3.org/1999/02/22-rdf-syntax-ns#"" xmlns:dc=""http://purl.org/dc/elements/1.1/"" xmlns:pgterms=""http://www.gutenberg.org/rdfterms/"">" &
                             "<rdf:Description rdf:about=""""><dc:created>2010-03-14</dc:created></rdf:Description><pgterms:etext rdf:ID=""etext1""><dc:title>Book 1</dc:title></pgterms:etext></rdf:RDF>")
            f.Close()
            ' The next start reads the dates the run wrote.
            f = NewUtility()
            f.Show()
            Dim feedback As String = f.lblFeedback.Text
            f.Close()

            Assert.Equal("You are up to date and do not need to run this utility. Enjoy!", feedback)
        Finally
            ' The culture is restored even when an assert fails, so later tests on this thread
            ' format dates as before.
            Threading.Thread.CurrentThread.CurrentCulture = culture
        End Try
    End Sub

    <Fact>
    Public Sub ResetLeavesNoFiles()
        ' A zip, an unpacked catalog folder with a file in it, and a database are made with dummy
        ' contents, so Reset has every kind of entry to remove.
        File.WriteAllText(m_common & "/Gutenberg/catalog.rdf.zip", "x")
        Directory.CreateDirectory(m_common & "/Gutenberg/catalog.rdf")
        File.WriteAllText(m_common & "/Gutenberg/catalog.rdf/catalog.rdf", "x")
        File.WriteAllText(m_db, "x")
        ' An up-to-date catalog, for which the window offers Reset.
        File.WriteAllText(m_ini, "LastSuccessfulDownloadDate=" & Format(Now, "MM/dd/yyyy") & vbCrLf & "LastSuccessfulExtractDate=" & Format(Now, "MM/dd/yyyy") & vbCrLf & "Successful=True")
        Dim f As frmGutenbergDownloadUtility = NewUtility()
        f.Show()
        m_answerer.Start()
        f.cmdReset.PerformClick()
        ' Pumps until the one confirmation has been answered and Reset is disabled.
        CatalogBrowserTests.Pump(Function() m_boxes.Count = 1 AndAlso Not f.cmdReset.Enabled)
        f.Close()
        ' The folder has to be empty, the subfolder included.
        Assert.Empty(Directory.GetFileSystemEntries(m_common & "/Gutenberg"))
        Assert.Contains("Successful=False", File.ReadAllText(m_ini))
    End Sub

    <Fact>
    Public Sub EveryEtextIsWrittenWhenTheNodeCountIsNotAMultipleOf1000()
        Dim rdf As New StringBuilder
        rdf.Append("<?xml version=""1.0""?><rdf:RDF xmlns:rdf=""http://www.w3.org/1999/02/22-rdf-syntax-ns#"" xmlns:dc=""http://purl.org/dc/elements/1.1/"" xmlns:pgterms=""http://www.gutenberg.org/rdfterms/"">")
        rdf.Append("<rdf:Description rdf:about=""""><dc:created>2010-03-14</dc:created></rdf:Description>")
        ' 1204 etexts are 1000 and 204 more, so a last batch smaller than 1000 must still be
        ' written.
        For i As Integer = 1 To 1204
            rdf.Append("<pgterms:etext rdf:ID=""etext" & i & """><dc:title>Book " & i & "</dc:title></pgterms:etext>")
        Next
        rdf.Append("</rdf:RDF>")
        ' GetTempFileName makes an empty file in the system temp folder, outside m_root, so it is
        ' deleted by hand below.
        Dim feed As String = Path.GetTempFileName()
        File.WriteAllText(feed, rdf.ToString)

        ' The reader is called directly, without the window. It gets a Jet connection string
        ' ending at Data Source=, the Template2.rrs file under the output folder's bin, and m_db
        ' as the target.
        Assert.True(RdfReader.GetAndProcessFeed(feed, "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=", Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "bin", "Template2.rrs"), m_db))
        File.Delete(feed)
        Assert.Equal(1204, Count("eTextTBL"))
    End Sub
End Class
