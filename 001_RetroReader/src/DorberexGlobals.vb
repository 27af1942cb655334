Option Strict Off
Option Explicit On

''' <summary>
''' Names shared by the forms and DorberexFunctions: the paths of this machine, the open library,
''' the reading state and the user settings (pulled*), which LoadPulledSettings fills from the
''' INI at start.
''' </summary>
Module DorberexGlobals

#Region "Paths"
    ' The folders come from the system, so they fit the machine the program runs on.
    Public sAppPath As String = My.Application.Info.DirectoryPath
    ''' <summary>
    ''' The relative paths below begin with a backslash because they are joined to these folders by
    ''' plain concatenation rather than Path.Combine.
    ''' </summary>
    Public sApplicationDataPath As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)
    Public sCommonApplicationDataPath As String = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData)
    Public sUserDocPath As String = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
    Public sProgDocPath As String = sUserDocPath & "\My eBooks\Texts\"
    ' Relative to sApplicationDataPath (user settings) or sCommonApplicationDataPath (registration).
    Public sIniPath As String = "\RetroReader\Settings\RetroReader.ini"
    ' Only its drive ("C:") is used, by GetMyBoxID. A system without a Windows folder gives "".
    Public sWinPath As String = IIf(Environment.GetFolderPath(Environment.SpecialFolder.Windows) = "", "C:\Windows", Environment.GetFolderPath(Environment.SpecialFolder.Windows))
    ' Relative to sCommonApplicationDataPath; the catalog that RRRDF_Utility builds.
    Public sGutenbergCatalogPath As String = "\RetroReader\Gutenberg\PGDB.pgd"
    Public sBookIconFullPath As String = System.IO.Path.Combine(System.IO.Path.Combine(sAppPath, "bin"), "RetroReaderLibrary.ico")
#End Region

#Region "Start and registration"
    Public flOK2Start As Boolean
    Public blnForceRegister As Boolean
    Public blnSharewareOnly As Boolean
    Public DemoRunKount As Short
    Public MagicIndex As Short
    Public strUserName As String = ""
    Public strSerialNumber As String = ""
    Public strTempManager As String = ""
    Public strTempHackThisJerkwater As String = ""
    Public strLastFilePath As String = ""
    Public blnByCommandSwitch As Boolean
    Public strCmdSwtch As String = ""
    Public strCmdSwtchTpe As String = ""
#End Region

#Region "The library"
    ' Built by OpenDorberexLibrary from strLibraryPath; it ends with ";" so "Mode=..." can follow.
    Public strDorberexConnectionString As String = ""
    Public strLibraryPath As String = ""
    Public strProposedLibraryPath As String = ""
    Public cnDorberexLibrary As ADODB.Connection
    Public rsDorberexLibrary As ADODB.Recordset
    ''' <summary>
    ''' The speaking viewer reads a read-only Clone with the same Filter, and StartReading restores
    ''' this recordset's Bookmark after cloning, so its cursor stays put.
    ''' </summary>
    Public rsDorberexBook As ADODB.Recordset
    ''' <summary>
    ''' Filled with CHAPSTBL rows for lngCurrentBook_IDAmongViewers, ordered by PageNum;
    ''' myInitialize walks it once and rewinds it only when it has rows.
    ''' </summary>
    Public rsChapters As ADODB.Recordset
    Public rsLocationOfText As ADODB.Recordset
    Public rsLines As ADODB.Recordset
    Public cnLines As ADODB.Connection
    Public rsResultSet As ADODB.Recordset
    Public cnResultSetConnection As ADODB.Connection
    Public rsDorberexCategories As ADODB.Recordset
    Public cnDorberexCategories As ADODB.Connection
    Public rsGutenbergCatalog As ADODB.Recordset
    Public cnGutenbergCatalog As ADODB.Connection
    Public SQLDorberexLibrary As String = ""
    Public SQLDorberexBook As String = ""
    Public lngCurrentBookID As Integer
    Public lngCurrentBook_IDAmongViewers As Integer
    ' 1 (General) until a category is picked: the library window lists every book.
    Public lngCurrentCategory As Integer = 1
    Public strCurrentAuthor As String = ""
    ''' <summary>
    ''' Text1 click offsets are measured past the centered form of this title plus two newlines, so
    ''' a different title shifts nStartHere.
    ''' </summary>
    Public strCurrentBookTitle As String = ""
    Public strCurrentBookAuthor As String = ""
    Public lngPseudoAutoNumber As Integer
    Public myRRGPSettings As RRGPSettings
#End Region

#Region "Window state"
    Public blnContinue As Boolean
    ''' <summary>
    ''' False makes myInitialize center the viewer on the primary screen; True restores the saved
    ''' position through FormPosRestore.
    ''' </summary>
    Public blnMyPos As Boolean
    Public blnUpdatingPreview As Boolean
    Public blnHelpOpen As Boolean
    Public flMinimizeReason As Short
    Public flViewer_Min As Boolean
    ''' <summary>
    ''' While True, myInitialize skips the agent and page setup, clears it and only reloads the
    ''' chapter list.
    ''' </summary>
    Public flSpeakingViewer_Min As Boolean
    Public flCreating_Min As Boolean
    Public nFormerIndex As Short
    Public tmpCallingChapterForm As String = ""
    Public tmpProposedMarkOrChapterName As String = ""
    Public strToSearchFor As String = ""
    Public blnWordAvailable As Boolean = WordIsAvailable()
    Public blnPrintComment As Boolean
    Public WordGlobal_definst As New Microsoft.Office.Interop.Word.Global
#End Region

#Region "Making a book"
    Public strInputFilePath As String
    Public strBuffer As String = ""
    Public strEOLChars As String = ""
    Public intEOLCharsLen As Short
    Public lngCurrentLine As Integer
    Public blnMaintainFormatting As Boolean
    Public blnCanMaintainFormatting As Boolean
    Public blnFixCapitalization As Boolean
    Public blnDeBiblify As Boolean
    Public blnDoubleLineBreaks As Boolean
    Public blnRemoveAllUnderscores As Boolean
    Public blnRemoveStarLines As Boolean
    Public blnTranslateChaptering As Boolean
    Public blnRecreating As Boolean
    Public nRecreationId As Integer
    ' Characters that replaceThese takes out of names and search text.
    Public genreplaceChars() As Char = (vbTab & "/\:*?""<>|%#{}=`~;").ToCharArray()
#End Region

#Region "Pages and reading"
    ''' <summary>
    ''' The viewer maps sizes 7 to 10 onto nWidth and nLinesPerPage, so size 8 gives 64 characters
    ''' and 30 lines; any other size leaves both unchanged.
    ''' </summary>
    Public nFontSize As Short
    Public nWidth As Short
    Public nLinesPerPage As Short
    ''' <summary>
    ''' Pages count from 0 and ADO positions from 1, so the viewer stores AbsolutePosition - 1 here;
    ''' even values are left pages and odd values right pages.
    ''' </summary>
    Public nCurrentPage As Short
    ''' <summary>
    ''' With chapters starting on pages 0, 12 and 30 this holds 0, 12, 30, 0: one slot past the
    ''' chapter count, with the last slot left 0.
    ''' </summary>
    Public arnCompareTo() As Short
    Public XKount As Short
    ''' <summary>
    ''' The page-jump timer shows nSecondsDown * 4 * nSecondsDirection + nSecondsDownStartPage, so
    ''' direction 1 from page 10 reads 18 on the second tick.
    ''' </summary>
    Public nSecondsDown As Short
    Public nSecondsDirection As Short
    Public nSecondsDownStartPage As Short
    Public blnTriggerLastPage As Boolean
    Public blnRedLastPage As Boolean
    Public blnAlreadySaidHello As Boolean
    ''' <summary>
    ''' Pause, stop and closing the viewer set it True; starting to read clears it.
    ''' </summary>
    Public mblnCancel As Boolean
    Public strPitchParam As String = ""
    Public strSpeedParam As String = ""
    Public strPauseParam As String = ""
    ''' <summary>
    ''' InstateAgent calls GetScreenPositions before its first MoveTo with these; the voice commands
    ''' pair them, so lower right is RightX with BottomY.
    ''' </summary>
    Public AgentCharCenterX As Short
    Public AgentCharCenterY As Short
    Public AgentCharRightX As Short
    Public AgentCharLeftX As Short
    Public AgentCharTopY As Short
    Public AgentCharBottomY As Short
#End Region

#Region "Audio books"
    Public lngWaveBookID As Integer
    Public SQLWaveDorberexBook As String = ""
    Public nCDCount As Short
    Public nDriveIndexToSaveAudioTo As Short
    Public strDriveToSaveAudioTo As String = ""
    Public FreeSpaceAvailable() As DriveFreeSpace
    Public CSIDLs() As CSIDLEntry
#End Region

#Region "User settings, loaded by LoadPulledSettings"
    ' Flags are the strings "True"/"False", as the forms compare them; SingleClickPageTurning is
    ' a Boolean.
    Public pulledFontSize As String = "8"
    Public pulledComment As String = ""
    ''' <summary>
    ''' When "True", StartReading minimizes the viewer, StopReading restores it, and the character
    ''' is placed at the screen center instead of the lower right.
    ''' </summary>
    Public pulledMinimizeWhenReading As String = "False"
    ''' <summary>
    ''' When True, one click on a text box turns the page and the double-click handlers return at
    ''' once.
    ''' </summary>
    Public pulledSingleClickPageTurning As Boolean = False
    ''' <summary>
    ''' The value "False" parks the character at -800,-800, off screen but still speaking.
    ''' </summary>
    Public pulledShowAgentCharacter As String = "True"
    Public pulledScreenSizeAtStartup As String = ""
    ''' <summary>
    ''' When "True", a bookmark is saved before another book is opened and when the viewer closes.
    ''' </summary>
    Public pulledAutoBookmark As String = "True"
    Public pulledAIFirstName As String = "Reader"
    Public pulledTTSType As String = "Sapi"
    ''' <summary>
    ''' InstateAgent compares this case-sensitively with "small", "normal" and "large", so "Normal"
    ''' keeps the character file's own size.
    ''' </summary>
    Public pulledAgentScale As String = "normal"
    ''' <summary>
    ''' Passed as text into the speech tags, so these defaults give \Spd=150\ and \Pit=100\.
    ''' </summary>
    Public pulledAgentSpeed As String = "150"
    Public pulledAgentPitch As String = "100"
    ''' <summary>
    ''' If the character cannot take this voice, MSAgent_Show falls back to a fixed TTS mode and
    ''' carries on.
    ''' </summary>
    Public pulledAgentVoice As String = "{CA141FD0-AC7F-11D1-97A3-006008273000}"
    Public pulledLastBookViewed As String = ""
    ''' <summary>
    ''' Read with Color.FromName for the bookmark marker; an unknown name gives a color with all
    ''' four components 0, not an error.
    ''' </summary>
    Public pulledBookmark_Color As String = "Red"
    Public pulledMobilePageWidth As String = "240"
    Public pulledMobilePageHeight As String = "320"
    Public pulledMobileFontface As String = "DejaVu Sans"
    Public pulledMobileFontSize As String = "10"
    Public pulledMobileBG_Color As String = "White"
    Public pulledMobileFG_Color As String = "Black"
    Public pulledMobileMaintainLineBreaks As String = "False"
    Public pulledMobileFontFileAndPath As String = "/usr/share/fonts/truetype/dejavu/DejaVuSans.ttf"
    Public pulledSapiVoice As String = ""
    Public pulledSapiRate As String = ""
    Public pulledSapiVolume As String = ""
    Public pulledSapiFormat As String = "SAFT22kHz16BitMono"
    Public pulledSapiAudioOutput As String = ""
    Public pulledSapiHighlightWordsPreference As String = "True"
    Public pulledShowComment As String = "True"
    Public pulledShowRightPanel As String = "True"
    Public pulledShowPreviewDuringClick As String = "False"
    Public pulledLastTextExportLocation As String = ""
    Public pulledUseDefPreviewPic As String = "True"
    Public pulledPreviewPicPath As String = ""
    Public pulledUseDefCommentPic As String = "True"
    Public pulledCommentPicPath As String = ""
    Public pulledUseDefCategoriesPic As String = "True"
    Public pulledCategoriesPicPath As String = ""
#End Region

End Module
