Imports System.Net
Imports System.IO
Imports System.Text
Imports System.ComponentModel
Imports System.Globalization
Imports Ionic.Zip


''' <summary>
''' Form that compares the catalog files under the common application data folder with the settings
''' ini, downloads the zipped catalog on BackgroundWorker1, unpacks it, rewrites its line endings
''' and builds the database through RdfReader.GetAndProcessFeed. mySettings, the found-file flags
''' and the text of lblFeedback are shared between the handlers. Every path ends in myInitialize,
''' which recomputes the labels and buttons from what is on disk.
''' </summary>
Public Class frmGutenbergDownloadUtility
    ''' <summary>
    ''' Loaded when the form is constructed, from the bin folder under the executable's directory,
    ''' so the form cannot be created if the icon file cannot be opened there.
    ''' </summary>
    Dim icon1 As New Icon(My.Application.Info.DirectoryPath & "\bin\RetroReaderLibrary.ico")
    ''' <summary>
    ''' Root for every path below; the relative fields that follow start with a backslash so they
    ''' can be appended directly.
    ''' </summary>
    Dim sCommonApplicationDataPath As String = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData)
    Public sUserDocPath As String = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
    Dim sIniPath As String = "\RetroReader\Settings\RetroReaderDownloadUtility.ini"
    Dim sInflatePath As String = "\RetroReader\Gutenberg"
    ''' <summary>
    ''' Default source, replaced in myInitialize whenever the ini holds a non-blank DownloadFrom
    ''' value.
    ''' </summary>
    Dim whereToGetZippedCatalog As String = "http://www.gutenberg.org/feeds/catalog.rdf.zip"
    ''' <summary>
    ''' Target of the download and the input to every unpack; FileMode.Create in DoWork overwrites
    ''' it.
    ''' </summary>
    Dim whereToSave As String = sCommonApplicationDataPath & "\RetroReader\Gutenberg\catalog.rdf.zip"
    Dim whereToInflate As String = sCommonApplicationDataPath & "\RetroReader\Gutenberg\"
    ''' <summary>
    ''' Both dates are kept as MM/dd/yyyy text, the same format DownloadComplete and ExtractData
    ''' write and myInitialize parses.
    ''' </summary>
    Dim lastsuccessfuldownload As String = ""
    Dim lastsuccessfulextract As String = ""
    ''' <summary>
    ''' Set by myInitialize; cmdRun_Click uses it to choose between a fresh download and unpacking
    ''' the zip already on disk.
    ''' </summary>
    Dim blnFoundZippedFile As Boolean = False
    Dim blnFoundExtractedFile As Boolean = False
    Dim blnFoundDatabase As Boolean = False
    Dim blnLastRunSuccessful As Boolean = False
    Dim strCatalogFound As String = ""
    ''' <summary>
    ''' Filled by getIniData in myInitialize, changed by DownloadComplete, ExtractData and
    ''' ResetRoutine, and written back with setIniData. It is only assigned when the network check
    ''' passes.
    ''' </summary>
    Private mySettings As RRGPSettings = Nothing
    Dim blnLoading As Boolean = True
    Private Const buffer_size As Integer = 100
    Const pw As String = "<DATABASE_PASSWORD>"


    Private m_message As String

    Private Sub frmGutenbergDownloadUtility_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        NotifyIcon1.Icon = icon1
        NotifyIcon1.Text = ""

        lblFeedback.Text = "Welcome to the Retro Reader - Gutenberg Catalog Download/Extract utility ... one moment please ..."


        ''----------------------------------------------------------------------------
        ''We need to check to see if the: RetroReader Directory Exists in  
        ''          C:\Documents and Settings\All Users\Application Data
        ''if NOT then create it
        folderStructureExists()

        ''----------------------------------------------------------------------------
        myInitialize()
        ' Cleared only once the folders exist and the first myInitialize pass has finished.
        blnLoading = False


    End Sub


    ''' <summary>
    ''' Rebuilds the form's state from scratch. It runs at load, after a download, after every
    ''' extraction attempt and after a reset, so it must stay repeatable. It always re-enables
    ''' cmdRun first and then disables it only for the up-to-date case or when there is no network.
    ''' </summary>
    Private Sub myInitialize()
        lblLastDownloadDate.Text = ""
        lblLastExtractDate.Text = ""

        lblNetworkAvailable.Text = ""
        lblFileSize.Text = ""
        cmdRun.Enabled = True
        Dim objReader As StreamReader = Nothing

        ' The reader is opened and closed only to test that the ini exists. A missing file raises
        ' an IOException, and the catch creates it empty so getIniData's StreamReader can open it.
        ' An empty ini yields settings that are all blank.
        Try
            objReader = File.OpenText(sCommonApplicationDataPath & sIniPath)
            objReader.Close()

        Catch Ex As IOException
            Dim objWriter As New StreamWriter(sCommonApplicationDataPath & sIniPath)
            objWriter.Close()

        End Try


        ''----------------------------------------------------------------------------
        ''Are we connected to the internet?
        If My.Computer.Network.IsAvailable = True Then
            lblNetworkAvailable.Text = "Network available: True"
            cmdRun.Enabled = True
        Else
            ' Returns before the settings are read or any file is checked, so the date labels stay
            ' blank, and the run button stays off until a later myInitialize finds a network.
            lblNetworkAvailable.Text = "Network available: False"
            lblFeedback.Text = "Unavailable. Try again when you have a valid internet connection"
            pbCatalogStatus.Visible = False
            cmdRun.Enabled = False
            Exit Sub
        End If

        ''----------------------------------------------------------------------------
        mySettings = getIniData()

        ' Blank ini values leave the field defaults in place; getIniData never stores a blank
        ' value anyway.
        If mySettings.DownloadFrom <> "" Then
            whereToGetZippedCatalog = mySettings.DownloadFrom
        End If
        If mySettings.LastSuccessfulDownloadDate <> "" Then
            lastsuccessfuldownload = mySettings.LastSuccessfulDownloadDate
        End If
        lblLastDownloadDate.Text = "Last Downloaded: " & lastsuccessfuldownload


        If mySettings.LastSuccessfulExtractDate <> "" Then
            lastsuccessfulextract = mySettings.LastSuccessfulExtractDate
        End If
        If mySettings.Successful <> "" Then
            ' Only the exact text "True" counts as success; any other non-blank value is shown as
            ' a failed extraction.
            If mySettings.Successful = "True" Then
                blnLastRunSuccessful = True
                lblLastExtractDate.Text = "Last Extracted: " & lastsuccessfulextract
                ' When no download date is recorded, the extract date stands in for it, so the age
                ' test below still has two dates.
                If lastsuccessfuldownload = "" Then
                    lastsuccessfuldownload = lastsuccessfulextract
                End If
                lblLastDownloadDate.Text = "Last Downloaded: " & lastsuccessfuldownload

            Else
                blnLastRunSuccessful = False
                lblLastExtractDate.Text = "Last Extraction: Failed"

            End If
        End If


        strCatalogFound = ""
        ' The status text is set in order of priority. A zip gives "Found downloaded file", a
        ' database found later overwrites it with "Found extracted Catalog", and neither gives
        ' "Catalog not found".
        If File.Exists(whereToSave) Then
            blnFoundZippedFile = True
            strCatalogFound = "Found downloaded file"
        Else
            blnFoundZippedFile = False
        End If


        If File.Exists(sCommonApplicationDataPath & sInflatePath & "\catalog.rdf\catalog.rdf") Then
            blnFoundExtractedFile = True
        Else
            blnFoundExtractedFile = False
        End If

        ' Whenever the zip is present it is unpacked again here, overwriting files silently. The
        ' result is ignored, and the extracted-file flag is therefore rechecked afterwards.
        If blnFoundZippedFile Then
            myInflate(whereToSave, sCommonApplicationDataPath & sInflatePath & "\catalog.rdf")
        End If

        If File.Exists(sCommonApplicationDataPath & sInflatePath & "\catalog.rdf\catalog.rdf") Then
            blnFoundExtractedFile = True
        Else
            blnFoundExtractedFile = False
        End If

        If File.Exists(sCommonApplicationDataPath & sInflatePath & "\PGDB.pgd") Then
            blnFoundDatabase = True
            strCatalogFound = "Found extracted Catalog"
        Else
            blnFoundDatabase = False
        End If

        If strCatalogFound = "" Then
            strCatalogFound = "Catalog not found"
        End If

        lblCatalogFound.Text = strCatalogFound
        Dim dtLastSuccessfulDownload As Date
        Dim dtLastSuccessfulExtract As Date

        ' The cases match the literal texts assigned above, so changing one of those texts means
        ' changing its case too.
        Select Case strCatalogFound

            Case "Found downloaded file"
                lblFeedback.Text = "File has been downloaded, but not extracted. You need to run this utility."
                pbCatalogStatus.BackColor = Color.Orange
                cmdReset.Enabled = True


            Case "Found extracted Catalog"
                ' Both dates are required for the age checks; with either one missing the status
                ' falls to red.
                If lastsuccessfuldownload <> "" And lastsuccessfulextract <> "" Then

                    ' ParseExact throws FormatException for any stored date not in exactly
                    ' MM/dd/yyyy, and nothing in this method catches it.
                    dtLastSuccessfulDownload = Date.ParseExact(lastsuccessfuldownload, "MM/dd/yyyy", CultureInfo.InvariantCulture)
                    dtLastSuccessfulExtract = Date.ParseExact(lastsuccessfulextract, "MM/dd/yyyy", CultureInfo.InvariantCulture)

                    If dtLastSuccessfulExtract >= dtLastSuccessfulDownload Then
                        ' DateDiff counts calendar-day boundaries since the download. A download
                        ' 20 days ago gives 20 > 19 and an orange "newer data" status. At 19 days
                        ' the status is green and the run button is disabled.
                        If DateDiff(DateInterval.Day, dtLastSuccessfulDownload, Now) > 19 Then

                            lblFeedback.Text = "Newer data is available. You could update your catalog by running this utility"
                            pbCatalogStatus.BackColor = Color.Orange
                        Else
                            lblFeedback.Text = "You are up to date and do not need to run this utility. Enjoy!"
                            pbCatalogStatus.BackColor = Color.Green
                            cmdRun.Enabled = False
                            cmdReset.Enabled = True
                        End If
                    Else
                        ' The extract date is older than the download date, so the current zip has
                        ' not been turned into a database yet.
                        lblFeedback.Text = "Newer Data has been downloaded, but not extracted. You need to run this utility."
                        pbCatalogStatus.BackColor = Color.Orange
                    End If
                Else
                    lblFeedback.Text = "You need to run this utility."
                    pbCatalogStatus.BackColor = Color.Red
                End If


            Case "Catalog not found"
                lblFeedback.Text = "You need to run this utility"
                pbCatalogStatus.BackColor = Color.Red

        End Select


        ' Whenever running is blocked, for no network or for being up to date, reset is offered
        ' instead.
        If cmdRun.Enabled = False Then
            cmdReset.Enabled = True
        End If

    End Sub


    ''' <summary>
    ''' Reads the ini into a new RRGPSettings. CRLF is turned into LF before splitting so that files
    ''' with either ending give the same lines. The local mySettings shadows the form field.
    ''' </summary>
    Private Function getIniData() As RRGPSettings
        Dim objReader As StreamReader = Nothing
        Dim sFileContents As String = "" ''container for the contents of the ini file
        Dim sLines() As String = Nothing ''raw data for ini file
        Dim sCurrentLine() As String = Nothing ''each line of data from ini file
        Dim mySettings As New RRGPSettings

        objReader = New StreamReader(sCommonApplicationDataPath & sIniPath)
        sFileContents = objReader.ReadToEnd() ''read the entire contents into sFileContents
        sFileContents.Trim()

        objReader.Close()

        sLines = Split(sFileContents.Replace(vbCrLf, vbLf), vbLf)

        '' Parse the settings out of the INI file
        For i As Integer = 0 To sLines.Length - 1
            ' The limit of 2 splits only at the first '=', so "DownloadFrom=a=b" gives key
            ' "DownloadFrom" and value "a=b". Keys must match exactly, including case and spacing.
            ' Unknown keys are ignored, and a repeated key keeps its last value.
            sCurrentLine = Split(sLines(i), "=", 2) ''split on the '=' character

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
    ''' Rewrites the whole ini with the four keys in fixed order, the last without a trailing
    ''' newline. Any write error is swallowed, so callers are never told that the save failed.
    ''' </summary>
    Private Sub setIniData(ByRef settings As RRGPSettings)
        Dim objStringBuilder As New StringBuilder
        Dim objWriter As StreamWriter = Nothing

        objStringBuilder.AppendLine("DownloadFrom=" & settings.DownloadFrom)
        objStringBuilder.AppendLine("LastSuccessfulDownloadDate=" & settings.LastSuccessfulDownloadDate)
        objStringBuilder.AppendLine("LastSuccessfulExtractDate=" & settings.LastSuccessfulExtractDate)
        objStringBuilder.Append("Successful=" & settings.Successful)

        Try
            objWriter = New StreamWriter(sCommonApplicationDataPath & sIniPath)
            objWriter.Write(objStringBuilder.ToString)
            objWriter.Close()

        Catch ex As Exception
        End Try


    End Sub


    ''' <summary>
    ''' Creates RetroReader, RetroReader\Settings and RetroReader\Gutenberg under the common data
    ''' folder. The parent is created before each child because the scripting FileSystemObject's
    ''' CreateFolder does not create missing parents. On Error sends any failure to L0, so the
    ''' remaining folders are then skipped silently.
    ''' </summary>
    Private Sub folderStructureExists()
        On Error GoTo L0
        Dim objFileSysObj As IWshRuntimeLibrary.FileSystemObject = CreateObject("Scripting.FileSystemObject")

        ''Does the folder exist at 
        ''C:\Documents and Settings\All Users\Application Data
        ''if NOT then create it
        If Not objFileSysObj.FolderExists(sCommonApplicationDataPath & "\RetroReader\Settings\") Then
            If Not objFileSysObj.FolderExists(sCommonApplicationDataPath & "\RetroReader\") Then
                objFileSysObj.CreateFolder(sCommonApplicationDataPath & "\RetroReader")
            End If
            objFileSysObj.CreateFolder(sCommonApplicationDataPath & "\RetroReader\Settings")
        End If
        If Not objFileSysObj.FolderExists(sCommonApplicationDataPath & "\RetroReader\Gutenberg\") Then
            If Not objFileSysObj.FolderExists(sCommonApplicationDataPath & "\RetroReader\") Then
                objFileSysObj.CreateFolder(sCommonApplicationDataPath & "\RetroReader")
            End If

            If Not objFileSysObj.FolderExists(sCommonApplicationDataPath & "\RetroReader\Gutenberg\") Then
                objFileSysObj.CreateFolder(sCommonApplicationDataPath & "\RetroReader\Gutenberg")
            End If

        End If

L0:

        ' Releases the COM FileSystemObject before forcing a collection.
        objFileSysObj = Nothing
        GC.Collect()
    End Sub


    ''' <summary>
    ''' Called on the UI thread through Me.Invoke from the worker; True means aborted. An abort
    ''' shows the form again and hides the tray icon. Success records the date and saves the ini
    ''' before extraction starts.
    ''' </summary>
    Public Sub DownloadComplete(ByVal cancelled As Boolean)
        cmdRun.Enabled = True

        If cancelled = True Then
            MessageBox.Show("Download aborted", "Aborted", MessageBoxButtons.OK, MessageBoxIcon.Information)
            myInitialize()
            Me.Show()
            NotifyIcon1.Visible = False
        Else
            ' Written in MM/dd/yyyy with the invariant culture so that myInitialize's ParseExact
            ' can read it back.
            mySettings.LastSuccessfulDownloadDate = Now.ToString("MM/dd/yyyy", CultureInfo.InvariantCulture)
            mySettings.LastSuccessfulDownloadDate = Now.ToString("MM/dd/yyyy", CultureInfo.InvariantCulture)
            mySettings.Successful = "True"

            setIniData(mySettings)
            ' Because the zip now exists, this pass unpacks it once before ExtractData deletes the
            ' extracted file and unpacks it again.
            myInitialize()

            '' success!

            '----------------------------------------------------------------------------
            'now run the extract data routine...
            Try
                ' ExtractData catches its own errors and restores the form in its Finally block;
                ' this catch only logs what escapes it.
                ExtractData()

            Catch ex As Exception
                Console.WriteLine(ex.Message & Environment.NewLine & ex.Source)
            End Try
            '---------------------------------------------------------------------------
        End If

    End Sub

    ''' <summary>
    ''' Runs on the UI thread for every 4 KB read. Sizes are shown in KB rounded to two places: a
    ''' length of 2,500,000 bytes gives 2441.41 KB.
    ''' </summary>
    Public Sub ChangeTexts(ByVal length As Long, ByVal position As Integer, ByVal percent As Integer, ByVal speed As Double)
        lblFileSize.Text = "File Size: " & Math.Round(length / 1024, 2) & " KB"

        NotifyIcon1.Text = "Catalog Downloading ... " & Math.Round(position / 1024, 2) & " KB of " & Math.Round(length / 1024, 2) & "KB (" & percent & "%)"
    End Sub

    ''' <summary>
    ''' Asks for confirmation, then hides the form and leaves only the tray icon, whose text reports
    ''' progress. No restore happens here; DownloadComplete or ExtractData shows the form again.
    ''' </summary>
    Private Sub cmdRun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRun.Click
        Dim resp As MsgBoxResult

        resp = MsgBox("This utility does take a little while to run; aproximately 2 hours." & vbCrLf & _
                        "The program will appear as a small icon in your System Tray." & vbCrLf & _
                        "Moving your mouse over the icon will cause a pop out to appear which will tell you how much" & _
                        " of the process remains to be completed." & vbCrLf & _
                        "It is best not to interrupt this process, so please do this when you are sure the computer " & _
                        "can remain on for a couple hours." & vbCrLf & _
                        vbCrLf & _
                        "Would you like to run the process now?", vbInformation + vbYesNo + vbDefaultButton2, "Confirm run this process ...")

        If resp = MsgBoxResult.Yes Then
            cmdRun.Enabled = False
            cmdReset.Enabled = False
            NotifyIcon1.Text = "Starting ... "
            NotifyIcon1.Visible = True
            Me.Hide()

            ' A fresh download is chosen when no zip was found, or when lblFeedback holds exactly
            ' the "newer data" text set by myInitialize. Rewording that message in myInitialize
            ' breaks this comparison.
            If blnFoundZippedFile = False Or lblFeedback.Text = "Newer data is available. You could update your catalog by running this utility" Then
                Try
                    '------------------------------------------------------------------------------

                    ResetRoutine()

                    ' ResetRoutine runs first, so the old database, zip and extracted folder are
                    ' deleted before the new download starts. RunWorkerAsync throws
                    ' InvalidOperationException if the worker is already busy, and that is caught
                    ' here.
                    BackgroundWorker1.RunWorkerAsync()
                    '------------------------------------------------------------------------------
                Catch ex As Exception
                    Console.WriteLine(ex.Message)
                    Console.WriteLine(ex.Source)
                End Try

            Else
                ' The existing zip is unpacked and processed synchronously on the UI thread while
                ' the form stays hidden.
                ExtractData()

            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs on the worker thread and reaches the form only through Me.Invoke with the two
    ''' delegates. It streams the response into whereToSave in 4 KB reads, then reports either
    ''' aborted or complete.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        Dim writeToCatalog As FileStream

        Dim webRequest As HttpWebRequest
        Dim webResponse As HttpWebResponse

        Dim speedwatch As Stopwatch 'Declare a Stopwatch (to get download speed)

        Dim speed As Double = -1

        'Declare file size
        Dim fileSize As Integer

        'Try to get the file size ...
        Try
            webRequest = HttpWebRequest.Create(whereToGetZippedCatalog)
            webResponse = webRequest.GetResponse

        Catch ex As Exception
            MessageBox.Show("An error occurred while downloading file. Possibe causes:" & vbCrLf & _
                            "1) File doesn't exist" & vbCrLf & _
                            "2) Remote server error", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' A failed request is reported as an aborted download so that DownloadComplete
            ' re-enables and shows the form.
            Me.Invoke(New DownloadCompleteSafe(AddressOf DownloadComplete), True)
            Return
        End Try

        'Get file size
        fileSize = webResponse.ContentLength

        Dim chTxtDelScope As New ChangeTextsSafe(AddressOf ChangeTexts)

        ' The first update shows the total size with zero progress before any bytes arrive.
        Me.Invoke(chTxtDelScope, fileSize, 0, 0, 0)


        writeToCatalog = New System.IO.FileStream(whereToSave, System.IO.FileMode.Create)
        speedwatch = New Stopwatch()

        Dim curTotalBytesDownload As Integer = 0
        Dim percent As Short
        Dim loops As Integer = 0

        While True

            ' Cancellation is checked before each read. When it stops the loop, the partial file
            ' is deleted below.
            If Me.BackgroundWorker1.CancellationPending Then
                Exit While
            Else
                speedwatch.Start()

                'Declare a buffer with size of 4096 byte (4kb) 
                Dim buffer As Byte() = New Byte(4095) {}

                ' Read may return fewer than 4096 bytes; only curBytesDownload bytes of the buffer
                ' are valid, and 0 means the stream has ended.
                Dim curBytesDownload As Integer = webResponse.GetResponseStream.Read(buffer, 0, 4096)


                'Add to Total bytes downloaded
                curTotalBytesDownload += curBytesDownload


                'Calculate percent
                percent = CShort((curTotalBytesDownload / fileSize) * 100)


                ' Progress is reported before the end-of-stream test, so the last update carries
                ' the final total.
                Me.Invoke(chTxtDelScope, fileSize, curTotalBytesDownload, percent, speed)

                If curBytesDownload = 0 Then Exit While

                'Write the bufferred byte to the file
                writeToCatalog.Write(buffer, 0, curBytesDownload)

                ' The stopwatch accumulates across Start/Stop pairs, timing the read, the progress
                ' Invoke and the write of each pass.
                speedwatch.Stop()

                'Recalculate the speed every 200 reads and reset the stopwatch
                loops = loops + 1

                If loops >= 200 Then

                    ' The elapsed time of the last 200 passes is turned into seconds: 4000 ms
                    ' gives 20480 / 4 = 5120. The stopwatch is then reset for the next 200.
                    speed = (20 * 1024) / (speedwatch.ElapsedMilliseconds / 1000)
                    speedwatch.Reset()
                    loops = 0
                End If
            End If
        End While

        ' Both streams are closed before the zip is deleted or handed to the unpack step, which
        ' needs the file released.
        webResponse.GetResponseStream.Close()
        writeToCatalog.Close()

        If Me.BackgroundWorker1.CancellationPending = True Then
            File.Delete(whereToSave)
            Me.Invoke(New DownloadCompleteSafe(AddressOf DownloadComplete), True) ''download aborted
            Exit Sub
        End If

        'Download Complete! Run back in the main thread
        Dim donotifierDelScope As New DownloadCompleteSafe(AddressOf DownloadComplete)
        ' An Invoke failure, for example once the form is gone, is ignored, so the completion step
        ' is then simply not run.
        Try

            Me.Invoke(donotifierDelScope, False)
        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Unzips infilename into the outfilename folder and returns False on any error, including an
    ''' unreadable archive. Every entry is checked before anything is written, so one rejected entry
    ''' means nothing is extracted.
    ''' </summary>
    Private Function myInflate(ByVal infilename As String, ByVal outfilename As String) As Boolean
        Dim success As Boolean = True

        Try

            Using zip1 As ZipFile = ZipFile.Read(infilename)

                ' A trailing separator is forced so the prefix test cannot match a sibling folder:
                ' without it, "...\catalog.rdf2\x" would pass for base "...\catalog.rdf".
                Dim baseFolder As String = Path.GetFullPath(outfilename)
                If Not baseFolder.EndsWith(Path.DirectorySeparatorChar.ToString()) Then
                    baseFolder &= Path.DirectorySeparatorChar
                End If

                For Each entry As ZipEntry In zip1
                    Dim entryTarget As String = Path.GetFullPath(Path.Combine(baseFolder, entry.FileName))
                    ' Each entry name is resolved against the base folder. A name using "..\" to
                    ' climb out resolves outside the base and aborts the whole unpack.
                    If Not entryTarget.StartsWith(baseFolder, StringComparison.OrdinalIgnoreCase) Then
                        Throw New IOException("Archive entry is outside the extraction folder: " & entry.FileName)
                    End If
                Next

                zip1.ExtractAll(outfilename, ExtractExistingFileAction.OverwriteSilently)

            End Using
        Catch ex As Exception
            success = False

        End Try
        Return success

    End Function


    ''' <summary>
    ''' Runs the processing chain in order: remove the old catalog, unpack, rewrite line endings,
    ''' then build the database. Each failed step throws to the shared catch, which records the
    ''' failure. Finally always saves the ini and restores the form, whether or not processing
    ''' succeeded.
    ''' </summary>
    Private Sub ExtractData()


        Try

            Dim success As Boolean = False

            If File.Exists(sCommonApplicationDataPath & sInflatePath & "\catalog.rdf\catalog.rdf") Then
                ' The previously extracted catalog is removed first, so a failed unpack cannot
                ' leave an older file to be processed.
                Kill(sCommonApplicationDataPath & sInflatePath & "\catalog.rdf\catalog.rdf")
            End If

            '----------------------------------------------------------------------------------------
            success = myInflate(whereToSave, sCommonApplicationDataPath & sInflatePath & "\catalog.rdf")
            If Not success Then Throw New Exception("The catalog could not be unpacked.")
            ' The catalog is rewritten in place before parsing; a False result means reading or
            ' rewriting it failed.
            success = fixLineTerminationError(sCommonApplicationDataPath & sInflatePath & "\catalog.rdf\catalog.rdf")
            If Not success Then Throw New Exception("The catalog could not be read.")

            ''-------------------------------------------------------------------------
            ''Create the database and related tables and run an 'extract'.

            Dim rdfLink As String = sCommonApplicationDataPath & sInflatePath & "\catalog.rdf\catalog.rdf"
            ' The connection text ends at "Data Source=" with no path and is passed as is to
            ' GetAndProcessFeed, along with the database path.
            Dim provider As String = "Provider=Microsoft.Jet.OLEDB.4.0;Jet OLEDB:Database Password = <DATABASE_PASSWORD>;Data Source="

            ' Taken from the bin folder beside the executable, not from the data folder.
            Dim templateLink As String = (My.Application.Info.DirectoryPath) & "\bin\Template2.rrs"
            Dim pgLink As String = sCommonApplicationDataPath & sInflatePath & "\PGDB.pgd"

            success = RdfReader.GetAndProcessFeed(rdfLink, provider, templateLink, pgLink)
            If Not success Then Throw New Exception("The catalog could not be read.")

            ' Same MM/dd/yyyy invariant format that myInitialize parses; the Finally block
            ' persists it.
            mySettings.LastSuccessfulExtractDate = Now.ToString("MM/dd/yyyy", CultureInfo.InvariantCulture)
            mySettings.Successful = "True"

            ' myInitialize in the Finally block recomputes the button state afterwards.
            cmdRun.Enabled = False

        Catch ex As Exception

            MessageBox.Show(ex.Message & vbCrLf & ex.Source)

            ' Clearing the extract date makes myInitialize show a failed extraction on the next
            ' pass.
            mySettings.LastSuccessfulExtractDate = ""
            mySettings.Successful = "False"

        Finally
            setIniData(mySettings)
            myInitialize()
            Me.Show()
            NotifyIcon1.Visible = False

        End Try


    End Sub

    ''' <summary>
    ''' Reads the file line by line and writes each line back with AppendLine, so lone CR, lone LF
    ''' and CRLF all become the platform newline, and the file always ends with one. The whole file
    ''' is held in memory. Returns False if opening, reading or writing fails.
    ''' </summary>
    Private Function fixLineTerminationError(ByVal infilename As String) As Boolean
        Dim objReader As StreamReader = Nothing
        Dim sFileContents As New StringBuilder
        Dim successful As Boolean

        Dim nextLine As String
        Dim filename As String = ""

        successful = True
        nextLine = ""

        Try

            filename = infilename
            objReader = New StreamReader(filename)

        Catch ex As IOException
            successful = False
        End Try

        Do
            Try
                sFileContents.AppendLine(objReader.ReadLine)
            Catch ex As EndOfStreamException
                Exit Do
            Catch ex As Exception
                successful = False
                Exit Do
            End Try

            ' The loop ends once the reader reports end of stream after a line has been appended.
            If objReader.EndOfStream Then
                Exit Do
            End If
        Loop While 1 > 0

        ' The reader must be released before the same path is opened for writing below.
        If objReader IsNot Nothing Then
            objReader.Close()
            objReader = Nothing
            GC.Collect()
        End If

        Try

            ' StreamWriter with only a path writes UTF-8 without a byte order mark and replaces
            ' the original contents.
            Dim objWriter As New StreamWriter(infilename)
            objWriter.Write(sFileContents.ToString)
            objWriter.Close()

        Catch ex As Exception
            successful = False
        End Try

        Return successful
    End Function


    Private Sub pbGutenbergLink_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbGutenbergLink.DoubleClick
        System.Diagnostics.Process.Start("http://www.gutenberg.org")
    End Sub

    ''' <summary>
    ''' Shows the Tag text of whichever listed control help was requested on. Handled stops the
    ''' default help processing.
    ''' </summary>
    Private Sub Form_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles lblCatalogFound.HelpRequested, _
                                                                                                            lblLastDownloadDate.HelpRequested, _
                                                                                                            lblLastExtractDate.HelpRequested, _
                                                                                                            cmdRun.HelpRequested, _
                                                                                                            lblNetworkAvailable.HelpRequested, _
                                                                                                            pbGutenbergLink.HelpRequested, _
                                                                                                            cmdReset.HelpRequested
        Dim theCtl As Control


        ' Find the control that requested help - popup its tag property.
        theCtl = CType(sender, Control)

        MsgBox(CStr(theCtl.Tag))
        hlpevent.Handled = True

    End Sub

    ''' <summary>
    ''' Marks the ini as failed with no extract date, then deletes the lock file, the database, the
    ''' zip and the extracted folder. Used before a fresh download and by the reset button.
    ''' </summary>
    Private Sub ResetRoutine()

        Try
            mySettings.LastSuccessfulExtractDate = ""
            mySettings.Successful = "False"
            setIniData(mySettings)

        Catch ex As Exception

        End Try
        '-------------------------------------------------------------------------------------------
        ''Delete the ldb file
        '-------------------------------------------------------------------------------------------
        Try

            If System.IO.File.Exists(sCommonApplicationDataPath & "\RetroReader\Gutenberg\PGDB.ldb") Then
                ' A lock file that cannot be deleted stops the reset. The folder is opened for the
                ' user, and the database, zip and extracted data are left as they are.
                Kill(sCommonApplicationDataPath & "\RetroReader\Gutenberg\PGDB.ldb")

            End If

        Catch ex As Exception
            MessageBox.Show("Please manually delete the file" & vbCrLf & sCommonApplicationDataPath & "\RetroReader\Gutenberg\PGDB.ldb" & vbCrLf & vbCrLf & ex.Message)
            Process.Start(sCommonApplicationDataPath & "\RetroReader\Gutenberg\")

            Exit Sub
        End Try

        '-------------------------------------------------------------------------------------------
        ''Delete the pgd file
        '-------------------------------------------------------------------------------------------
        Try
            If File.Exists(sCommonApplicationDataPath & "\RetroReader\Gutenberg\PGDB.pgd") Then
                My.Computer.FileSystem.DeleteFile(sCommonApplicationDataPath & "\RetroReader\Gutenberg\PGDB.pgd")

            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        '-------------------------------------------------------------------------------------------
        ''Delete the zipped catalog
        Try
            If File.Exists(whereToSave) Then
                My.Computer.FileSystem.DeleteFile(whereToSave)

            End If

        Catch ex As Exception

        End Try

        '-------------------------------------------------------------------------------------------
        ''delete the extracted archived data
        Try
            ' DeleteDirectory throws when the folder is missing; that and any other failure is
            ' ignored.
            My.Computer.FileSystem.DeleteDirectory(sCommonApplicationDataPath & sInflatePath & "\catalog.rdf\", FileIO.DeleteDirectoryOption.DeleteAllContents)

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Deletes all catalog data after an OK confirmation and then rebuilds the form state.
    ''' </summary>
    Private Sub cmdReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReset.Click

        Dim resp As MsgBoxResult

        resp = MsgBox("This will delete your Project Gutenberg catalog data which you have already downloaded and/or extracted?", vbInformation + vbOKCancel, "Are you sure ...?")

        If resp = MsgBoxResult.Ok Then

            '----------------------------------------------------------------------------
            ''Deleting the ldb file, pgd file, zipped archive and archived data.

            Try
                ResetRoutine()

            Catch ex As Exception

            End Try

            myInitialize()


            ' Set after myInitialize, which may have enabled the button again.
            cmdReset.Enabled = False

        End If


    End Sub

    Private Sub pbGutenbergLink_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbGutenbergLink.Click
        System.Diagnostics.Process.Start("http://www.gutenberg.com")
    End Sub

    Private Sub pbRetroReaderLink_Click(sender As System.Object, e As System.EventArgs) Handles pbRetroReaderLink.Click
        System.Diagnostics.Process.Start("http://www.product-site.example")
    End Sub

    ''' <summary>
    ''' Holder for the four ini values. Each starts as an empty string rather than Nothing, so
    ''' myInitialize's comparisons with "" hold even for keys the ini lacks. Successful holds the
    ''' text "True" or "False", and the dates are MM/dd/yyyy text.
    ''' </summary>
    Public Class RRGPSettings
        Private m_downloadfrom As String = ""
        Private m_successful As String = ""
        Private m_lastsuccessfuldownloaddate As String = ""
        Private m_lastsuccessfulextractdate As String = ""


        Public Property DownloadFrom() As String
            Get
                Dim sPath As String = m_downloadfrom
                Return sPath
            End Get
            Set(ByVal value As String)
                m_downloadfrom = value
            End Set
        End Property

        Public Property Successful() As String
            Get
                Dim sPath As String = m_successful
                Return sPath
            End Get
            Set(ByVal value As String)
                m_successful = value
            End Set
        End Property

        Public Property LastSuccessfulDownloadDate() As String
            Get
                Dim sPath As String = m_lastsuccessfuldownloaddate
                Return sPath
            End Get
            Set(ByVal value As String)
                m_lastsuccessfuldownloaddate = value
            End Set
        End Property

        Public Property LastSuccessfulExtractDate() As String
            Get
                Dim sPath As String = m_lastsuccessfulextractdate
                Return sPath
            End Get
            Set(ByVal value As String)
                m_lastsuccessfulextractdate = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Signature of ChangeTexts, so DoWork can pass it to Me.Invoke and run it on the UI thread.
    ''' </summary>
    Public Delegate Sub ChangeTextsSafe(ByVal length As Long, ByVal position As Integer, _
                                        ByVal percent As Integer, ByVal speed As Double)

    ''' <summary>
    ''' Signature of DownloadComplete; the argument is True for an aborted or failed download.
    ''' </summary>
    Public Delegate Sub DownloadCompleteSafe(ByVal cancelled As Boolean)
End Class
