Imports System.IO

''' <summary>
''' Library → Import → a folder of text files: each *.txt file of the chosen folder becomes a book
''' of the open library, as Create Now makes one, without questions. The Title: and Author: lines
''' of a file name its book; the file name and "Unknown" stand in for missing ones.
''' </summary>
Friend Class frmImportEntireFolderOfTextFiles

    ''' <summary>
    ''' FixCapitalization run silently asks this form whether a word is a first name; the names are
    ''' the create form's list.
    ''' </summary>
    Public Function isName(ByVal tmp As String) As Boolean
        Return frmCreateNewDorberex.isName(tmp)
    End Function

    Private Sub cmdBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowse.Click
        If fbdFolder.ShowDialog() = DialogResult.OK Then tbFolder.Text = fbdFolder.SelectedPath
    End Sub

    Private Sub cmdImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdImport.Click
        If Not Directory.Exists(tbFolder.Text) Then
            MsgBox("Choose a folder of text files to import.")
            Exit Sub
        End If
        Dim sFiles() As String = Directory.GetFiles(tbFolder.Text, "*.txt")
        Dim nDone As Integer = 0
        Array.Sort(sFiles)
        cmdImport.Enabled = False
        ' A fresh read of BooksTbl, so the shareware count sees every book.
        If OpenDorberexLibrary(False, False, False) Then
            For Each sFile As String In sFiles
                If blnSharewareOnly And rsDorberexLibrary.RecordCount > 4 Then
                    MsgBox("You seem to be enjoying the Demo, you would probably enjoy the full program, too!" & vbCrLf & "Shareware version limited to converting around five books.")
                    Exit For
                End If
                lblStatus.Text = "Importing " & Path.GetFileName(sFile)
                Me.Refresh()
                ImportATextFile(sFile)
                nDone += 1
            Next
        End If
        lblStatus.Text = nDone & " of " & sFiles.Length & " text files imported."
        cmdImport.Enabled = True
    End Sub

    ''' <summary>
    ''' Adds the book row, runs the chosen clean-ups on a working copy and builds the pages.
    ''' </summary>
    Private Sub ImportATextFile(ByVal sFile As String)
        Dim sCopy As String = sApplicationDataPath & "\RetroReader\Settings\Copy_Of_Your_Imported_Text_File.txt"
        Dim sTitle As String = Path.GetFileNameWithoutExtension(sFile)
        Dim sAuthor As String = "Unknown"
        Dim sLines() As String = File.ReadAllLines(sFile, GetFileEncoding(sFile))
        ' Read from the end, so the first Title: and Author: lines are the ones kept.
        For Each sLine As String In sLines.Reverse()
            If sLine.Trim.StartsWith("Title:") Then sTitle = sLine.Trim.Replace("Title:", "").Trim
            If sLine.Trim.StartsWith("Author:") Then sAuthor = sLine.Trim.Replace("Author:", "").Trim
        Next
        ' Stored as Create Now stores them: cleaned, with single quotes doubled.
        sTitle = replaceThese(sTitle, genreplaceChars, "", True, 1, True, "", True).Replace("''", "'").Replace("'", "''")
        sAuthor = replaceThese(sAuthor, genreplaceChars, "", True, 1, True, "", True).Replace("''", "'").Replace("'", "''")
        Select Case pulledFontSize
            Case "7", "8", "9", "10"
                nFontSize = CShort(pulledFontSize)
            Case Else
                nFontSize = 8
        End Select

        lngCurrentBookID = Math.Max(GetMinMax("BooksTbl.BookID", "BooksTbl", strDorberexConnectionString & "Mode=Read", "TheMax"), GetMinMax("PagesTbl.BookID", "PagesTbl", strDorberexConnectionString & "Mode=Read", "TheMax")) + 1
        rsDorberexLibrary.AddNew()
        rsDorberexLibrary.Fields("BookID").Value = lngCurrentBookID
        rsDorberexLibrary.Fields("BookTitle").Value = Mid(sTitle, 1, 50)
        rsDorberexLibrary.Fields("BookFullTitle").Value = sTitle
        rsDorberexLibrary.Fields("BookNormalizedTitle").Value = Mid(sTitle, 1, 50)
        rsDorberexLibrary.Fields("BookAuthor").Value = Mid(sAuthor, 1, 50)
        rsDorberexLibrary.Fields("BookFullAuthor").Value = sAuthor
        rsDorberexLibrary.Fields("BookCreationDate").Value = FormatDateTime(Now, DateFormat.ShortDate)
        rsDorberexLibrary.Fields("BookComment").Value = ""
        rsDorberexLibrary.Fields("BookCategory").Value = 1
        rsDorberexLibrary.Fields("BookFontSize").Value = nFontSize
        rsDorberexLibrary.Fields("BookOriginalTextFileLocation").Value = sFile
        rsDorberexLibrary.UpdateBatch()
        ' Its category, General, also as the row that the category picker lists it by.
        LinkBookToGeneral(lngCurrentBookID)

        File.Copy(sFile, sCopy, True)
        If chbRemoveAllUnderscores.Checked Then RemoveAllUnderscores(sCopy)
        If chbRemoveAllStarLines.Checked Then RemoveAllStarLines(sCopy)
        If chbDeBiblify.Checked Then DeBiblify(sCopy, True)
        If chbDoubleLineBreaks.Checked Then DoubleUpLineBreaks(sCopy, True)
        If chbTranslateChaptering.Checked Then TranslateRomanNumeralChaptering(sCopy, True)
        If chbFixCapitalization.Checked Then FixCapitalization(sCopy, True)
        JustDoIt(sCopy, False, True)
        ' RipToPages leaves rsDorberexBook on every page of the book; the count is stored as
        ' Create Now stores it.
        rsDorberexLibrary.Fields("BookPageCount").Value = rsDorberexBook.RecordCount - 1
        rsDorberexLibrary.UpdateBatch()
        File.Delete(sCopy)
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub frmImportEntireFolderOfTextFiles_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        frmDorberexLibrary.Show()
        frmDorberexLibrary.myInitialize()
    End Sub
End Class
