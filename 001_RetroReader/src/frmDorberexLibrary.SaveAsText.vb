' Exports books from the library's database to plain text files and handles several menu commands
' on the library form. SaveAsText reads a book's metadata row and its ordered page rows through
' GetRS. It builds a header of labelled metadata, followed by the page text, in a StringBuilder.
' It then picks a destination under the user's My eBooks folder and writes the file, and it may
' also record that file in BooksTbl as the book's original source text. The single-book and
' export-all menu handlers both call it and treat an empty return as failure, while the other
' handlers gate or open the Gutenberg catalog features, launch a utility, or switch to the folder
' import form.
Imports System.IO
Imports System.Text
Imports Microsoft.Office.Interop


Partial Friend Class frmDorberexLibrary
    Inherits System.Windows.Forms.Form


#Region "Saving procedures"

    ''' <summary>
    ''' Saves a book as an unformatted text file in the Texts or Exports folder.
    ''' </summary>
    ''' <param name="mylistindex" type="int"> 
    '''   <para>
    '''   Receives the index of the book in the book list box that is to be acted upon.
    '''   </para> 
    ''' </param>
    ''' <param name="exportingall">True when every book is being exported to the Exports folder.</param>
    ''' <returns type="string">
    '''   <para>
    '''   Returns the name and location of the text file saved 
    '''   </para>
    ''' </returns>
    Private Function SaveAsText(ByVal mylistindex As Integer, Optional ByVal exportingall As Boolean = False) As String
        ' Any runtime error in the function jumps to the Problem label, so callers never see an
        ' exception: they only get an empty string back.
        On Error GoTo Problem


        Dim i As Double
        Dim rsPages As ADODB.Recordset, rsMeta As ADODB.Recordset
        Dim TempString As New StringBuilder
        Dim sFile As String = ""
        Dim sOriginalTextName As String = ""
        Dim tw As StreamWriter
        Dim bHasAnyData As Boolean = False
        Dim characterstoberemoved As String = "&#'" & Chr(34)
        Dim charArray() As Char
        charArray = characterstoberemoved.ToCharArray()
        Dim sSQL As String
        Dim sFilter As String

        ' The list item's BookID is used for both queries and for every BooksTbl update below, so
        ' the list index must still point at the intended book when this runs.
        Dim myBookID As String = CType(lstbxBooks.Items(mylistindex), BookListItem).BookID

        sSQL = "SELECT * FROM PagesTbl WHERE BookID=" & myBookID & " ORDER BY PageNumber ASC"
        sFilter = "SELECT * FROM BooksTbl WHERE BookID=" & myBookID & ""

        rsPages = GetRS(sSQL)
        rsMeta = GetRS(sFilter)
        ' A missing metadata recordset is tolerated later, but without the pages recordset there
        ' is nothing to export, so the function returns the failure value at once.
        If rsPages Is Nothing Then Return ""

        ' With no page rows, sFile is never assigned and stays empty. The StreamWriter constructor
        ' then throws on the empty path, and control goes to Problem, which returns "".
        If rsPages.RecordCount > 0 Then
            rsPages.MoveFirst()
            ' The file name comes from the list item's display text, with apostrophes stripped and
            ' then passed through replaceThese with genreplaceChars, so the name depends on how
            ' the book is shown in the list.
            sOriginalTextName = replaceThese((lstbxBooks.Items.Item(mylistindex).ToString).Replace("'", ""), genreplaceChars, , True, , True)
            ' Export-all always writes to Exports and sends any same-named file to the Recycle Bin
            ' first, so each run replaces the previous export instead of failing on an existing
            ' file.
            If exportingall Then
                sFile = sUserDocPath & "\My eBooks\Exports\" & sOriginalTextName & ".txt"
                If File.Exists(sFile) Then FileIO.FileSystem.DeleteFile(sFile, Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.SendToRecycleBin)
            Else
                ' The picture box Tag holds the book's current original-source path. The user is
                ' only asked about re-associating when that path is set and the file still exists
                ' on disk.
                If Not pbOriginalFileExists.Tag.trim = "" Then
                    If File.Exists(pbOriginalFileExists.Tag.trim) Then
                        Dim ans As MsgBoxResult = MessageBox.Show("Would you like to make the text file you are creating the 'original' source text file for this book?" & Environment.NewLine & "This can be useful for correcting typographical errors in a book because the export will open when 'Edit original source text file' is chosen from the menu.", "Change source text association...?", Windows.Forms.MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
                        If ans = MsgBoxResult.Yes Then
                            ' A Yes keeps the existing source file intact by adding an eight-digit
                            ' yyyyMMdd stamp to the new name. The new path is then stored as the
                            ' book's source, with single quotes doubled for the SQL literal.
                            sFile = sUserDocPath & "\My eBooks\Texts\" & sOriginalTextName & Format(Now, "yyyyMMdd") & ".txt"
                            cnDorberexLibrary.Execute("Update BooksTBL SET BookOriginalTextFileLocation = '" & sFile.Replace("'", "''") & "' WHERE BookID=" & myBookID)
                            ' The in-memory item is updated and the book reloaded only when the
                            ' exported book is the one currently selected, so the details shown
                            ' stay in step with the database row.
                            If lstbxBooks.Items.Count > 0 AndAlso CType(lstbxBooks.SelectedItem, BookListItem).BookID = myBookID Then CType(lstbxBooks.SelectedItem, BookListItem).OriginalSource = sFile : GetABook(myBookID)
                        Else
                            sFile = sUserDocPath & "\My eBooks\Exports\" & sOriginalTextName & ".txt"
                            If File.Exists(sFile) Then FileIO.FileSystem.DeleteFile(sFile, Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.SendToRecycleBin)
                        End If
                    Else
                        ' When the recorded source file is missing, or no source is recorded at
                        ' all, the export silently becomes the new original source in Texts with
                        ' no date stamp.
                        sFile = sUserDocPath & "\My eBooks\Texts\" & sOriginalTextName & ".txt"
                        cnDorberexLibrary.Execute("Update BooksTBL SET BookOriginalTextFileLocation = '" & sFile.Replace("'", "''") & "' WHERE BookID=" & myBookID)
                        If lstbxBooks.Items.Count > 0 AndAlso CType(lstbxBooks.SelectedItem, BookListItem).BookID = myBookID Then CType(lstbxBooks.SelectedItem, BookListItem).OriginalSource = sFile : GetABook(myBookID)
                    End If
                Else
                    sFile = sUserDocPath & "\My eBooks\Texts\" & sOriginalTextName & ".txt"
                    cnDorberexLibrary.Execute("Update BooksTBL SET BookOriginalTextFileLocation = '" & sFile.Replace("'", "''") & "' WHERE BookID=" & myBookID)
                    If lstbxBooks.Items.Count > 0 AndAlso CType(lstbxBooks.SelectedItem, BookListItem).BookID = myBookID Then CType(lstbxBooks.SelectedItem, BookListItem).OriginalSource = sFile : GetABook(myBookID)
                End If
            End If
            ' Requerying the main recordset makes it pick up the BookOriginalTextFileLocation
            ' change written just above.
            rsDorberexLibrary.Requery()
            ' Move(4, 1) counts from the first record, so reading starts at the fifth page, and
            ' the first four ordered pages are never written.
            rsPages.Move(4, 1)

            If Not rsMeta Is Nothing Then
                If rsMeta.RecordCount > 0 Then
                    rsMeta.MoveFirst()
                    TempString.Append(vbCrLf)
                    ' An empty full title or full author falls back to the short field. Titles
                    ' have doubled apostrophes turned back into single ones before output.
                    If rsMeta.Fields("BookFullTitle").Value.ToString = "" Then
                        TempString.Append("Title: " & rsMeta.Fields("BookTitle").Value.replace("''", "'") & vbCrLf & vbCrLf)
                    Else
                        TempString.Append("Title: " & rsMeta.Fields("BookFullTitle").Value.replace("''", "'") & vbCrLf & vbCrLf)
                    End If
                    If rsMeta.Fields("BookFullAuthor").Value.ToString = "" Then
                        TempString.Append("Author: " & rsMeta.Fields("BookAuthor").Value & vbCrLf & vbCrLf)
                    Else
                        TempString.Append("Author: " & rsMeta.Fields("BookFullAuthor").Value & vbCrLf & vbCrLf)
                    End If
                    ' Only these optional fields set bHasAnyData, so title and author alone never
                    ' trigger the end-of-metadata marker.
                    If rsMeta.Fields("BookOriginalPublisher").Value.ToString <> "" Then TempString.Append("Original Publisher: " & rsMeta.Fields("BookOriginalPublisher").Value & vbCrLf & vbCrLf) : bHasAnyData = True
                    If rsMeta.Fields("BookOriginalPublishYear").Value.ToString <> "" Then TempString.Append("Original Publish Year: " & rsMeta.Fields("BookOriginalPublishYear").Value & vbCrLf & vbCrLf) : bHasAnyData = True
                    If rsMeta.Fields("BookCopyrightYear").Value.ToString <> "" Then TempString.Append("Copyright Year: " & rsMeta.Fields("BookCopyrightYear").Value & vbCrLf & vbCrLf) : bHasAnyData = True
                    If rsMeta.Fields("BookISBNCode").Value.ToString <> "" Then TempString.Append("ISBN Code: " & rsMeta.Fields("BookISBNCode").Value & vbCrLf & vbCrLf & vbCrLf) : bHasAnyData = True
                    If rsMeta.Fields("BookISBN13Code").Value.ToString <> "" Then TempString.Append("ISBN 13 Code: " & rsMeta.Fields("BookISBN13Code").Value & vbCrLf & vbCrLf) : bHasAnyData = True
                    If rsMeta.Fields("BookCountryOfOriginalPublishing").Value.ToString <> "" Then TempString.Append("Country of Original Publishing: " & rsMeta.Fields("BookCountryOfOriginalPublishing").Value & vbCrLf & vbCrLf) : bHasAnyData = True
                    If rsMeta.Fields("BookOriginalLanguage").Value.ToString <> "" Then TempString.Append("Language: " & rsMeta.Fields("BookOriginalLanguage").Value & vbCrLf & vbCrLf) : bHasAnyData = True
                    If rsMeta.Fields("BookSourceOrganization").Value.ToString <> "" Then TempString.Append("Source: " & rsMeta.Fields("BookSourceOrganization").Value & vbCrLf & vbCrLf) : bHasAnyData = True
                    If rsMeta.Fields("BookDigitizersName").Value.ToString <> "" Then TempString.Append("Digitizer Credit: " & rsMeta.Fields("BookDigitizersName").Value & vbCrLf & vbCrLf) : bHasAnyData = True
                    If rsMeta.Fields("BookProofReaderName").Value.ToString <> "" Then TempString.Append("Proofreader Credit: " & rsMeta.Fields("BookProofReaderName").Value & vbCrLf & vbCrLf) : bHasAnyData = True
                    ' The edited flag is compared with the string "True", so the line appears only
                    ' when the field's text is exactly that.
                    If rsMeta.Fields("BookEditedFromOriginal").Value.ToString = "True" Then TempString.Append("Edited from Original Source: True" & vbCrLf & vbCrLf) : bHasAnyData = True
                    ' Multi-line sections are fenced by a heading line and a matching ":End ..."
                    ' line, so a reader of the text can tell where each block stops.
                    If rsMeta.Fields("BookDedication").Value.ToString <> "" Then TempString.Append("Dedication:" & vbCrLf & rsMeta.Fields("BookDedication").Value & vbCrLf & ":End Dedication" & vbCrLf & vbCrLf) : bHasAnyData = True
                    If rsMeta.Fields("BookAcknowledgements").Value.ToString <> "" Then TempString.Append("Acknowledgements:" & vbCrLf & rsMeta.Fields("BookAcknowledgements").Value & vbCrLf & ":End Acknowledgements" & vbCrLf & vbCrLf) : bHasAnyData = True
                    If rsMeta.Fields("BookBackCoverText").Value.ToString <> "" Then TempString.Append("Back Cover Text:" & vbCrLf & rsMeta.Fields("BookBackCoverText").Value & vbCrLf & ":End Back Cover Text" & vbCrLf & vbCrLf) : bHasAnyData = True
                    If rsMeta.Fields("BookJacketText").Value.ToString <> "" Then TempString.Append("Jacket Text:" & vbCrLf & rsMeta.Fields("BookJacketText").Value & vbCrLf & ":End Jacket Text" & vbCrLf & vbCrLf) : bHasAnyData = True
                    If rsMeta.Fields("BookExtendedRightsDeclaration").Value.ToString <> "" Then TempString.Append("Extended Rights Declaration:" & vbCrLf & rsMeta.Fields("BookExtendedRightsDeclaration").Value & vbCrLf & ":End Extended Rights Declaration" & vbCrLf & vbCrLf) : bHasAnyData = True
                    If rsMeta.Fields("BookComment").Value.ToString <> "" Then TempString.Append("Comments Section:" & vbCrLf & rsMeta.Fields("BookComment").Value & vbCrLf & ":End Comments Section" & vbCrLf & vbCrLf) : bHasAnyData = True
                    ' The marker line is written only if at least one optional field was present.
                    ' Otherwise the header is just the title and author lines.
                    If bHasAnyData Then
                        TempString.Append(vbCrLf & "***END RETROREADER META DATA:" & vbCrLf & vbCrLf)
                    End If
                    TempString.Append(vbCrLf)
                End If
                rsMeta = Nothing
                System.GC.Collect()
            End If

            ' This runs RecordCount - 4 times, matching the rows left after skipping four. For
            ' example, 10 pages give i = 0 to 5, so pages 5 through 10 are appended; with four or
            ' fewer pages the upper bound is below zero and nothing is appended.
            For i = 0 To rsPages.RecordCount - 5
                TempString.Append(rsPages.Fields("PageContent").Value)
                rsPages.MoveNext()
            Next
            ' DoEvents lets pending window messages be handled between the long build step and the
            ' file write.
            Application.DoEvents()
            rsPages = Nothing
            System.GC.Collect()
            Application.DoEvents()
        End If
        Application.DoEvents()
        ' The StreamWriter overwrites any file already at sFile. In the Texts cases nothing was
        ' deleted first, so an existing file of that name is replaced.
        tw = New StreamWriter(sFile)
        tw.Write(TempString.ToString)
        tw.Close()
        Application.DoEvents()
        ' The user's documents path is swapped for "...My Documents" so the message boxes show a
        ' shortened path. Any non-empty value signals success to both callers.
        Return sFile.Replace(sUserDocPath, "...My Documents")
' Only reached through On Error. It closes the writer if one was opened, so a half-written file is
' not left locked, and returns the failure value.
Problem:
        Err.Clear()
        rsPages = Nothing
        System.GC.Collect()
        If Not tw Is Nothing Then tw.Close()
        Return ""
    End Function

    Private Sub mnuSaveAsText_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSaveAsText.Click
        ' With no books or no selection there is nothing to export, so the handler jumps straight
        ' to its end label.
        If lstbxBooks.Items.Count = 0 Or lstbxBooks.SelectedIndex < 0 Then GoTo EndMe
        Dim returnmsg As String = SaveAsText(lstbxBooks.SelectedIndex)
        If returnmsg <> "" Then
            MsgBox("You book has been exported as " & vbNewLine & returnmsg, , "Export success")

        Else
            MsgBox("There was a problem exporting this book to a text file.", , "Problem exporting this book ...")
        End If
EndMe:
    End Sub

    ''' <summary>
    ''' Exports every listed book to the Exports folder while the form is hidden and a tray icon
    ''' shows progress.
    ''' </summary>
    Private Sub mnuSaveAllAsText_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSaveAllAsText.Click
        If lstbxBooks.Items.Count = 0 Then Exit Sub
        Dim sFile As String
        Dim bDidProblemHappen As Boolean = False
        Dim Counter As Short
        Dim saveall As Short = lstbxBooks.Items.Count - 1

        ' The flag is set before hiding the form and reset on both exit paths, so it is only 1
        ' while this batch export runs.
        flMinimizeReason = 1
        NotifyIcon1.Visible = True
        Me.Visible = False
        On Error GoTo NoLuck
        ' A failed book only sets the problem flag, so the loop carries on and one summary message
        ' reports whether any book failed.
        For Counter = 0 To saveall
            sFile = SaveAsText(Counter, True)
            ' The tray text changes only at indexes 0, 5, 10 and so on, and the total shown is the
            ' last index rather than the item count.
            If Counter Mod 5 = 0 Then NotifyIcon1.Text = Counter & " of " & saveall & " books saved as text files."
            If sFile = "" Then
                bDidProblemHappen = True
            End If
        Next
        If Not bDidProblemHappen Then
            MsgBox("You books have been exported suceesfully to your ...My Documents\My eBooks\Exports\ folder.", , "Export success")
        Else
            MsgBox("There was a problem exporting, at least one of, your books to a text file." & vbNewLine & "Recommend doing a 'Compact and Repair' and then trying it again. The option is located on the Utilities menu.", , "Problem exporting ...")
        End If
        flMinimizeReason = 0
        NotifyIcon1.Visible = False
        Me.Visible = True
        Exit Sub
' An error outside SaveAsText ends the batch here. The form is restored without any message about
' how far the export got.
NoLuck:
        flMinimizeReason = 0
        NotifyIcon1.Visible = False
        Me.Visible = True
    End Sub

    Private Sub mnuImportAFolderOfTextFilestxtIntoThisLibrary_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuImportAFolderOfTextFilestxtIntoThisLibrary.Click
        Me.Hide()
        frmImportEntireFolderOfTextFiles.Show()
    End Sub

#End Region

    Private Sub Picture2_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Picture2.MouseMove
        ' Moving over this picture clears the taskbar prompt label.
        lblTaskbarPrompt.Text = ""
    End Sub

    Private Sub mnuUtilities_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuUtilities.Click
        Try
            ' Locate in Gutenberg is enabled only when the catalog file exists and its ini data
            ' reports Successful as the string "True".
            If System.IO.File.Exists(sCommonApplicationDataPath & "\RetroReader\Gutenberg\PGDB.pgd") Then
                myRRGPSettings = getPGDBIniData()
                If myRRGPSettings.Successful = "True" Then
                    mnuLocateInGutenberg.Enabled = True
                Else
                    mnuLocateInGutenberg.Enabled = False
                End If
            Else
                mnuLocateInGutenberg.Enabled = False
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub mnuGutenbergUtility_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuGutenbergUtility.Click
        ' Starts the utility executable from the application's own install directory.
        System.Diagnostics.Process.Start(System.IO.Path.Combine(My.Application.Info.DirectoryPath, "RRRDF_Utility.exe"))
    End Sub

    Private Sub mnuLocateInGutenberg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLocateInGutenberg.Click

        Try
            Dim sSQLString As String = "Select * from PGDescriptionTBL"
            ' Opens the Gutenberg catalog database through a Jet OLE DB connection string instead
            ' of the library's main connection.
            Dim sSaveLocation As String = "Provider=Microsoft.Jet.OLEDB.4.0;Jet OLEDB:Database Password = CATALOG_DB_PASSWORD;Data Source=" & sCommonApplicationDataPath & sGutenbergCatalogPath
            Dim rsCatalog As ADODB.Recordset

            rsCatalog = GetRS(sSQLString, sSaveLocation)

            ' Only the current record after the query is checked for the "Updating" state. A
            ' missing, empty or updating catalog keeps the user on this form.
            If rsCatalog Is Nothing OrElse rsCatalog.RecordCount < 1 OrElse rsCatalog.Fields("PGUpdateState").Value = "Updating" Then
                MsgBox("Catalog currently unavailable")
                Exit Sub
            End If
        Catch ex As Exception
            ' Any error while opening or reading the catalog is reported the same way as an
            ' unavailable catalog.
            MsgBox("Catalog currently unavailable")
            Exit Sub
        End Try

        ' The catalog form is shown before this form is hidden, and only after every check above
        ' has passed.
        frmGutenbergCatalog.Show()
        Me.Hide()

    End Sub
End Class
