Imports System.Windows.Forms
Imports RetroReader

''' <summary>
''' Making books from text files: Create Now of the create form, its clean-ups, and the import of a
''' folder of text files. Each test has its own library in a new temporary folder; the samples use
''' CRLF line ends, as the program's texts do, while Environment.NewLine is LF here.
''' </summary>
Public Class CreateBookTests
    Implements IDisposable

    Private ReadOnly m_root As String = Path.Combine(Path.GetTempPath(), "CreateBookTests" & Guid.NewGuid().ToString("N"))
    Private WithEvents m_boxCloser As New Timer With {.Interval = 100}
    Private m_boxesClosed As Integer

    Public Sub New()
        DorberexGlobals.sApplicationDataPath = Path.Combine(m_root, "appdata")
        DorberexGlobals.sUserDocPath = Path.Combine(m_root, "docs")
        Directory.CreateDirectory(DorberexGlobals.sApplicationDataPath & "/RetroReader/Settings")
        Directory.CreateDirectory(DorberexGlobals.sUserDocPath & "/My eBooks/Libraries")
        DorberexGlobals.strLibraryPath = ""
        DorberexGlobals.blnSharewareOnly = False
        DorberexFunctions.OpenDorberexLibrary(False, True, False)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        m_boxCloser.Stop()
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If TypeOf f Is frmCreateNewDorberex Then
                ' Disposing the create form ends the program; its guard is set so it only goes.
                f.GetType().GetFields(Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).First(Function(x) x.Name.Contains("fTerminateCalled")).SetValue(f, True)
            End If
            ' Closing the library or the reading window ends the program: the library is only
            ' hidden, the others go without closing.
            If TypeOf f Is frmDorberexLibrary Then f.Hide() Else f.Dispose()
        Next
        DorberexGlobals.cnDorberexLibrary.Close()
        Directory.Delete(m_root, True)
    End Sub

    ' Answers each message box the program shows, so the steps run on.
    Private Sub m_boxCloser_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles m_boxCloser.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If f.GetType().Name.Contains("MessageBox") Then
                f.Close()
                m_boxesClosed += 1
            End If
        Next
    End Sub

    Private Function Sample(ByVal name As String, ByVal ParamArray lines() As String) As String
        Dim f As String = Path.Combine(m_root, name)
        Directory.CreateDirectory(Path.GetDirectoryName(f))
        File.WriteAllText(f, Join(lines, vbCrLf))
        Return f
    End Function

    Private Sub CreateNow(ByVal textFile As String)
        Dim frm As frmCreateNewDorberex = RetroReader.My.MyProject.Forms.frmCreateNewDorberex
        frm.Show()
        frm.initialProcessOfTextFile(textFile)
        m_boxCloser.Start()
        ' Create Now, once the book maker's own timer offers it.
        CatalogBrowserTests.Pump(Function() frm._cmdCreateBook_0.Enabled)
        frm._cmdCreateBook_0.PerformClick()
        m_boxCloser.Stop()
    End Sub

    Private Function Pages(ByVal bookID As Integer) As List(Of String)
        Dim rs As ADODB.Recordset = DorberexFunctions.GetRS("SELECT PageContent FROM PagesTbl WHERE BookID=" & bookID & " ORDER BY PageNumber", "")
        Dim l As New List(Of String)
        Do While Not rs.EOF
            l.Add(rs(0).Value & "")
            rs.MoveNext()
        Loop
        Return l
    End Function

    Private Function Book(ByVal bookID As Integer, ByVal field As String) As String
        Return DorberexFunctions.GetRS("SELECT " & field & " FROM BooksTbl WHERE BookID=" & bookID, "")(0).Value & ""
    End Function

    <Fact>
    Public Sub CreateNowAddsTheBookAndItsPages()
        Dim lines As New List(Of String)({"Title: The Small Book", "Author: Ann Writer", "", "CHAPTER I", ""})
        For c As Integer = 1 To 2
            If c = 2 Then lines.AddRange({"CHAPTER II", ""})
            For p As Integer = 1 To 8
                lines.AddRange({"Paragraph " & p & " of chapter " & c & " runs", "over two lines.", ""})
            Next
        Next
        CreateNow(Sample("small.txt", lines.ToArray()))

        Assert.Equal(1, DorberexFunctions.GetCount("BooksTbl"))
        Assert.Equal("The Small Book", Book(1, "BookTitle"))
        Assert.Equal("Ann Writer", Book(1, "BookAuthor"))
        Assert.Equal("Writer", Book(1, "BookAuthorLastName"))
        Assert.Equal("Small Book, The", Book(1, "BookNormalizedTitle"))
        Assert.Equal("7", Book(1, "BookPageCount"))
        Dim p8 As List(Of String) = Pages(1)
        Assert.Equal(8, p8.Count)
        Assert.Contains("The Small Book" & vbCrLf & Space(31) & "by" & vbCrLf & Space(27) & "Ann Writer", p8(0))
        Assert.Equal({"", "", ""}, p8.GetRange(1, 3))
        ' A paragraph is one record of words and one empty record; a page holds 30 records.
        Assert.Equal(31, Split(p8(4), vbLf).Length)
        Assert.StartsWith("Title: The Small Book Author: Ann Writer" & vbLf & vbLf & "CHAPTER I" & vbLf & vbLf & "Paragraph 1 of chapter 1 runs over two lines." & vbLf & vbLf, p8(4))
        Assert.Equal("Paragraph 5 of chapter 2 runs over two lines." & vbLf & vbLf & "Paragraph 6 of chapter 2 runs over two lines." & vbLf & vbLf & _
                     "Paragraph 7 of chapter 2 runs over two lines." & vbLf & vbLf & "Paragraph 8 of chapter 2 runs over two lines." & vbLf & vbLf, p8(5))
        Assert.Equal({"", ""}, p8.GetRange(6, 2))
        Assert.Equal(1, m_boxesClosed)
    End Sub

    <Fact>
    Public Sub TheTrialMakesNoSixthBook()
        For i As Integer = 1 To 5
            DorberexGlobals.cnDorberexLibrary.Execute("INSERT INTO BooksTbl (BookID, BookTitle, BookNormalizedTitle, BookAuthor, BookComment, BookFontSize, BookMarkedAt, BookCategory, BookPageCount, BookCreationDate) VALUES (" & i & ", 'Book', 'Book', 'Ann Writer', '', 8, 4, '1', 1, #1/2/2020#)")
        Next
        DorberexGlobals.cnDorberexLibrary.Execute("INSERT INTO PagesTbl (BookID, PageNumber, PageContent) VALUES (1, 4, 'Text.')")
        ' The create form is loaded already, as after an earlier book (its Load reads the library).
        Dim create As frmCreateNewDorberex = RetroReader.My.MyProject.Forms.frmCreateNewDorberex
        create.Show()
        DorberexGlobals.blnSharewareOnly = True
        ' The reading window narrows the library recordset to its book; its Import goes to the
        ' create form.
        Dim library As frmDorberexLibrary = RetroReader.My.MyProject.Forms.frmDorberexLibrary
        library.Show()
        library.myInitialize()
        library.cmdOpenBook.PerformClick()
        RetroReader.My.MyProject.Forms.frmDorberexViewer.mnuImportText.PerformClick()

        create.initialProcessOfTextFile(Sample("sixth.txt", "Title: Six", "Author: Ann Writer", "", "Text."))
        m_boxCloser.Start()
        create._cmdCreateBook_0.PerformClick()

        Assert.Equal(1, m_boxesClosed)
        Assert.Equal(5, DorberexFunctions.GetCount("BooksTbl"))
        Assert.Equal(1, DorberexFunctions.GetCount("PagesTbl"))
    End Sub

    <Fact>
    Public Sub ANoToTheGutenbergStripLeavesTheUsersFileAsItWas()
        Dim f As String = Sample("gutenberg.txt", "Title: The Small Book", "Author: Ann Writer", "", "*** START OF THIS PROJECT GUTENBERG EBOOK THE SMALL BOOK ***", "", _
                                 "It was _very_ small.", "", "*** END OF THIS PROJECT GUTENBERG EBOOK THE SMALL BOOK ***", "", "Licence.")
        Dim before As String = File.ReadAllText(f)
        Dim frm As frmCreateNewDorberex = RetroReader.My.MyProject.Forms.frmCreateNewDorberex
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(frm.chbRemoveAllUnderscores, {EventArgs.Empty})
        ' The strip prompt is closed, which is no Yes: the text is taken whole.
        m_boxCloser.Start()
        CreateNow(f)
        DorberexGlobals.blnRemoveAllUnderscores = False

        Assert.Equal(2, m_boxesClosed)
        Assert.Equal("The Small Book", Book(1, "BookTitle"))
        Assert.Contains("It was very small.", String.Join("", Pages(1)))
        Assert.Equal(before, File.ReadAllText(f))
    End Sub

    <Fact>
    Public Sub PreEditOfATextThatEndsWithAnErrorReloadsThePreview()
        ' A text marked executable, as on a stick formatted for Windows: the shell runs it, and
        ' it ends with an error.
        Dim f As String = Sample("marked.txt", "Title: The Small Book", "Author: Ann Writer", "", "Text.")
        Diagnostics.Process.Start("chmod", "+x " & f).WaitForExit()
        Dim frm As frmCreateNewDorberex = RetroReader.My.MyProject.Forms.frmCreateNewDorberex
        frm.Show()
        frm.initialProcessOfTextFile(f)
        CatalogBrowserTests.Pump(Function() frm.cmdPreEdit.Enabled)
        ' What was typed in the preview gives way to the file's text.
        frm.tbPreview.Text = ""
        frm.cmdPreEdit.PerformClick()

        Assert.Equal(File.ReadAllText(f), frm.tbPreview.Text)
        Assert.True(frm._cmdCreateBook_0.Enabled)
    End Sub

    Private Function CleanUp(ByVal pass As Func(Of String, Boolean), ByVal ParamArray lines() As String) As String
        Dim f As String = Sample("pass.txt", lines)
        pass(f)
        Return File.ReadAllText(f).Replace(vbCrLf, vbLf)
    End Function

    <Fact>
    Public Sub EachCleanUpGivesItsText()
        Assert.Equal("The cat" & vbLf & "sat" & vbLf, CleanUp(Function(f) DorberexFunctions.RemoveAllUnderscores(f), "_The_ cat", "sat"))
        ' Each removed line leaves empty lines, and the first pass's are doubled by the second.
        Assert.Equal("a" & StrDup(5, vbLf) & "b" & StrDup(3, vbLf) & "c" & StrDup(3, vbLf), CleanUp(Function(f) DorberexFunctions.RemoveAllStarLines(f), "a", "* * *", "b", "-----", "c"))
        Assert.Equal("In the beginning God" & vbLf & "And the earth said: yes", CleanUp(Function(f) DorberexFunctions.DeBiblify(f, False), "1:1 In the beginning God", "1:2 And the earth said: yes"))
        Assert.Equal(" The cat" & vbLf & " sat down." & vbLf & vbLf & " Next" & vbLf & vbLf, CleanUp(Function(f) DorberexFunctions.DoubleUpLineBreaks(f, False), "The cat", "sat down.", "Next"))
        Assert.Equal("Chapter 14" & vbLf & vbLf & "CHAPTER 12." & vbLf & "Text", CleanUp(Function(f) DorberexFunctions.TranslateRomanNumeralChaptering(f, False), "XIV", "CHAPTER xii.", "Text"))
        Assert.Equal("Chapter One" & vbLf & vbLf & "The story of Mary began here.", CleanUp(Function(f) DorberexFunctions.FixCapitalization(f, False), "CHAPTER ONE", "", "THE STORY OF MARY began here."))
        ' A file with LF line ends reads the same.
        Assert.Equal("In the beginning God" & vbLf & "And", CleanUp(Function(f) DorberexFunctions.DeBiblify(f, False), "1:1 In the beginning God" & vbLf & "1:2 And"))
    End Sub

    <Fact>
    Public Sub ImportingAFolderOfTwoFilesGivesTwoBooks()
        Sample("folder/one.txt", "Title: First Tale", "Author: Ann Teller", "", "THE STORY OF MARY began here.")
        Sample("folder/two.txt", "Just some text.")
        Sample("folder/notes.md", "Not a text file.")
        Dim frm As frmImportEntireFolderOfTextFiles = RetroReader.My.MyProject.Forms.frmImportEntireFolderOfTextFiles
        frm.Show()
        frm.tbFolder.Text = Path.Combine(m_root, "folder")
        frm.chbFixCapitalization.Checked = True
        frm.cmdImport.PerformClick()

        Assert.Equal("2 of 2 text files imported.", frm.lblStatus.Text)
        Assert.Equal(2, DorberexFunctions.GetCount("BooksTbl"))
        Assert.Equal("First Tale|Ann Teller|7", Book(1, "BookTitle") & "|" & Book(1, "BookAuthor") & "|" & Book(1, "BookPageCount"))
        Assert.Equal("two|Unknown|7", Book(2, "BookTitle") & "|" & Book(2, "BookAuthor") & "|" & Book(2, "BookPageCount"))
        Assert.Equal("Title: First Tale Author: Ann Teller" & vbLf & vbLf & "The story of Mary began here." & vbLf & vbLf, Pages(1)(4))
        Assert.Equal("Just some text." & vbLf & vbLf, Pages(2)(4))
        Assert.Equal(0, m_boxesClosed)

        ' Closed, it shows the library, whose category picker lists the books' General.
        frm.cmdClose.PerformClick()
        Assert.Contains("General", RetroReader.My.MyProject.Forms.frmDorberexLibrary.cbCategoryPicker.Items.Cast(Of Object).Select(Function(c) c.ToString()))
    End Sub

    <Fact>
    Public Sub ChapteringAFolderLeavesWordsOfNumeralLettersThatAreNoNumerals()
        Sample("folder/tale.txt", "Title: A Tale", "Author: Ann Teller", "", "II", "", "Mix well", "", "i")
        Dim frm As frmImportEntireFolderOfTextFiles = RetroReader.My.MyProject.Forms.frmImportEntireFolderOfTextFiles
        frm.Show()
        frm.tbFolder.Text = Path.Combine(m_root, "folder")
        frm.chbTranslateChaptering.Checked = True
        frm.cmdImport.PerformClick()

        Assert.Equal("1 of 1 text files imported.", frm.lblStatus.Text)
        Assert.Equal("Title: A Tale Author: Ann Teller" & vbLf & vbLf & "Chapter 2" & vbLf & vbLf & "Mix well" & vbLf & vbLf & "i" & vbLf, Pages(1)(4))
    End Sub
End Class
