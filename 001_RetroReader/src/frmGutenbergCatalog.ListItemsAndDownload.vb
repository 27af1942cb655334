Partial Friend Class frmGutenbergCatalog
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Pairs a numeric ID with a display name. ToString returns only the name, so a list control
    ''' that shows items through ToString displays the name while the selected object still carries
    ''' its ID.
    ''' </summary>
    Public Class ListItemFoundItem
        Public Property FoundItemID As Integer
        Public Property FoundItemName As String

        Public Sub New(ByVal founditemtid As Integer, ByVal founditemnameValue As String)
            FoundItemID = founditemtid
            FoundItemName = founditemnameValue
        End Sub
        Public Overrides Function ToString() As String
            Return FoundItemName
        End Function
    End Class
    ''' <summary>
    ''' Holds one catalog title's fields and shows only Title through ToString. The property
    ''' initializers run before the constructor body, so every field ends up holding the argument
    ''' passed in, even when that argument is Nothing.
    ''' </summary>
    Public Class ListItemTitle
        Public Sub New(ByVal titleidValue As String, ByVal titleValue As String, ByVal description As String, ByVal toc As String, ByVal publisher As String, ByVal created As DateTime, ByVal language As String, ByVal friendlytitle As String, ByVal alternative As String, ByVal category As String, ByVal rights As String)
            TitleID = titleidValue
            Me.Title = titleValue
            TitleDescription = description
            TitleTOC = toc
            TitlePublisher = publisher
            TitleCreated = created
            TitleLanguage = language
            TitleFriendlyTitle = friendlytitle
            TitleAlternative = alternative
            TitleCategory = category
            TitleRights = rights
        End Sub
        Public Overrides Function ToString() As String
            Return Me.Title
        End Function
        Public Property TitleID As String = ""
        Public Property Title As String = ""
        Public Property TitleDescription As String = ""
        Public Property TitleTOC As String = ""
        Public Property TitlePublisher As String = ""
        Public Property TitleCreated As DateTime
        Public Property TitleLanguage As String = ""
        Public Property TitleFriendlyTitle As String = ""
        Public Property TitleAlternative As String = ""
        Public Property TitleCategory As String = ""
        Public Property TitleRights As String = ""

    End Class
    ''' <summary>
    ''' Subject entry whose ToString returns SubjectName, so a list control shows the name and keeps
    ''' SubjectID with the item.
    ''' </summary>
    Public Class ListItemSubject
        Public Sub New(ByVal subjectidValue As Integer, ByVal subjectnameValue As String)
            SubjectID = subjectidValue
            SubjectName = subjectnameValue
        End Sub
        Public Overrides Function ToString() As String
            Return SubjectName
        End Function
        Public Property SubjectID As Integer
        Public Property SubjectName As String = ""
    End Class
    ''' <summary>
    ''' Creator entry whose ToString returns CreatorNormalizedName, not CreatorStoredName, so lists
    ''' show the normalized form. Birth and death years are plain Integers, with no separate marker
    ''' for an unknown year.
    ''' </summary>
    Public Class ListItemCreator
        Public Sub New(ByVal creatoridValue As Integer, ByVal creatorstorednameValue As String, ByVal creatorlastnameValue As String, ByVal creatornormalizednameValue As String, ByVal creatorinitialsValue As String, ByVal creatorbirthyearValue As Integer, ByVal creatordeathyearValue As Integer)
            CreatorID = creatoridValue
            CreatorStoredName = creatorstorednameValue
            CreatorLastName = creatorlastnameValue
            CreatorNormalizedName = creatornormalizednameValue
            CreatorInitials = creatorinitialsValue
            CreatorBirthYear = creatorbirthyearValue
            CreatorDeathYear = creatordeathyearValue
        End Sub
        Public Overrides Function ToString() As String
            Return CreatorNormalizedName
        End Function
        Public Property CreatorID As Integer
        Public Property CreatorStoredName As String = ""
        Public Property CreatorNormalizedName As String = ""
        Public Property CreatorLastName As String = ""
        Public Property CreatorInitials As String = ""
        Public Property CreatorBirthYear As Integer
        Public Property CreatorDeathYear As Integer
    End Class

    Partial Public Class ListItemContributor
        Private m_contributorid As Integer
        Private m_birthyear As Integer
        Private m_deathyear As Integer
    End Class

    ''' <summary>
    ''' Fills one DataRepeater row from the bs row at the same index: a shortened link, size,
    ''' modified date, format, an action button whose Text and Tag depend on the extension, a
    ''' local-copy label with an edit button, and a button enabled by network state.
    ''' </summary>
    Private Sub DataRepeater1_DrawItem(sender As Object, e As Microsoft.VisualBasic.PowerPacks.DataRepeaterItemEventArgs) Handles DataRepeater1.DrawItem
        Dim DRV As DataRowView = Me.bs.Item(e.DataRepeaterItem.ItemIndex)
        ' Mid is 1-based and takes up to 50 characters from character 30, so the first 29
        ' characters of the link are dropped. For a 60-character link the box shows "..." plus
        ' characters 30 to 59, and the tooltip on the next line keeps the full link.
        CType(e.DataRepeaterItem.Controls("tbDRFileName"), TextBox).Text = "..." & Mid(DRV("PG_Link").ToString(), 30, 50)
        ToolTip1.SetToolTip(CType(e.DataRepeaterItem.Controls("tbDRFileName"), TextBox), DRV("PG_Link").ToString())
        ' Integer division truncates the size. For example, 1,572,864 bytes gives 1536 KB, which
        ' is at least 1024, so it shows "1 Mb". 500,000 bytes gives 488, so it shows "488 Kb".
        If (DRV("PG_FileSize") \ 1024) >= 1024 Then
            CType(e.DataRepeaterItem.Controls("lblDRSize"), Label).Text = (DRV("PG_FileSize") \ 1024 \ 1024).ToString() & " Mb"
        Else
            CType(e.DataRepeaterItem.Controls("lblDRSize"), Label).Text = (DRV("PG_FileSize") \ 1024).ToString() & " Kb"
        End If

        CType(e.DataRepeaterItem.Controls("lblDRUpdated"), Label).Text = FormatDateTime(CDate(DRV("PG_Modified")), DateFormat.ShortDate)
        CType(e.DataRepeaterItem.Controls("lblDRFormat"), Label).Text = CType(DRV("PG_Format"), String)
        ' The button Tag carries what the click handler needs. For zip files it holds
        ' "format|link", so the archive's format travels with the link. Extensions not listed here
        ' leave the button's Text and Tag as they were.
        If DRV("PG_Extension") = "txt" Then
            CType(e.DataRepeaterItem.Controls("cmdOpenFile"), Button).Text = "Import"
            CType(e.DataRepeaterItem.Controls("cmdOpenFile"), Button).Tag = DRV("PG_Link").ToString()
        ElseIf DRV("PG_Extension") = "zip" Then
            CType(e.DataRepeaterItem.Controls("cmdOpenFile"), Button).Text = "Download"
            CType(e.DataRepeaterItem.Controls("cmdOpenFile"), Button).Tag = DRV("PG_Format").ToString.Trim & "|" & DRV("PG_Link").ToString()
        ElseIf DRV("PG_Extension") = "mp3" Then
            CType(e.DataRepeaterItem.Controls("cmdOpenFile"), Button).Text = "Play"
            CType(e.DataRepeaterItem.Controls("cmdOpenFile"), Button).Tag = DRV("PG_Link").ToString()
        ElseIf DRV("PG_Extension") = "htm" Then
            CType(e.DataRepeaterItem.Controls("cmdOpenFile"), Button).Text = "Open"
            CType(e.DataRepeaterItem.Controls("cmdOpenFile"), Button).Tag = DRV("PG_Link").ToString()
        ElseIf DRV("PG_Extension") = "avi" Then
            CType(e.DataRepeaterItem.Controls("cmdOpenFile"), Button).Text = "Play"
            CType(e.DataRepeaterItem.Controls("cmdOpenFile"), Button).Tag = DRV("PG_Link").ToString()
        ElseIf DRV("PG_Extension") = "mpg" Then
            CType(e.DataRepeaterItem.Controls("cmdOpenFile"), Button).Text = "Play"
            CType(e.DataRepeaterItem.Controls("cmdOpenFile"), Button).Tag = DRV("PG_Link").ToString()
        ElseIf DRV("PG_Extension") = "pdf" Then
            CType(e.DataRepeaterItem.Controls("cmdOpenFile"), Button).Text = "Open"
            CType(e.DataRepeaterItem.Controls("cmdOpenFile"), Button).Tag = DRV("PG_Link").ToString()
        End If

        ' Maps the link to a local path: the dirs prefix is removed and the remaining URL path
        ' becomes backslash folders under the user's "My eBooks\Gutenberg" folder. For example, a
        ' remainder of "1/2/123.txt" becomes "1\2\123.txt".
        Dim locSaved As String = DRV("PG_Link").ToString.Replace("http://www.gutenberg.org/dirs/", "").Replace("/", "\")
        If IO.File.Exists(sUserDocPath & "\My eBooks\Gutenberg\" & locSaved) Then
            CType(e.DataRepeaterItem.Controls("lblDRAvailableLocally"), Label).Text = "Already downloaded"
            ' The edit button is offered only for text files that are already on disk, and its Tag
            ' holds the full local path.
            If DRV("PG_Extension") = "txt" Then
                CType(e.DataRepeaterItem.Controls("cmdEditFile"), Button).Visible = True
                CType(e.DataRepeaterItem.Controls("cmdEditFile"), Button).Tag = sUserDocPath & "\My eBooks\Gutenberg\" & locSaved
            Else
                CType(e.DataRepeaterItem.Controls("cmdEditFile"), Button).Visible = False
            End If
        Else
            CType(e.DataRepeaterItem.Controls("lblDRAvailableLocally"), Label).Text = ""
            CType(e.DataRepeaterItem.Controls("cmdEditFile"), Button).Visible = False
        End If

        ' The action button depends only on network availability, so it is disabled offline even
        ' when the file has already been downloaded.
        If My.Computer.Network.IsAvailable Then
            CType(e.DataRepeaterItem.Controls("cmdOpenFile"), Button).Enabled = True
        Else
            CType(e.DataRepeaterItem.Controls("cmdOpenFile"), Button).Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Queries the catalog for the files of one etext and binds them to the DataRepeater through
    ''' bs. Plain formats are matched directly, and octet-stream entries are included only when the
    ''' link names an audio, video or image bundle. DrawItem then reads each row by index from bs.
    ''' </summary>
    Private Sub LoadDataRepeater(etextid As String)
        bs.SuspendBinding()
        ' Single quotes in the ID are doubled so the value stays inside the SQL literal. For
        ' example, a'b becomes 'a''b'.
        Dim sql As String = "SELECT * FROM FileTBL WHERE (PG_Format IN ('text/plain', 'audio/mpeg', 'application/pdf', 'video/x-msvideo', 'video/mpeg', 'text/html') or (PG_Format= 'application/octet-stream' and (PG_Link like '%-mp3%' or PG_Link like '%-ogg%' or PG_Link like '%-m4b%' or PG_Link like '%-mpg%' or PG_Link like '%-images%' or PG_Link like '%-avi%')))  and " &
                  "  PG_IsFormOf = '" & Replace(etextid, "'", "''") & "'"
        ' Opens the Jet OLE DB catalog database found under the common application data path plus
        ' the catalog's relative path.
        Dim connfile As String = "Provider=Microsoft.Jet.OLEDB.4.0;Jet OLEDB:Database Password = <database-password>;Data Source=" & sCommonApplicationDataPath & sGutenbergCatalogPath
        Dim rec As ADODB.Recordset = GetRS(sql, connfile)
        ' A new table replaces dt on every call. Every column is typed Object so any field value
        ' can be stored without conversion.
        dt = New DataTable("FilesTable")
        ' OleDbDataAdapter.Fill(dt, rec) is not in Mono: the table is filled from the recordset's fields.
        For i As Integer = 0 To rec.Fields.Count - 1 : dt.Columns.Add(rec.Fields(i).Name, GetType(Object)) : Next
        Do While Not rec.EOF
            ' Builds each row from the field values in field order, which matches the order the
            ' columns were added above.
            dt.Rows.Add(Enumerable.Range(0, rec.Fields.Count).Select(Function(i) rec.Fields(i).Value).ToArray())
            rec.MoveNext()
        Loop
        bs.DataSource = dt
        Me.DataRepeater1.DataSource = bs
    End Sub

    ''' <summary>
    ''' Rebuilds the results list from a recordset: Clear removes both columns and items, two
    ''' columns are added, then one row per record with the etext ID as item text and the title as
    ''' subitem. The recordset is left positioned after its last record, and the loading progress
    ''' bar is hidden at the end.
    ''' </summary>
    Private Sub DisplaySimple(ByRef rsResults As ADODB.Recordset)
        ' display results
        lstvwBookListResults.Clear()

        ' remove all current items

        lstvwBookListResults.View = System.Windows.Forms.View.Details

        ' set the view to show details
        lstvwBookListResults.LabelEdit = False

        lstvwBookListResults.AllowColumnReorder = True

        ' allow the user to rearrange columns
        lstvwBookListResults.CheckBoxes = False

        lstvwBookListResults.FullRowSelect = True

        ' select the entire row when selected
        lstvwBookListResults.GridLines = True

        ' display grid lines
        lstvwBookListResults.Sorting = System.Windows.Forms.SortOrder.Ascending

        ' sort the items in the list in ascending order
        Dim TempList As ListViewItem
        ' The ID column is 1 pixel wide, so the ID is practically hidden, yet it remains the item
        ' Text that the click handler passes to loadBookInViewerPanel.
        Dim TitleColumn As New ColumnHeader()

        ' Declares a new instance of the columnheader class.
        TitleColumn.Text = "ID"
        ' Sets the header text of columnheader1.
        TitleColumn.Width = 1
        ' Sets the width of columnheader1.
        lstvwBookListResults.Columns.Add(TitleColumn)
        ' Adds the columnheader to the control.
        TitleColumn = Nothing
        GC.Collect()
        TitleColumn = New ColumnHeader()
        TitleColumn.Text = "Titles"
        TitleColumn.Width = 719
        lstvwBookListResults.Columns.Add(TitleColumn)
        TitleColumn = Nothing
        GC.Collect()
        ' The loop runs RecordCount times, so a count of zero or less adds no rows and MoveFirst
        ' is skipped.
        If rsResults.RecordCount > 0 Then rsResults.MoveFirst()
        For i As Integer = 0 To (rsResults.RecordCount - 1)

            ' loop through each recordset
            TempList = New ListViewItem
            TempList.Text = rsResults.Fields("PG_EtextID").Value.ToString()

            ' assign id to ListViewItem
            TempList.SubItems.Add(rsResults.Fields("PG_Title").Value.ToString())

            ' Because Sorting is Ascending, each item is placed by its Text, which is the etext ID
            ' as a string and not the title. As a result "10" sorts before "9".
            lstvwBookListResults.Items.Add(TempList)
            rsResults.MoveNext()
        Next

        ' Hides the loading bar and sets it back to zero once the list is filled.
        progbarLoading.Visible = False
        progbarLoading.Value = 0
    End Sub
    ''' <summary>
    ''' Runs on the UI thread, invoked by the download worker. If the download was cancelled or the
    ''' file is missing, the progress window is finished and this form is shown again. A .txt file
    ''' goes to frmCreateNewDorberex for import. A .zip is extracted and its content opened
    ''' according to zippedformat. Any other file is opened with its associated program.
    ''' </summary>
    Public Sub DownloadComplete(cancelled As Boolean, savedlocation As String)
        Dim newstring As String
        If cancelled Then
            ' Progress may be Nothing, so every use of it here is guarded.
            If Not Progress Is Nothing Then Progress.IsFinished = True
            Me.Visible = True
        Else
            If Not IO.File.Exists(savedlocation) Then
                If Not Progress Is Nothing Then Progress.IsFinished = True
                Me.Visible = True
            Else

                If savedlocation.EndsWith("txt") Then
                    If Not Progress Is Nothing Then Progress.IsFinished = True
                    frmCreateNewDorberex.Show()
                    frmCreateNewDorberex.calledfromgutenbergbrowser = True
                    frmCreateNewDorberex.initialProcessOfTextFile(savedlocation)
                ElseIf savedlocation.EndsWith("zip") Then
                    ' Extracts the archive into the zip's own folder. InStrRev gives the 1-based
                    ' position of the last backslash, so the substring keeps that backslash. For
                    ' example, "C:\a\b.zip" gives position 5 and the target "C:\a\".
                    Dim result As Boolean = myInflate(savedlocation, savedlocation.Substring(0, InStrRev(savedlocation, "\")))
                    If result Then
                        Try
                            Select Case zippedformat
                                Case "text/html"
                                    newstring = "" ' reset the variable
                                    '-- initially just trying to get the one that ends with "htm"
                                    newstring = savedlocation.Substring(0, savedlocation.Length - 4) & ".htm"
                                    If System.IO.File.Exists(newstring) Then
                                        System.Diagnostics.Process.Start(newstring)
                                    Else
                                        If System.IO.File.Exists(newstring & "l") Then
                                            System.Diagnostics.Process.Start(newstring & "l")
                                        Else
                                            ' Looks instead inside a subfolder named after the
                                            ' zip. For "C:\a\123-h.zip" (length 14, last backslash
                                            ' at 5), Substring(5, 6) is "123-h.", which gives
                                            ' "C:\a\123-h\123-h.htm". If neither .htm nor .html
                                            ' exists, the folder "C:\a\123-h" is opened.
                                            newstring = savedlocation.Substring(0, savedlocation.Length - 4) & "\" & savedlocation.Substring(InStrRev(savedlocation, "\"), savedlocation.Length - InStrRev(savedlocation, "\") - 3) & "htm"
                                            If System.IO.File.Exists(newstring) Then
                                                System.Diagnostics.Process.Start(newstring)
                                            Else
                                                If System.IO.File.Exists(newstring & "l") Then
                                                    System.Diagnostics.Process.Start(newstring & "l")
                                                Else
                                                    System.Diagnostics.Process.Start(savedlocation.Substring(0, savedlocation.Length - 4))
                                                End If
                                            End If
                                        End If
                                    End If
                                    Me.Visible = True
                                Case "text/plain"
                                    If Not Progress Is Nothing Then Progress.IsFinished = True
                                    frmCreateNewDorberex.Show()
                                    frmCreateNewDorberex.calledfromgutenbergbrowser = True
                                    ' Swaps "zip" for "txt" to find the extracted text file. Exit
                                    ' Sub skips the reshow at the end, so this form stays hidden
                                    ' while the import form takes over.
                                    frmCreateNewDorberex.initialProcessOfTextFile(savedlocation.Substring(0, savedlocation.Length - 3) & "txt")
                                    Exit Sub
                                Case "application/pdf" ' looking for filename.pdf in unzipped outcome
                                    System.Diagnostics.Process.Start(savedlocation.Substring(0, savedlocation.Length - 3) & "pdf")
                                Case "application/msword" ' looking for filename.doc in unzipped outcome
                                    System.Diagnostics.Process.Start(savedlocation.Substring(0, savedlocation.Length - 3) & "doc")
                                Case "application/octet-stream" ' looking for *.mp3 files in zipped file
                                    ' Audio and video bundles open the subfolder named after their
                                    ' format if extraction created it, otherwise the zip's folder.
                                    ' The suffixes are tested in order, and "m.zip" comes last as
                                    ' a catch-all for remaining names ending that way.
                                    If savedlocation.EndsWith("-mp3.zip") Then
                                        If Not System.IO.Directory.Exists(savedlocation.Substring(0, InStrRev(savedlocation, "\")) & "mp3") Then
                                            System.Diagnostics.Process.Start(savedlocation.Substring(0, InStrRev(savedlocation, "\")))
                                        Else
                                            System.Diagnostics.Process.Start(savedlocation.Substring(0, InStrRev(savedlocation, "\")) & "mp3")
                                        End If
                                    ElseIf savedlocation.EndsWith("-ogg.zip") Then
                                        If Not System.IO.Directory.Exists(savedlocation.Substring(0, InStrRev(savedlocation, "\")) & "ogg") Then
                                            System.Diagnostics.Process.Start(savedlocation.Substring(0, InStrRev(savedlocation, "\")))
                                        Else
                                            System.Diagnostics.Process.Start(savedlocation.Substring(0, InStrRev(savedlocation, "\")) & "ogg")
                                        End If
                                    ElseIf savedlocation.EndsWith("-m4b.zip") Then
                                        If Not System.IO.Directory.Exists(savedlocation.Substring(0, InStrRev(savedlocation, "\")) & "m4b") Then
                                            System.Diagnostics.Process.Start(savedlocation.Substring(0, InStrRev(savedlocation, "\")))
                                        Else
                                            System.Diagnostics.Process.Start(savedlocation.Substring(0, InStrRev(savedlocation, "\")) & "m4b")
                                        End If
                                    ElseIf savedlocation.EndsWith("m.zip") Then 'unzipped folder contains files in MPG format.
                                        If Not System.IO.Directory.Exists(savedlocation.Substring(0, InStrRev(savedlocation, "\")) & "mpg") Then
                                            System.Diagnostics.Process.Start(savedlocation.Substring(0, InStrRev(savedlocation, "\")))
                                        Else
                                            System.Diagnostics.Process.Start(savedlocation.Substring(0, InStrRev(savedlocation, "\")) & "mpg")
                                        End If
                                    Else
                                        System.Diagnostics.Process.Start(savedlocation.Substring(0, InStrRev(savedlocation, "\")))
                                    End If
                                Case "video/mpeg" 'swaps the "zip" extension of the file name for "mpg" to open the video file.
                                    System.Diagnostics.Process.Start(savedlocation.Substring(0, savedlocation.Length - 3) & "mpg")
                                    If Not Progress Is Nothing Then Progress.IsFinished = True
                                    Me.Visible = True
                                ' An empty format opens the zip's folder. Formats not matched by
                                ' any case open nothing here but still reach the progress and
                                ' visibility reset below.
                                Case ""
                                    System.Diagnostics.Process.Start(savedlocation.Substring(0, InStrRev(savedlocation, "\")))
                            End Select
                        Catch ex As Exception
                            ' Any exception, such as Process.Start being given a file that does
                            ' not exist, falls back to opening the zip's folder. The method then
                            ' finishes the progress window and reshows the form before exiting.
                            System.Diagnostics.Process.Start(savedlocation.Substring(0, InStrRev(savedlocation, "\")))
                            If Not Progress Is Nothing Then Progress.IsFinished = True
                            Me.Visible = True
                            Exit Sub
                        End Try

                    Else
                        ' When extraction fails, the zip's folder is opened so the user can still
                        ' reach the file.
                        System.Diagnostics.Process.Start(savedlocation.Substring(0, InStrRev(savedlocation, "\")))
                    End If

                    If Not Progress Is Nothing Then Progress.IsFinished = True
                    Me.Visible = True
                Else
                    ' Files that are neither txt nor zip (mp3, pdf, htm and so on) are passed to
                    ' the shell to open with their associated program.
                    System.Diagnostics.Process.Start(savedlocation)
                    If Not Progress Is Nothing Then Progress.IsFinished = True
                    Me.Visible = True
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Updates the progress window on the UI thread. The value of percent must fall within the
    ''' progress bar's range, because ProgressBar.Value throws for values outside Minimum to
    ''' Maximum.
    ''' </summary>
    Public Sub ChangeTexts(length As Integer, position As Integer, percent As Integer)
        Progress.ProgressBar1.Value = percent
        Progress.Text = percent & "% complete."
        Progress.Label1.Text = "Downloading your file... feel free to minimize this window."
    End Sub
    ''' <summary>
    ''' Runs on the worker thread and streams filetodownload into whereToSave in 4 KB chunks. Every
    ''' UI update goes through Me.Invoke, because controls may only be touched from the UI thread.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(sender As System.Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        '--downloads file asynchronously - allows the UI to remain responsive and cancellable.
        Dim req As System.Net.HttpWebRequest
        Dim res As System.Net.HttpWebResponse

        Try
            req = System.Net.HttpWebRequest.Create(filetodownload)
            ' If the request or response fails, a message is shown and DownloadComplete is called
            ' with cancelled set to True, which reshows this form.
            res = req.GetResponse()
        Catch ex As Exception
            MessageBox.Show("An error occurred while downloading file. Possible causes:" & vbNewLine & "1) File doesn't exist" & vbNewLine & "2) Remote server error", "Error", MessageBoxButtons.OK, MessageBoxIcon.Information)

            Dim newMethodDownloadComplete As DownloadCompleteSafe = New DownloadCompleteSafe(AddressOf DownloadComplete)
            Me.Invoke(newMethodDownloadComplete, True, whereToSave) ' should return with a Cancelled here.
            Exit Sub
        End Try

        ' ContentLength is -1 when the server does not send a length. In that case total is not
        ' positive and the percentage stays at 0.
        Dim total As Integer = CInt(res.ContentLength)
        Dim NewMethod As ChangeTextsSafe = New ChangeTextsSafe(AddressOf ChangeTexts)
        Me.Invoke(NewMethod, total, 0, 0)

        ' FileMode.Create overwrites any existing file at whereToSave.
        Dim fsStream As New IO.FileStream(whereToSave, IO.FileMode.Create)
        Dim bytesread As Integer
        Dim position As Integer
        Try
        Do
            ' Cancellation is checked before each chunk is read, so a cancel stops the loop after
            ' at most one more chunk has been written.
            If Me.BackgroundWorker1.CancellationPending Then
                Exit Do
            End If

            Dim buff(4095) As Byte
            bytesread = res.GetResponseStream.Read(buff, 0, 4096)
            position += bytesread
            ' Dividing two Integers with / yields a Double, and converting it to Short rounds it.
            ' For example, 4,096 of 10,000 bytes is 40.96%, which becomes 41.
            Dim perc As Short = If(total > 0, (position / total) * 100, 0)

            ' Progress is reported before the end-of-stream check, so the final zero-byte read
            ' still reports position equal to total, which is 100% when the length is known.
            Me.Invoke(NewMethod, total, position, perc)

            If bytesread = 0 Then Exit Do
            fsStream.Write(buff, 0, bytesread)

        Loop
        Finally
            ' The Finally block closes both the response stream and the file even if a Read or
            ' Write throws.
            res.GetResponseStream.Close()
            fsStream.Close()
        End Try


        If Me.BackgroundWorker1.CancellationPending Then
            ' A cancelled download's partial file is deleted, so DrawItem's File.Exists check will
            ' not report it as already downloaded when that path matches.
            IO.File.Delete(whereToSave)

            Dim newMethodDownloadComplete As DownloadCompleteSafe = New DownloadCompleteSafe(AddressOf DownloadComplete)
            Me.Invoke(newMethodDownloadComplete, True, whereToSave)
        Else
            Dim newMethodDownloadComplete As DownloadCompleteSafe = New DownloadCompleteSafe(AddressOf DownloadComplete)
            Me.Invoke(newMethodDownloadComplete, False, whereToSave)
        End If


    End Sub
    Private Sub lbBookCreators_DoubleClick(sender As Object, e As EventArgs)

    End Sub

    Private Sub lbBookContributor_DoubleClick(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Loads the chosen book by the etext ID held in the item Text, then hides the list and shows
    ''' cmdShowAll so the list can be brought back.
    ''' </summary>
    Private Sub lstvwBookListResults_Click(sender As Object, e As EventArgs) Handles lstvwBookListResults.Click
        If lstvwBookListResults.SelectedItems.Count > 0 Then
            loadBookInViewerPanel(lstvwBookListResults.SelectedItems(0).Text)
            Me.cmdShowAll.Visible = True
            Me.lstvwBookListResults.Visible = False
        End If
    End Sub


    ''' <summary>
    ''' Shows the results list again and gives it focus, while cmdShowAll itself stays visible.
    ''' </summary>
    Private Sub cmdShowAll_Click(sender As Object, e As EventArgs) Handles cmdShowAll.Click
        Me.lstvwBookListResults.Visible = True
        Me.lstvwBookListResults.Focus()
    End Sub

    Private Sub lblBookRights_Click(sender As Object, e As EventArgs) Handles lblBookRights.Click
        If lblBookRights.Text.StartsWith("http://") Then
            System.Diagnostics.Process.Start(lblBookRights.Text)
        End If
    End Sub

    Private Sub Timer2_Tick(sender As Object, e As EventArgs) Handles Timer2.Tick
        ' The timer disables itself before filtering, so each start of the timer produces one
        ' filter pass using the search box text at the moment it fires.
        Timer2.Enabled = False
        myListFilter(Me.tbSearchCriteria.Text)
    End Sub
End Class
