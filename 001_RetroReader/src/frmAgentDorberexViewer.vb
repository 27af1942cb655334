' Declares the designer half of a Windows Forms viewer form: the menu items, tray icon and context
' menu, picture boxes and panel that InitializeComponent builds, plus instance state used by the
' rest of the class. Field initializers run before the constructor body, so icon1 is loaded from
' the path in DorberexGlobals before InitializeComponent creates any control. Dispose handles
' teardown: on an explicit dispose it runs Form_Terminate_renamed at most once, releases the
' designer container, and then hands off to the base form. With Option Strict Off, late-bound
' calls and implicit narrowing conversions compile in this class.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports ADODB
Imports AgentObjects
Imports Microsoft.VisualBasic.FileIO

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmAgentDorberexViewer
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Public ToolTip1 As System.Windows.Forms.ToolTip

    ''' <summary>
    ''' WithEvents lets methods elsewhere in the partial class attach to these menu items' events
    ''' with Handles clauses; assigning a new object to a field moves those handlers to it.
    ''' </summary>
    Public WithEvents mnuImportText As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuOpenBook As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuPrint As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuClose As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuHyphen1 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuExit As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuFileMenu As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuLibrary As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuMinimize As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuhyphen96 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuUIpageturn As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuView As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuStartStopReading As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuReadFromCursor As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuReadSelection As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuPauseReading As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuDisableSpeech As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuSpeech As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuBookmark As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuNextChapter As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuPreviousChapter As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuHyphen74 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuManageChapters As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuChapters As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuGoToPage As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuFindinText As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuFindNext As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuLocateMenu As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuHelpForm As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenu
    Friend WithEvents TrayRestore As System.Windows.Forms.MenuItem
    Friend WithEvents TrayAbout As System.Windows.Forms.MenuItem
    Friend WithEvents TrayExit As System.Windows.Forms.MenuItem
    Friend WithEvents NotifyIcon1 As System.Windows.Forms.NotifyIcon
    Friend WithEvents mnuPagePosition As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lnBookmark As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox8 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox7 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents pnlVCRControls As System.Windows.Forms.Panel
    Friend WithEvents mnuOriginalText As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator

    Dim AgentChar As IAgentCtlCharacterEx

    Private mblnAgentAlwaysAppearsFast As Boolean
    Private mintAgentListen As Short

    ''' <summary>
    ''' The Icon is created with each form instance, ahead of InitializeComponent; if the file at
    ''' that path cannot be read, the constructor throws and no form is created.
    ''' </summary>
    Dim icon1 As Icon = New Icon(DorberexGlobals.sBookIconFullPath)

    Dim dPauseRange As Double
    Public dSpeedRange As Double
    Private nPauseModKounter As Short

    ''' <summary>
    ''' Short fields hold values from -32768 to 32767; an implicit conversion from a larger value
    ''' raises OverflowException unless integer overflow checks are turned off for the project.
    ''' </summary>
    Public nRollingInc As Short
    Public nRollingSpeed As Short
    Public nRollingPitch As Short

    Public strTempPage As String

    'variable to know which box is which
    Public tbWhichBox As System.Windows.Forms.TextBox

    Public nStartHere As Short

    Public blnWasPaused As Boolean

    'holder variable for last VoLines paragraph index
    Public nParaRemainderIndex As Short 'var to hold the paragraph count from the last VoLine held in case of pause
    'holder variable for last VoLines page index
    Public nPageRemainderIndex As Short 'var to hold the page index (in paragraph terms from the last VoLine held in case of pause

    Public rsReaderDB As ADODB.Recordset
    Public nPageToRead As Short
    Private strTempSpeechToOutput As String 'used in subDoPageSpeech

    ''' <summary>
    ''' Records that Form_Terminate_renamed has already run, so a repeated Dispose call does not run
    ''' it a second time.
    ''' </summary>
    Private blnTerminated As Boolean

    ''' <summary>
    ''' The constructor only calls InitializeComponent; until that returns, the control fields are
    ''' Nothing and no Handles-bound event handlers are attached.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        ' Only an explicit dispose (Disposing True) runs the termination routine and frees
        ' components; on the finalizer path (False) both are skipped and only the base form's
        ' Dispose runs.
        If Disposing Then
            If blnTerminated = False Then
                Form_Terminate_renamed()
                ' The flag is set only after Form_Terminate_renamed returns, so if that call
                ' throws, the flag stays False, components is left undisposed, and a later Dispose
                ' tries the routine again.
                blnTerminated = True
            End If
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

End Class
