<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDorberexViewer
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        icon1 = New System.Drawing.Icon(sBookIconFullPath)
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub
    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents mnuImportText As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuOpenBook As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuPrint As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuClose As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuHyphen1 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuExit As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuFileMenu As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuLibrary As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuMinimize As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuHyphen95 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuUIpageturn As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuView As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuSpeechEnabler As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuBookmark As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuNextChapter As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuPreviousChapter As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuHyphen72 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuManageChapters As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuChapters As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuGoToPage As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuFindinText As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuFindNext As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuhyphen626 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuLocateInLibrary As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuLocateMenu As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuHelpForm As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuAbout As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuMore As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
    Public WithEvents timerSecondsDown As System.Windows.Forms.Timer
    Public WithEvents _cmdAssignSearchText_1 As System.Windows.Forms.Button
    Public WithEvents _cmdAssignSearchText_0 As System.Windows.Forms.Button
    Public WithEvents tbToSearchFor As System.Windows.Forms.TextBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents fraToSearchFor As System.Windows.Forms.GroupBox
    Public WithEvents _cmdNav_5 As System.Windows.Forms.Button
    Public WithEvents _cmdNav_4 As System.Windows.Forms.Button
    Public WithEvents _cmdNav_3 As System.Windows.Forms.Button
    Public WithEvents _cmdNav_2 As System.Windows.Forms.Button
    Public WithEvents _cmdNav_1 As System.Windows.Forms.Button
    Public WithEvents _cmdNav_0 As System.Windows.Forms.Button
    Public WithEvents Text2 As System.Windows.Forms.TextBox
    Public WithEvents Text1 As System.Windows.Forms.TextBox
    Public WithEvents cmdDummie As System.Windows.Forms.Button
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDorberexViewer))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me._cmdNav_5 = New System.Windows.Forms.Button()
        Me._cmdNav_4 = New System.Windows.Forms.Button()
        Me._cmdNav_3 = New System.Windows.Forms.Button()
        Me._cmdNav_2 = New System.Windows.Forms.Button()
        Me._cmdNav_1 = New System.Windows.Forms.Button()
        Me._cmdNav_0 = New System.Windows.Forms.Button()
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.mnuFileMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOriginalText = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuImportText = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOpenBook = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHyphen1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuClose = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLibrary = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuView = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMinimize = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHyphen95 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuUIpageturn = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuSpeechEnabler = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBookmark = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuChapters = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuNextChapter = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPreviousChapter = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHyphen72 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuManageChapters = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLocateMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuGoToPage = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFindinText = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFindNext = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuhyphen626 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuLocateInLibrary = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMore = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelpForm = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAbout = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPagePosition = New System.Windows.Forms.ToolStripMenuItem()
        Me.timerSecondsDown = New System.Windows.Forms.Timer(Me.components)
        Me.fraToSearchFor = New System.Windows.Forms.GroupBox()
        Me._cmdAssignSearchText_1 = New System.Windows.Forms.Button()
        Me._cmdAssignSearchText_0 = New System.Windows.Forms.Button()
        Me.tbToSearchFor = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Text2 = New System.Windows.Forms.TextBox()
        Me.Text1 = New System.Windows.Forms.TextBox()
        Me.cmdDummie = New System.Windows.Forms.Button()
        Me.tbFocus = New System.Windows.Forms.TextBox()
        Me.ContextMenu1 = New System.Windows.Forms.ContextMenu()
        Me.TrayRestore = New System.Windows.Forms.MenuItem()
        Me.TrayAbout = New System.Windows.Forms.MenuItem()
        Me.TrayExit = New System.Windows.Forms.MenuItem()
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.lnBookmark = New System.Windows.Forms.PictureBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.PictureBox6 = New System.Windows.Forms.PictureBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.PictureBox8 = New System.Windows.Forms.PictureBox()
        Me.PictureBox7 = New System.Windows.Forms.PictureBox()
        Me.PictureBox9 = New System.Windows.Forms.PictureBox()
        Me.PictureBox10 = New System.Windows.Forms.PictureBox()
        Me.MainMenu1.SuspendLayout()
        Me.fraToSearchFor.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lnBookmark, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel4.SuspendLayout()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_cmdNav_5
        '
        Me._cmdNav_5.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me._cmdNav_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdNav_5.FlatAppearance.BorderColor = System.Drawing.SystemColors.InactiveCaptionText
        Me._cmdNav_5.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._cmdNav_5.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.InactiveCaption
        Me._cmdNav_5.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me._cmdNav_5.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdNav_5.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me._cmdNav_5.Image = CType(resources.GetObject("_cmdNav_5.Image"), System.Drawing.Image)
        Me._cmdNav_5.Location = New System.Drawing.Point(525, 555)
        Me._cmdNav_5.Name = "_cmdNav_5"
        Me._cmdNav_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdNav_5.Size = New System.Drawing.Size(65, 22)
        Me._cmdNav_5.TabIndex = 8
        Me._cmdNav_5.Text = ">|"
        Me.ToolTip1.SetToolTip(Me._cmdNav_5, "Move to end of book")
        Me._cmdNav_5.UseVisualStyleBackColor = False
        '
        '_cmdNav_4
        '
        Me._cmdNav_4.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me._cmdNav_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdNav_4.FlatAppearance.BorderColor = System.Drawing.SystemColors.InactiveCaptionText
        Me._cmdNav_4.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._cmdNav_4.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.InactiveCaption
        Me._cmdNav_4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me._cmdNav_4.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdNav_4.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me._cmdNav_4.Image = CType(resources.GetObject("_cmdNav_4.Image"), System.Drawing.Image)
        Me._cmdNav_4.Location = New System.Drawing.Point(460, 555)
        Me._cmdNav_4.Name = "_cmdNav_4"
        Me._cmdNav_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdNav_4.Size = New System.Drawing.Size(65, 22)
        Me._cmdNav_4.TabIndex = 7
        Me._cmdNav_4.Text = ">>"
        Me.ToolTip1.SetToolTip(Me._cmdNav_4, "Move a few pages forward")
        Me._cmdNav_4.UseVisualStyleBackColor = False
        '
        '_cmdNav_3
        '
        Me._cmdNav_3.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me._cmdNav_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdNav_3.FlatAppearance.BorderColor = System.Drawing.SystemColors.InactiveCaptionText
        Me._cmdNav_3.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._cmdNav_3.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.InactiveCaption
        Me._cmdNav_3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me._cmdNav_3.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdNav_3.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me._cmdNav_3.Image = CType(resources.GetObject("_cmdNav_3.Image"), System.Drawing.Image)
        Me._cmdNav_3.Location = New System.Drawing.Point(395, 555)
        Me._cmdNav_3.Name = "_cmdNav_3"
        Me._cmdNav_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdNav_3.Size = New System.Drawing.Size(65, 22)
        Me._cmdNav_3.TabIndex = 6
        Me._cmdNav_3.Text = ">"
        Me.ToolTip1.SetToolTip(Me._cmdNav_3, "Move to next page")
        Me._cmdNav_3.UseVisualStyleBackColor = False
        '
        '_cmdNav_2
        '
        Me._cmdNav_2.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me._cmdNav_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdNav_2.FlatAppearance.BorderColor = System.Drawing.SystemColors.InactiveCaptionText
        Me._cmdNav_2.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._cmdNav_2.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.InactiveCaption
        Me._cmdNav_2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me._cmdNav_2.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdNav_2.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me._cmdNav_2.Image = CType(resources.GetObject("_cmdNav_2.Image"), System.Drawing.Image)
        Me._cmdNav_2.Location = New System.Drawing.Point(330, 555)
        Me._cmdNav_2.Name = "_cmdNav_2"
        Me._cmdNav_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdNav_2.Size = New System.Drawing.Size(65, 22)
        Me._cmdNav_2.TabIndex = 5
        Me._cmdNav_2.Text = "<"
        Me.ToolTip1.SetToolTip(Me._cmdNav_2, "Move to previous page")
        Me._cmdNav_2.UseVisualStyleBackColor = False
        '
        '_cmdNav_1
        '
        Me._cmdNav_1.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me._cmdNav_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdNav_1.FlatAppearance.BorderColor = System.Drawing.SystemColors.InactiveCaptionText
        Me._cmdNav_1.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._cmdNav_1.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.InactiveCaption
        Me._cmdNav_1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me._cmdNav_1.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdNav_1.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me._cmdNav_1.Location = New System.Drawing.Point(265, 555)
        Me._cmdNav_1.Name = "_cmdNav_1"
        Me._cmdNav_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdNav_1.Size = New System.Drawing.Size(65, 22)
        Me._cmdNav_1.TabIndex = 4
        Me._cmdNav_1.Text = "<<"
        Me.ToolTip1.SetToolTip(Me._cmdNav_1, "Move a few pages back")
        Me._cmdNav_1.UseVisualStyleBackColor = False
        '
        '_cmdNav_0
        '
        Me._cmdNav_0.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me._cmdNav_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdNav_0.FlatAppearance.BorderColor = System.Drawing.SystemColors.InactiveCaptionText
        Me._cmdNav_0.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._cmdNav_0.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.InactiveCaption
        Me._cmdNav_0.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me._cmdNav_0.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdNav_0.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me._cmdNav_0.Location = New System.Drawing.Point(200, 555)
        Me._cmdNav_0.Name = "_cmdNav_0"
        Me._cmdNav_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdNav_0.Size = New System.Drawing.Size(65, 22)
        Me._cmdNav_0.TabIndex = 3
        Me._cmdNav_0.Text = "|<"
        Me.ToolTip1.SetToolTip(Me._cmdNav_0, "Move to beginning of book")
        Me._cmdNav_0.UseVisualStyleBackColor = False
        '
        'MainMenu1
        '
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFileMenu, Me.mnuLibrary, Me.mnuView, Me.mnuSpeechEnabler, Me.mnuBookmark, Me.mnuChapters, Me.mnuLocateMenu, Me.mnuMore, Me.mnuPagePosition})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(794, 24)
        Me.MainMenu1.TabIndex = 20
        '
        'mnuFileMenu
        '
        Me.mnuFileMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuOriginalText, Me.mnuPrint, Me.ToolStripSeparator2, Me.mnuImportText, Me.mnuOpenBook, Me.mnuHyphen1, Me.mnuClose, Me.mnuExit})
        Me.mnuFileMenu.Name = "mnuFileMenu"
        Me.mnuFileMenu.Size = New System.Drawing.Size(42, 20)
        Me.mnuFileMenu.Text = "&Book"
        '
        'mnuOriginalText
        '
        Me.mnuOriginalText.Name = "mnuOriginalText"
        Me.mnuOriginalText.Size = New System.Drawing.Size(215, 22)
        Me.mnuOriginalText.Text = "Edit original source text file"
        '
        'mnuPrint
        '
        Me.mnuPrint.Name = "mnuPrint"
        Me.mnuPrint.Size = New System.Drawing.Size(215, 22)
        Me.mnuPrint.Text = "&Print as Book for binding"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(212, 6)
        '
        'mnuImportText
        '
        Me.mnuImportText.Name = "mnuImportText"
        Me.mnuImportText.Size = New System.Drawing.Size(215, 22)
        Me.mnuImportText.Text = "Create a &new book"
        '
        'mnuOpenBook
        '
        Me.mnuOpenBook.Name = "mnuOpenBook"
        Me.mnuOpenBook.Size = New System.Drawing.Size(215, 22)
        Me.mnuOpenBook.Text = "Open a  &Book from Library"
        '
        'mnuHyphen1
        '
        Me.mnuHyphen1.Name = "mnuHyphen1"
        Me.mnuHyphen1.Size = New System.Drawing.Size(212, 6)
        '
        'mnuClose
        '
        Me.mnuClose.Name = "mnuClose"
        Me.mnuClose.Size = New System.Drawing.Size(215, 22)
        Me.mnuClose.Text = "&Close Book"
        '
        'mnuExit
        '
        Me.mnuExit.Name = "mnuExit"
        Me.mnuExit.Size = New System.Drawing.Size(215, 22)
        Me.mnuExit.Text = "E&xit Program"
        '
        'mnuLibrary
        '
        Me.mnuLibrary.Name = "mnuLibrary"
        Me.mnuLibrary.Size = New System.Drawing.Size(52, 20)
        Me.mnuLibrary.Text = "&Library"
        '
        'mnuView
        '
        Me.mnuView.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuMinimize, Me.mnuHyphen95, Me.mnuUIpageturn, Me.ToolStripSeparator1})
        Me.mnuView.Name = "mnuView"
        Me.mnuView.Size = New System.Drawing.Size(41, 20)
        Me.mnuView.Text = "&View"
        '
        'mnuMinimize
        '
        Me.mnuMinimize.Name = "mnuMinimize"
        Me.mnuMinimize.ShortcutKeys = System.Windows.Forms.Keys.F12
        Me.mnuMinimize.Size = New System.Drawing.Size(199, 22)
        Me.mnuMinimize.Text = "&Minimize"
        '
        'mnuHyphen95
        '
        Me.mnuHyphen95.Name = "mnuHyphen95"
        Me.mnuHyphen95.Size = New System.Drawing.Size(196, 6)
        '
        'mnuUIpageturn
        '
        Me.mnuUIpageturn.Name = "mnuUIpageturn"
        Me.mnuUIpageturn.Size = New System.Drawing.Size(199, 22)
        Me.mnuUIpageturn.Text = "Single click page turning"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(196, 6)
        '
        'mnuSpeechEnabler
        '
        Me.mnuSpeechEnabler.Name = "mnuSpeechEnabler"
        Me.mnuSpeechEnabler.Size = New System.Drawing.Size(89, 20)
        Me.mnuSpeechEnabler.Text = "Enable Speech"
        '
        'mnuBookmark
        '
        Me.mnuBookmark.Name = "mnuBookmark"
        Me.mnuBookmark.Size = New System.Drawing.Size(65, 20)
        Me.mnuBookmark.Text = "Book&mark"
        '
        'mnuChapters
        '
        Me.mnuChapters.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuNextChapter, Me.mnuPreviousChapter, Me.mnuHyphen72, Me.mnuManageChapters})
        Me.mnuChapters.Name = "mnuChapters"
        Me.mnuChapters.Size = New System.Drawing.Size(63, 20)
        Me.mnuChapters.Text = "Chapters"
        '
        'mnuNextChapter
        '
        Me.mnuNextChapter.Name = "mnuNextChapter"
        Me.mnuNextChapter.Size = New System.Drawing.Size(170, 22)
        Me.mnuNextChapter.Text = "Go to Next"
        '
        'mnuPreviousChapter
        '
        Me.mnuPreviousChapter.Name = "mnuPreviousChapter"
        Me.mnuPreviousChapter.Size = New System.Drawing.Size(170, 22)
        Me.mnuPreviousChapter.Text = "Go to Previous"
        '
        'mnuHyphen72
        '
        Me.mnuHyphen72.Name = "mnuHyphen72"
        Me.mnuHyphen72.Size = New System.Drawing.Size(167, 6)
        '
        'mnuManageChapters
        '
        Me.mnuManageChapters.Name = "mnuManageChapters"
        Me.mnuManageChapters.Size = New System.Drawing.Size(170, 22)
        Me.mnuManageChapters.Text = "Manage Chapters"
        '
        'mnuLocateMenu
        '
        Me.mnuLocateMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuGoToPage, Me.mnuFindinText, Me.mnuFindNext, Me.mnuhyphen626, Me.mnuLocateInLibrary})
        Me.mnuLocateMenu.Name = "mnuLocateMenu"
        Me.mnuLocateMenu.Size = New System.Drawing.Size(51, 20)
        Me.mnuLocateMenu.Text = "Loc&ate"
        '
        'mnuGoToPage
        '
        Me.mnuGoToPage.Name = "mnuGoToPage"
        Me.mnuGoToPage.ShortcutKeys = System.Windows.Forms.Keys.F8
        Me.mnuGoToPage.Size = New System.Drawing.Size(164, 22)
        Me.mnuGoToPage.Text = "&Go to page"
        '
        'mnuFindinText
        '
        Me.mnuFindinText.Name = "mnuFindinText"
        Me.mnuFindinText.ShortcutKeys = System.Windows.Forms.Keys.F2
        Me.mnuFindinText.Size = New System.Drawing.Size(164, 22)
        Me.mnuFindinText.Text = "&Find in Text"
        '
        'mnuFindNext
        '
        Me.mnuFindNext.Name = "mnuFindNext"
        Me.mnuFindNext.ShortcutKeys = System.Windows.Forms.Keys.F3
        Me.mnuFindNext.Size = New System.Drawing.Size(164, 22)
        Me.mnuFindNext.Text = "Find &Next"
        '
        'mnuhyphen626
        '
        Me.mnuhyphen626.Name = "mnuhyphen626"
        Me.mnuhyphen626.Size = New System.Drawing.Size(161, 6)
        '
        'mnuLocateInLibrary
        '
        Me.mnuLocateInLibrary.Name = "mnuLocateInLibrary"
        Me.mnuLocateInLibrary.Size = New System.Drawing.Size(164, 22)
        Me.mnuLocateInLibrary.Text = "Locate in Library"
        '
        'mnuMore
        '
        Me.mnuMore.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHelpForm, Me.mnuAbout})
        Me.mnuMore.Name = "mnuMore"
        Me.mnuMore.Size = New System.Drawing.Size(43, 20)
        Me.mnuMore.Text = "More"
        '
        'mnuHelpForm
        '
        Me.mnuHelpForm.Name = "mnuHelpForm"
        Me.mnuHelpForm.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.mnuHelpForm.Size = New System.Drawing.Size(144, 22)
        Me.mnuHelpForm.Text = "Help File"
        '
        'mnuAbout
        '
        Me.mnuAbout.Name = "mnuAbout"
        Me.mnuAbout.Size = New System.Drawing.Size(144, 22)
        Me.mnuAbout.Text = "About"
        '
        'mnuPagePosition
        '
        Me.mnuPagePosition.Enabled = False
        Me.mnuPagePosition.Name = "mnuPagePosition"
        Me.mnuPagePosition.Size = New System.Drawing.Size(86, 20)
        Me.mnuPagePosition.Text = "page 1 of 500"
        '
        'timerSecondsDown
        '
        Me.timerSecondsDown.Interval = 1000
        '
        'fraToSearchFor
        '
        Me.fraToSearchFor.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.fraToSearchFor.Controls.Add(Me._cmdAssignSearchText_1)
        Me.fraToSearchFor.Controls.Add(Me._cmdAssignSearchText_0)
        Me.fraToSearchFor.Controls.Add(Me.tbToSearchFor)
        Me.fraToSearchFor.Controls.Add(Me.Label1)
        Me.fraToSearchFor.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraToSearchFor.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.fraToSearchFor.Location = New System.Drawing.Point(144, 184)
        Me.fraToSearchFor.Name = "fraToSearchFor"
        Me.fraToSearchFor.Padding = New System.Windows.Forms.Padding(0)
        Me.fraToSearchFor.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraToSearchFor.Size = New System.Drawing.Size(513, 145)
        Me.fraToSearchFor.TabIndex = 9
        Me.fraToSearchFor.TabStop = False
        Me.fraToSearchFor.Text = "Find Text in this book"
        Me.fraToSearchFor.Visible = False
        '
        '_cmdAssignSearchText_1
        '
        Me._cmdAssignSearchText_1.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me._cmdAssignSearchText_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdAssignSearchText_1.FlatAppearance.BorderColor = System.Drawing.SystemColors.InactiveCaptionText
        Me._cmdAssignSearchText_1.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._cmdAssignSearchText_1.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.InactiveCaption
        Me._cmdAssignSearchText_1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdAssignSearchText_1.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me._cmdAssignSearchText_1.Location = New System.Drawing.Point(264, 88)
        Me._cmdAssignSearchText_1.Name = "_cmdAssignSearchText_1"
        Me._cmdAssignSearchText_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdAssignSearchText_1.Size = New System.Drawing.Size(113, 33)
        Me._cmdAssignSearchText_1.TabIndex = 12
        Me._cmdAssignSearchText_1.Text = "Cancel"
        Me._cmdAssignSearchText_1.UseVisualStyleBackColor = False
        '
        '_cmdAssignSearchText_0
        '
        Me._cmdAssignSearchText_0.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me._cmdAssignSearchText_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdAssignSearchText_0.FlatAppearance.BorderColor = System.Drawing.SystemColors.InactiveCaptionText
        Me._cmdAssignSearchText_0.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._cmdAssignSearchText_0.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.InactiveCaption
        Me._cmdAssignSearchText_0.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdAssignSearchText_0.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me._cmdAssignSearchText_0.Location = New System.Drawing.Point(128, 88)
        Me._cmdAssignSearchText_0.Name = "_cmdAssignSearchText_0"
        Me._cmdAssignSearchText_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdAssignSearchText_0.Size = New System.Drawing.Size(113, 33)
        Me._cmdAssignSearchText_0.TabIndex = 11
        Me._cmdAssignSearchText_0.Text = "Okay"
        Me._cmdAssignSearchText_0.UseVisualStyleBackColor = False
        '
        'tbToSearchFor
        '
        Me.tbToSearchFor.AcceptsReturn = True
        Me.tbToSearchFor.BackColor = System.Drawing.SystemColors.Window
        Me.tbToSearchFor.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.tbToSearchFor.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbToSearchFor.ForeColor = System.Drawing.SystemColors.WindowText
        Me.tbToSearchFor.Location = New System.Drawing.Point(80, 56)
        Me.tbToSearchFor.MaxLength = 0
        Me.tbToSearchFor.Name = "tbToSearchFor"
        Me.tbToSearchFor.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tbToSearchFor.Size = New System.Drawing.Size(353, 20)
        Me.tbToSearchFor.TabIndex = 10
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.Label1.Location = New System.Drawing.Point(80, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(145, 25)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "Text To Find"
        '
        'Text2
        '
        Me.Text2.AcceptsReturn = True
        Me.Text2.BackColor = System.Drawing.SystemColors.Window
        Me.Text2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Text2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text2.Font = New System.Drawing.Font("Arial Unicode MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text2.Location = New System.Drawing.Point(408, 32)
        Me.Text2.MaxLength = 0
        Me.Text2.Multiline = True
        Me.Text2.Name = "Text2"
        Me.Text2.ReadOnly = True
        Me.Text2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text2.Size = New System.Drawing.Size(377, 521)
        Me.Text2.TabIndex = 1
        Me.Text2.TabStop = False
        Me.Text2.Tag = "1"
        '
        'Text1
        '
        Me.Text1.AcceptsReturn = True
        Me.Text1.BackColor = System.Drawing.SystemColors.Window
        Me.Text1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Text1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text1.Font = New System.Drawing.Font("Arial Unicode MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text1.Location = New System.Drawing.Point(18, 32)
        Me.Text1.MaxLength = 0
        Me.Text1.Multiline = True
        Me.Text1.Name = "Text1"
        Me.Text1.ReadOnly = True
        Me.Text1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text1.Size = New System.Drawing.Size(373, 521)
        Me.Text1.TabIndex = 2
        Me.Text1.TabStop = False
        Me.Text1.Tag = "0"
        '
        'cmdDummie
        '
        Me.cmdDummie.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDummie.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDummie.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDummie.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDummie.Location = New System.Drawing.Point(216, 272)
        Me.cmdDummie.Name = "cmdDummie"
        Me.cmdDummie.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDummie.Size = New System.Drawing.Size(49, 17)
        Me.cmdDummie.TabIndex = 0
        Me.cmdDummie.Text = "Command1"
        Me.cmdDummie.UseVisualStyleBackColor = False
        '
        'tbFocus
        '
        Me.tbFocus.Location = New System.Drawing.Point(-100, 750)
        Me.tbFocus.Name = "tbFocus"
        Me.tbFocus.Size = New System.Drawing.Size(39, 20)
        Me.tbFocus.TabIndex = 21
        '
        'ContextMenu1
        '
        Me.ContextMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.TrayRestore, Me.TrayAbout, Me.TrayExit})
        '
        'TrayRestore
        '
        Me.TrayRestore.Index = 0
        Me.TrayRestore.Text = "Restore"
        '
        'TrayAbout
        '
        Me.TrayAbout.Index = 1
        Me.TrayAbout.Text = "About"
        '
        'TrayExit
        '
        Me.TrayExit.Index = 2
        Me.TrayExit.Text = "Exit"
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.Text = "NotifyIcon1"
        Me.NotifyIcon1.Visible = True
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.Window
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Controls.Add(Me.lnBookmark)
        Me.Panel1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Panel1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Panel1.Location = New System.Drawing.Point(366, 32)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Panel1.Size = New System.Drawing.Size(65, 521)
        Me.Panel1.TabIndex = 26
        Me.Panel1.Text = "Frame1"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Black
        Me.PictureBox1.Location = New System.Drawing.Point(27, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(1, 520)
        Me.PictureBox1.TabIndex = 28
        Me.PictureBox1.TabStop = False
        '
        'lnBookmark
        '
        Me.lnBookmark.BackColor = System.Drawing.Color.Green
        Me.lnBookmark.Location = New System.Drawing.Point(28, 0)
        Me.lnBookmark.Name = "lnBookmark"
        Me.lnBookmark.Size = New System.Drawing.Size(5, 503)
        Me.lnBookmark.TabIndex = 27
        Me.lnBookmark.TabStop = False
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.SystemColors.Window
        Me.Panel3.Controls.Add(Me.PictureBox4)
        Me.Panel3.Controls.Add(Me.PictureBox5)
        Me.Panel3.Controls.Add(Me.PictureBox6)
        Me.Panel3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Panel3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Panel3.Location = New System.Drawing.Point(5, 32)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Panel3.Size = New System.Drawing.Size(65, 521)
        Me.Panel3.TabIndex = 28
        Me.Panel3.Text = "Frame1"
        '
        'PictureBox4
        '
        Me.PictureBox4.BackColor = System.Drawing.Color.Black
        Me.PictureBox4.Location = New System.Drawing.Point(5, 0)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(1, 520)
        Me.PictureBox4.TabIndex = 31
        Me.PictureBox4.TabStop = False
        '
        'PictureBox5
        '
        Me.PictureBox5.BackColor = System.Drawing.Color.Black
        Me.PictureBox5.Location = New System.Drawing.Point(3, 0)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(1, 520)
        Me.PictureBox5.TabIndex = 30
        Me.PictureBox5.TabStop = False
        '
        'PictureBox6
        '
        Me.PictureBox6.BackColor = System.Drawing.Color.Black
        Me.PictureBox6.Location = New System.Drawing.Point(1, 0)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(1, 520)
        Me.PictureBox6.TabIndex = 29
        Me.PictureBox6.TabStop = False
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.SystemColors.Window
        Me.Panel4.Controls.Add(Me.PictureBox8)
        Me.Panel4.Controls.Add(Me.PictureBox7)
        Me.Panel4.Controls.Add(Me.PictureBox9)
        Me.Panel4.Controls.Add(Me.PictureBox10)
        Me.Panel4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Panel4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Panel4.Location = New System.Drawing.Point(725, 32)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Panel4.Size = New System.Drawing.Size(65, 521)
        Me.Panel4.TabIndex = 29
        Me.Panel4.Text = "Frame1"
        '
        'PictureBox8
        '
        Me.PictureBox8.BackColor = System.Drawing.Color.Black
        Me.PictureBox8.Location = New System.Drawing.Point(60, 0)
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.Size = New System.Drawing.Size(1, 520)
        Me.PictureBox8.TabIndex = 31
        Me.PictureBox8.TabStop = False
        '
        'PictureBox7
        '
        Me.PictureBox7.BackColor = System.Drawing.Color.Black
        Me.PictureBox7.Location = New System.Drawing.Point(62, 0)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(1, 520)
        Me.PictureBox7.TabIndex = 30
        Me.PictureBox7.TabStop = False
        '
        'PictureBox9
        '
        Me.PictureBox9.BackColor = System.Drawing.Color.Black
        Me.PictureBox9.Location = New System.Drawing.Point(64, 0)
        Me.PictureBox9.Name = "PictureBox9"
        Me.PictureBox9.Size = New System.Drawing.Size(1, 520)
        Me.PictureBox9.TabIndex = 29
        Me.PictureBox9.TabStop = False
        '
        'PictureBox10
        '
        Me.PictureBox10.BackColor = System.Drawing.Color.Black
        Me.PictureBox10.Location = New System.Drawing.Point(65, 0)
        Me.PictureBox10.Name = "PictureBox10"
        Me.PictureBox10.Size = New System.Drawing.Size(1, 520)
        Me.PictureBox10.TabIndex = 28
        Me.PictureBox10.TabStop = False
        '
        'frmDorberexViewer
        '
        Me.AcceptButton = Me._cmdAssignSearchText_0
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(794, 576)
        Me.Controls.Add(Me.tbFocus)
        Me.Controls.Add(Me.fraToSearchFor)
        Me.Controls.Add(Me._cmdNav_5)
        Me.Controls.Add(Me._cmdNav_4)
        Me.Controls.Add(Me._cmdNav_3)
        Me.Controls.Add(Me._cmdNav_2)
        Me.Controls.Add(Me._cmdNav_1)
        Me.Controls.Add(Me._cmdNav_0)
        Me.Controls.Add(Me.Text2)
        Me.Controls.Add(Me.Text1)
        Me.Controls.Add(Me.cmdDummie)
        Me.Controls.Add(Me.MainMenu1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel4)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(10, 21)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDorberexViewer"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Retro Reader Library"
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.fraToSearchFor.ResumeLayout(False)
        Me.fraToSearchFor.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lnBookmark, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel4.ResumeLayout(False)
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tbFocus As System.Windows.Forms.TextBox
    Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenu
    Friend WithEvents TrayRestore As System.Windows.Forms.MenuItem
    Friend WithEvents TrayAbout As System.Windows.Forms.MenuItem
    Friend WithEvents TrayExit As System.Windows.Forms.MenuItem
    Friend WithEvents NotifyIcon1 As System.Windows.Forms.NotifyIcon
    Friend WithEvents mnuPagePosition As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lnBookmark As System.Windows.Forms.PictureBox
    Public WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Public WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox8 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox7 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox9 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox10 As System.Windows.Forms.PictureBox
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuOriginalText As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
#End Region
End Class
