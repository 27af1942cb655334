' Handles the catalog form's search box and its open and edit buttons. myListFilter scans the
' in-memory Titles array or the loaded creator, contributor and subject list boxes, and copies
' each match into lstbxFoundCriteria. cmdOpenFile_Click turns a button's Tag, a Gutenberg URL with
' an optional "mime|" prefix, into a relative path under the user's My eBooks\Gutenberg folder.
' isInsideGutenbergFolder must approve that path before anything is created or opened. If a copy
' already exists and the user accepts it, the copy is opened at once; otherwise the form stores
' zippedformat and whereToSave, hides itself, and starts BackgroundWorker1.
Imports System.Data.OleDb
Imports System.IO
Imports System.Security.Cryptography
Imports System.Data.Common
Imports System.ComponentModel
Imports Microsoft.VisualBasic

Partial Friend Class frmGutenbergCatalog
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds lstbxFoundCriteria from scratch for each call. Matches are new ListItem objects
    ''' copied field by field from the source, so the found list never shares item instances with
    ''' the source list boxes.
    ''' </summary>
    Private Sub myListFilter(ByVal criteria As String)
        lstbxFoundCriteria.Items.Clear()
        lstbxFoundCriteria.Refresh()
        ' An empty search leaves lstvwBookListResults untouched, because this return comes before
        ' the clearing branch at the end. A search that is too short for the scan clears it
        ' instead.
        If criteria = "" Then
            Return
        End If
        Dim x As Integer
        Dim l As Integer
        ' m_SearchType chooses the source: 0 and 4 scan the Titles array, while 1 to 3 scan
        ' whatever entries the creator, contributor or subject list box holds at that moment.
        Select Case m_SearchType
            Case 0 'title
                l = Titles.Length - 1
                ' Each search type scans only when criteria has three or more characters, so "ab"
                ' adds nothing and ends in the no-match branch below.
                If criteria.Length > 2 Then
                    For x = 0 To l
                        ' With match case off, both sides are upper-cased before Contains, so
                        ' "twain" finds "TWAIN, MARK"; with it on, Contains is an ordinal,
                        ' case-sensitive test.
                        If m_matchcase Then
                            If Titles(x).Title.Contains(criteria) OrElse Titles(x).TitleAlternative.Contains(criteria) Then
                                lstbxFoundCriteria.Items.Add(New ListItemTitle(Titles(x).TitleID, Titles(x).Title, Titles(x).TitleDescription, Titles(x).TitleTOC, Titles(x).TitlePublisher, Titles(x).TitleCreated, Titles(x).TitleLanguage, Titles(x).TitleFriendlyTitle, Titles(x).TitleAlternative, Titles(x).TitleCategory, Titles(x).TitleRights))
                            End If
                        Else
                            If Titles(x).Title.ToUpper.Contains(criteria.ToUpper) OrElse Titles(x).TitleAlternative.ToUpper.Contains(criteria.ToUpper) Then
                                lstbxFoundCriteria.Items.Add(New ListItemTitle(Titles(x).TitleID, Titles(x).Title, Titles(x).TitleDescription, Titles(x).TitleTOC, Titles(x).TitlePublisher, Titles(x).TitleCreated, Titles(x).TitleLanguage, Titles(x).TitleFriendlyTitle, Titles(x).TitleAlternative, Titles(x).TitleCategory, Titles(x).TitleRights))
                            End If
                        End If
                    Next
                End If
            Case 1 'creator
                ' Every item in lstbxCreator is cast to ListItemCreator, so the list box must hold
                ' only that type or the CType throws.
                l = lstbxCreator.Items.Count - 1
                If criteria.Length > 2 Then
                    For x = 0 To l
                        If m_matchcase Then
                            ' Or, unlike OrElse, evaluates both name tests even when the stored
                            ' name already matched. The outcome is the same because neither test
                            ' has side effects.
                            If CType(lstbxCreator.Items(x), ListItemCreator).CreatorStoredName.Contains(criteria) Or CType(lstbxCreator.Items(x), ListItemCreator).CreatorNormalizedName.Contains(criteria) Then
                                lstbxFoundCriteria.Items.Add(New ListItemCreator(CType(lstbxCreator.Items(x), ListItemCreator).CreatorID, CType(lstbxCreator.Items(x), ListItemCreator).CreatorStoredName, CType(lstbxCreator.Items(x), ListItemCreator).CreatorLastName, CType(lstbxCreator.Items(x), ListItemCreator).CreatorNormalizedName, CType(lstbxCreator.Items(x), ListItemCreator).CreatorInitials, CType(lstbxCreator.Items(x), ListItemCreator).CreatorBirthYear, CType(lstbxCreator.Items(x), ListItemCreator).CreatorDeathYear))
                            End If
                        Else
                            If CType(lstbxCreator.Items(x), ListItemCreator).CreatorStoredName.ToUpper.Contains(criteria.ToUpper) Or CType(lstbxCreator.Items(x), ListItemCreator).CreatorNormalizedName.ToUpper.Contains(criteria.ToUpper) Then
                                lstbxFoundCriteria.Items.Add(New ListItemCreator(CType(lstbxCreator.Items(x), ListItemCreator).CreatorID, CType(lstbxCreator.Items(x), ListItemCreator).CreatorStoredName, CType(lstbxCreator.Items(x), ListItemCreator).CreatorLastName, CType(lstbxCreator.Items(x), ListItemCreator).CreatorNormalizedName, CType(lstbxCreator.Items(x), ListItemCreator).CreatorInitials, CType(lstbxCreator.Items(x), ListItemCreator).CreatorBirthYear, CType(lstbxCreator.Items(x), ListItemCreator).CreatorDeathYear))
                            End If
                        End If
                    Next
                End If
            Case 2 'contributor
                ' Same pattern as the creator branch, but for ListItemContributor, which also
                ' carries the role.
                l = lstbxContributor.Items.Count - 1
                If criteria.Length > 2 Then
                    For x = 0 To l
                        If m_matchcase Then
                            If CType(lstbxContributor.Items(x), ListItemContributor).ContributorStoredName.Contains(criteria) Or CType(lstbxContributor.Items(x), ListItemContributor).ContributorNormalizedName.Contains(criteria) Then
                                lstbxFoundCriteria.Items.Add(New ListItemContributor(CType(lstbxContributor.Items(x), ListItemContributor).ContributorID, CType(lstbxContributor.Items(x), ListItemContributor).ContributorStoredName, CType(lstbxContributor.Items(x), ListItemContributor).ContributorLastName, CType(lstbxContributor.Items(x), ListItemContributor).ContributorNormalizedName, CType(lstbxContributor.Items(x), ListItemContributor).ContributorRole, CType(lstbxContributor.Items(x), ListItemContributor).ContributorInitials, CType(lstbxContributor.Items(x), ListItemContributor).ContributorBirthYear, CType(lstbxContributor.Items(x), ListItemContributor).ContributorDeathYear))
                            End If
                        Else
                            If CType(lstbxContributor.Items(x), ListItemContributor).ContributorStoredName.ToUpper.Contains(criteria.ToUpper) Or CType(lstbxContributor.Items(x), ListItemContributor).ContributorNormalizedName.ToUpper.Contains(criteria.ToUpper) Then
                                lstbxFoundCriteria.Items.Add(New ListItemContributor(CType(lstbxContributor.Items(x), ListItemContributor).ContributorID, CType(lstbxContributor.Items(x), ListItemContributor).ContributorStoredName, CType(lstbxContributor.Items(x), ListItemContributor).ContributorLastName, CType(lstbxContributor.Items(x), ListItemContributor).ContributorNormalizedName, CType(lstbxContributor.Items(x), ListItemContributor).ContributorRole, CType(lstbxContributor.Items(x), ListItemContributor).ContributorInitials, CType(lstbxContributor.Items(x), ListItemContributor).ContributorBirthYear, CType(lstbxContributor.Items(x), ListItemContributor).ContributorDeathYear))
                            End If
                        End If
                    Next
                End If
            Case 3 'subject
                ' Subjects are matched on SubjectName alone and copied with just their ID and
                ' name.
                l = lstbxSubject.Items.Count - 1
                If criteria.Length > 2 Then
                    For x = 0 To l
                        If m_matchcase Then
                            If CType(lstbxSubject.Items(x), ListItemSubject).SubjectName.Contains(criteria) Then
                                lstbxFoundCriteria.Items.Add(New ListItemSubject(CType(lstbxSubject.Items(x), ListItemSubject).SubjectID, CType(lstbxSubject.Items(x), ListItemSubject).SubjectName))
                            End If
                        Else
                            If CType(lstbxSubject.Items(x), ListItemSubject).SubjectName.ToUpper.Contains(criteria.ToUpper) Then
                                lstbxFoundCriteria.Items.Add(New ListItemSubject(CType(lstbxSubject.Items(x), ListItemSubject).SubjectID, CType(lstbxSubject.Items(x), ListItemSubject).SubjectName))
                            End If
                        End If
                    Next
                End If
            Case 4 'any field BUT publisher
                l = Titles.Length - 1
                If criteria.Length > 2 Then
                    For x = 0 To l
                        If m_matchcase Then
                            ' Tests title, alternative title, description, table of contents and
                            ' TitleID; publisher, language, category and rights are not searched.
                            ' A run of ID digits is therefore enough to find a title.
                            If Titles(x).Title.Contains(criteria) OrElse Titles(x).TitleAlternative.Contains(criteria) OrElse Titles(x).TitleDescription.Contains(criteria) OrElse Titles(x).TitleTOC.Contains(criteria) OrElse Titles(x).TitleID.Contains(criteria) Then
                                lstbxFoundCriteria.Items.Add(New ListItemTitle(Titles(x).TitleID, Titles(x).Title, Titles(x).TitleDescription, Titles(x).TitleTOC, Titles(x).TitlePublisher, Titles(x).TitleCreated, Titles(x).TitleLanguage, Titles(x).TitleFriendlyTitle, Titles(x).TitleAlternative, Titles(x).TitleCategory, Titles(x).TitleRights))
                            End If
                        Else
                            If Titles(x).Title.ToUpper.Contains(criteria.ToUpper) OrElse Titles(x).TitleAlternative.ToUpper.Contains(criteria.ToUpper) OrElse Titles(x).TitleDescription.ToUpper.Contains(criteria.ToUpper) OrElse Titles(x).TitleTOC.ToUpper.Contains(criteria.ToUpper) OrElse Titles(x).TitleID.ToUpper.Contains(criteria.ToUpper) Then
                                lstbxFoundCriteria.Items.Add(New ListItemTitle(Titles(x).TitleID, Titles(x).Title, Titles(x).TitleDescription, Titles(x).TitleTOC, Titles(x).TitlePublisher, Titles(x).TitleCreated, Titles(x).TitleLanguage, Titles(x).TitleFriendlyTitle, Titles(x).TitleAlternative, Titles(x).TitleCategory, Titles(x).TitleRights))
                            End If
                        End If
                    Next
                End If
        End Select
        ' Selecting index 0 puts the first match under the cursor as soon as the list is rebuilt.
        If lstbxFoundCriteria.Items.Count > 0 Then
            lstbxFoundCriteria.SelectedIndex = 0
        Else
            ' With no matches, the result list view is emptied and shown, so results from an
            ' earlier search do not stay visible.
            lstvwBookListResults.Items.Clear()
            lstvwBookListResults.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' The button's Tag holds a local path, which is handed to the shell's file association only if
    ''' the file exists. Any other Tag is silently ignored.
    ''' </summary>
    Private Sub cmdEditFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEditFile.Click
        Dim p As String = CType(sender, Button).Tag
        If System.IO.File.Exists(p) Then
            System.Diagnostics.Process.Start(p)
        End If
    End Sub

    Private Sub cmdOpenFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOpenFile.Click
        Try
            Dim x As Int16
            Dim y As String = ""
            Dim q() As String = Nothing
            ' The button stays disabled on the download path and when an existing copy is used. It
            ' is re-enabled only for remote .htm pages, rejected paths and exceptions.
            CType(sender, Button).Enabled = False
            filetodownload = CType(sender, Button).Tag.ToString
            ' HTML pages open without a download. A local copy, found by mapping the URL prefix
            ' onto My eBooks\Gutenberg, is used if it exists inside that folder; otherwise the URL
            ' goes straight to the shell.
            If filetodownload.EndsWith(".htm") Then
                If isInsideGutenbergFolder(filetodownload.Replace("http://www.gutenberg.org/dirs/", "").Replace("/", "\")) AndAlso File.Exists(filetodownload.Replace("http://www.gutenberg.org/dirs/", DorberexGlobals.sUserDocPath & "\My eBooks\Gutenberg\").Replace("/", "\")) Then

                    Process.Start(filetodownload.Replace("http://www.gutenberg.org/dirs/", DorberexGlobals.sUserDocPath & "\My eBooks\Gutenberg\").Replace("/", "\"))
                Else
                    CType(sender, Button).Enabled = True
                    Process.Start(filetodownload)
                End If
                Exit Sub
            End If
            Dim shortFN As String = ""
            Dim mimeFormat As String = ""
            If filetodownload.Contains("|") Then
                q = Split(filetodownload, "|")
                mimeFormat = q(0)
                shortFN = q(1).Replace("http://www.gutenberg.org/dirs/", "").Replace("/", "\")
                ' Removing the MIME prefix leaves filetodownload as a bare URL.
                filetodownload = filetodownload.Replace(q(0) & "|", "")
            Else
                shortFN = filetodownload.Replace("http://www.gutenberg.org/dirs/", "").Replace("/", "\")
            End If
            ' Paths that resolve outside the Gutenberg folder, for example through "..", stop here
            ' before any folder is created.
            If Not isInsideGutenbergFolder(shortFN) Then
                CType(sender, Button).Enabled = True
                Exit Sub
            End If
            ' The last segment is the file name, and every earlier segment is a folder. For
            ' "1\2\12345\12345.zip" the loop creates "\1", "\1\2", then "\1\2\12345", parent
            ' first, because createGutenbergFolder makes one level per call.
            q = Split(shortFN, "\")
            Dim fname As String = q(q.Length - 1)
            x = 0
            y = ""
            For x = 0 To q.Length - 2
                y = y & "\" & q(x)
                createGutenbergFolder(y)
            Next

            ' Only an existing local copy can skip the download. Answering No falls through to the
            ' same download path as a missing file.
            If File.Exists(DorberexGlobals.sUserDocPath & "\My eBooks\Gutenberg\" & shortFN) Then
                Dim result As DialogResult = MessageBox.Show("This file has already been downloaded from Gutenberg." & Environment.NewLine & Environment.NewLine & "Would you like to use the file you have already downloaded?", "File already downloaded...", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                If result = Windows.Forms.DialogResult.Yes Then
                    Me.Hide()
                    ' Text files go straight into frmCreateNewDorberex, and the catalog form stays
                    ' hidden.
                    If shortFN.EndsWith("txt") Then
                        frmCreateNewDorberex.Show()
                        frmCreateNewDorberex.calledfromgutenbergbrowser = True
                        frmCreateNewDorberex.initialProcessOfTextFile(DorberexGlobals.sUserDocPath & "\My eBooks\Gutenberg\" & shortFN)
                    ElseIf shortFN.EndsWith("zip") Then
                        ' The archive is extracted into its own folder. shortFN.Substring(0,
                        ' InStrRev(shortFN, "\")) keeps the trailing backslash, so
                        ' "1\2\12345\12345.zip" gives "1\2\12345\", and a name with no backslash
                        ' gives the base folder.
                        Dim gunzipped As Boolean = DorberexFunctions.myInflate(DorberexGlobals.sUserDocPath & "\My eBooks\Gutenberg\" & shortFN, DorberexGlobals.sUserDocPath & "\My eBooks\Gutenberg\" & shortFN.Substring(0, InStrRev(shortFN, "\")))
                        If gunzipped Then
                            Try
                                Select Case mimeFormat
                                    Case "text/html"
                                        Dim wholefn As String = DorberexGlobals.sUserDocPath & "\My eBooks\Gutenberg\" & shortFN
                                        Dim py As String = ""
                                        ' Candidates are tried in order: the zip's name with
                                        ' ".htm", then ".html", then the same name inside a
                                        ' subfolder named after the zip, then that subfolder
                                        ' itself.
                                        py = wholefn.Substring(0, wholefn.Length - 4) & ".htm"
                                        If File.Exists(py) Then
                                            Process.Start(py)
                                        Else
                                            If File.Exists(py & "l") Then
                                                Process.Start(py & "l")
                                            Else
                                                ' For "...\12345\12345-h.zip" this builds
                                                ' "...\12345\12345-h\12345-h.htm". The Substring
                                                ' starts just after the last backslash and drops the
                                                ' three letters "zip" but keeps the dot.
                                                py = wholefn.Substring(0, wholefn.Length - 4) & "\" & wholefn.Substring(InStrRev(wholefn, "\"), wholefn.Length - InStrRev(wholefn, "\") - 3) & "htm"
                                                If File.Exists(py) Then
                                                    Process.Start(py)
                                                Else
                                                    If File.Exists(py & "l") Then
                                                        Process.Start(py & "l")
                                                    Else
                                                        Process.Start(wholefn.Substring(0, wholefn.Length - 4))
                                                    End If
                                                End If
                                            End If
                                        End If
                                        Me.Show()
                                    Case "text/plain"
                                        frmCreateNewDorberex.Show()
                                        frmCreateNewDorberex.calledfromgutenbergbrowser = True
                                        ' The text file is assumed to share the zip's base name:
                                        ' the last three characters "zip" become "txt".
                                        frmCreateNewDorberex.initialProcessOfTextFile(DorberexGlobals.sUserDocPath & "\My eBooks\Gutenberg\" & shortFN.Substring(0, shortFN.Length - 3) & "txt")
                                        ' Exit Sub skips the Me.Show further down, so the catalog
                                        ' stays hidden while the text is processed.
                                        Exit Sub
                                    Case "application/pdf"
                                        Process.Start(DorberexGlobals.sUserDocPath & "\My eBooks\Gutenberg\" & shortFN.Substring(0, shortFN.Length - 3) & "pdf")
                                    Case "application/msword"
                                        Process.Start(DorberexGlobals.sUserDocPath & "\My eBooks\Gutenberg\" & shortFN.Substring(0, shortFN.Length - 3) & "doc")
                                    Case "application/octet-stream"
                                        Try
                                            ' Audio and other binary zips open a subfolder named
                                            ' for the format if the archive produced one;
                                            ' otherwise they open the folder holding the zip.
                                            If shortFN.EndsWith("-mp3.zip") Then 'mp3
                                                If Directory.Exists(DorberexGlobals.sUserDocPath & "\My eBooks\Gutenberg\" & shortFN.Substring(0, InStrRev(shortFN, "\")) & "mp3") Then
                                                    Process.Start(DorberexGlobals.sUserDocPath & "\My eBooks\Gutenberg\" & shortFN.Substring(0, InStrRev(shortFN, "\")) & "mp3")
                                                Else
                                                    Process.Start(DorberexGlobals.sUserDocPath & "\My eBooks\Gutenberg\" & shortFN.Substring(0, InStrRev(shortFN, "\")))
                                                End If
                                            ElseIf shortFN.EndsWith("-ogg.zip") Then 'ogg
                                                If Directory.Exists(DorberexGlobals.sUserDocPath & "\My eBooks\Gutenberg\" & shortFN.Substring(0, InStrRev(shortFN, "\")) & "ogg") Then
                                                    Process.Start(DorberexGlobals.sUserDocPath & "\My eBooks\Gutenberg\" & shortFN.Substring(0, InStrRev(shortFN, "\")) & "ogg")
                                                Else
                                                    Process.Start(DorberexGlobals.sUserDocPath & "\My eBooks\Gutenberg\" & shortFN.Substring(0, InStrRev(shortFN, "\")))
                                                End If
                                            ElseIf shortFN.EndsWith("-m4b.zip") Then 'm4b
                                                If Directory.Exists(DorberexGlobals.sUserDocPath & "\My eBooks\Gutenberg\" & shortFN.Substring(0, InStrRev(shortFN, "\")) & "m4b") Then
                                                    Process.Start(DorberexGlobals.sUserDocPath & "\My eBooks\Gutenberg\" & shortFN.Substring(0, InStrRev(shortFN, "\")) & "m4b")
                                                Else
                                                    Process.Start(DorberexGlobals.sUserDocPath & "\My eBooks\Gutenberg\" & shortFN.Substring(0, InStrRev(shortFN, "\")))
                                                End If
                                            ElseIf shortFN.EndsWith("m.zip") Then  'mpg
                                                If Directory.Exists(DorberexGlobals.sUserDocPath & "\My eBooks\Gutenberg\" & shortFN.Substring(0, InStrRev(shortFN, "\")) & "mpg") Then
                                                    Process.Start(DorberexGlobals.sUserDocPath & "\My eBooks\Gutenberg\" & shortFN.Substring(0, InStrRev(shortFN, "\")) & "mpg")
                                                Else
                                                    Process.Start(DorberexGlobals.sUserDocPath & "\My eBooks\Gutenberg\" & shortFN.Substring(0, InStrRev(shortFN, "\")))
                                                End If
                                            Else
                                                Process.Start(DorberexGlobals.sUserDocPath & "\My eBooks\Gutenberg\" & shortFN.Substring(0, InStrRev(shortFN, "\")))
                                            End If
                                        Catch ex As Exception
                                            Process.Start(DorberexGlobals.sUserDocPath & "\My eBooks\Gutenberg\" & shortFN.Substring(0, InStrRev(shortFN, "\")))
                                        End Try
                                    Case "video/mpeg"
                                        Process.Start(DorberexGlobals.sUserDocPath & "\My eBooks\Gutenberg\" & shortFN.Substring(0, shortFN.Length - 3) & "mpg")
                                        Me.Show()
                                    ' With no MIME prefix the extracted folder is opened. A MIME
                                    ' type not listed here opens nothing and just shows the form
                                    ' again.
                                    Case ""
                                        Process.Start(DorberexGlobals.sUserDocPath & "\My eBooks\Gutenberg\" & shortFN.Substring(0, InStrRev(shortFN, "\")))
                                End Select
                            Catch ex As Exception
                                ' Any failure while opening extracted content falls back to
                                ' opening the folder, so the user can still reach the files.
                                Process.Start(DorberexGlobals.sUserDocPath & "\My eBooks\Gutenberg\" & shortFN.Substring(0, InStrRev(shortFN, "\")))
                            End Try
                        Else
                            ' If extraction fails, the folder holding the zip is opened instead.
                            Process.Start(DorberexGlobals.sUserDocPath & "\My eBooks\Gutenberg\" & shortFN.Substring(0, InStrRev(shortFN, "\")))
                        End If
                        Me.Show()
                    Else
                        ' A file that is neither text nor zip is opened directly with its
                        ' associated program.
                        Process.Start(DorberexGlobals.sUserDocPath & "\My eBooks\Gutenberg\" & shortFN)
                        Me.Show()
                    End If
                    Exit Sub
                End If
            End If
            ' These fields are set before RunWorkerAsync so the values are in place when the
            ' worker starts. The form is hidden while Progress is shown.
            zippedformat = mimeFormat
            whereToSave = DorberexGlobals.sUserDocPath & "\My eBooks\Gutenberg\" & shortFN

            Me.Hide()
            Progress.Show()
            BackgroundWorker1.RunWorkerAsync()


        Catch ex As Exception
            ' Any error restores the form and the button before the message is shown, so the user
            ' can try again.
            Me.Show()
            CType(sender, Button).Enabled = True
            MessageBox.Show(ex.Message, "Unable to open file", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Accepts a path relative to the Gutenberg folder and reports whether it resolves inside that
    ''' folder.
    ''' </summary>
    Private Function isInsideGutenbergFolder(ByVal relativePath As String) As Boolean
        Try
            ' The base path keeps its trailing backslash, so a sibling such as "Gutenberg2" cannot
            ' pass the prefix test.
            Dim basePath As String = Path.GetFullPath(DorberexGlobals.sUserDocPath & "\My eBooks\Gutenberg\")
            ' GetFullPath resolves "." and ".." segments, so "..\..\x" becomes an absolute path
            ' outside the base and fails the check.
            Dim fullPath As String = Path.GetFullPath(basePath & relativePath)
            ' The comparison ignores case, matching how Windows treats paths.
            Return fullPath.StartsWith(basePath, StringComparison.OrdinalIgnoreCase)
        Catch ex As Exception
            ' Paths that GetFullPath cannot parse, such as those with invalid characters, count as
            ' outside.
            Return False
        End Try
    End Function

    ''' <summary>
    ''' foldername must start with a backslash, as the caller's cumulative path does, because it is
    ''' appended directly after "Gutenberg". The FileSystemObject creates only one level, which is
    ''' why the parent must already exist.
    ''' </summary>
    Private Function createGutenbergFolder(ByVal foldername As String) As Boolean
        Dim retval As Boolean = True
        On Error GoTo WhoopsMyBad
        ' The object is created late-bound through COM by its ProgID.
        Dim fs As IWshRuntimeLibrary.FileSystemObject = CreateObject("Scripting.FileSystemObject")
        If Not fs.FolderExists(DorberexGlobals.sUserDocPath & "\My eBooks\Gutenberg" & foldername & "\") Then
            fs.CreateFolder(DorberexGlobals.sUserDocPath & "\My eBooks\Gutenberg" & foldername & "\")
        End If
        ' The reference is dropped and a collection forced, so the runtime can release the COM
        ' wrapper now rather than later.
        fs = Nothing
        GC.Collect()
Exit_Now:
        Return retval
' Any error returns False instead of throwing. The open handler ignores this result; a missing
' folder surfaces later, when the file is saved or opened.
WhoopsMyBad:
        retval = False
        GoTo Exit_Now
    End Function
End Class
