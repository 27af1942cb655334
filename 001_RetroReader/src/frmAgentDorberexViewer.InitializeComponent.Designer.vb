Partial Class frmAgentDorberexViewer
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAgentDorberexViewer))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdNav_RightWall = New System.Windows.Forms.Button
        Me.cmdNav_RightHop = New System.Windows.Forms.Button
        Me.cmdNav_Right = New System.Windows.Forms.Button
        Me.cmdNav_Left = New System.Windows.Forms.Button
        Me.cmdNav_LeftHop = New System.Windows.Forms.Button
        Me.cmdNav_LeftWall = New System.Windows.Forms.Button
        Me.SpeakBtn = New System.Windows.Forms.Button
        Me.PauseBtn = New System.Windows.Forms.Button
        Me.StopBtn = New System.Windows.Forms.Button
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip
        Me.mnuFileMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuOriginalText = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuPrint = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuImportText = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuOpenBook = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHyphen1 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuClose = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuExit = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuLibrary = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuView = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuMinimize = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuhyphen96 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuUIpageturn = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSpeech = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuStartStopReading = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuReadFromCursor = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuReadSelection = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuPauseReading = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuDisableSpeech = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuBookmark = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuChapters = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuNextChapter = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuPreviousChapter = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHyphen74 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuManageChapters = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuLocateMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuGoToPage = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFindinText = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFindNext = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuMore = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHelpForm = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAbout = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuPagePosition = New System.Windows.Forms.ToolStripMenuItem
        Me.timerSecondsDown = New System.Windows.Forms.Timer(Me.components)
        Me.fraToSearchFor = New System.Windows.Forms.GroupBox
        Me.cmdAssignSearchText_Cancel = New System.Windows.Forms.Button
        Me.cmdAssignSearchText_Okay = New System.Windows.Forms.Button
        Me.tbToSearchFor = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Text2 = New System.Windows.Forms.TextBox
        Me.Text1 = New System.Windows.Forms.TextBox
        Me.cmdDummie = New System.Windows.Forms.Button
        Me.lstbxRandomNums = New System.Windows.Forms.ListBox
        Me.timerBoring = New System.Windows.Forms.Timer(Me.components)
        Me.timerJumpAround = New System.Windows.Forms.Timer(Me.components)
        Me.ContextMenu1 = New System.Windows.Forms.ContextMenu
        Me.TrayRestore = New System.Windows.Forms.MenuItem
        Me.TrayAbout = New System.Windows.Forms.MenuItem
        Me.TrayExit = New System.Windows.Forms.MenuItem
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.lnBookmark = New System.Windows.Forms.PictureBox
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.PictureBox4 = New System.Windows.Forms.PictureBox
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.PictureBox8 = New System.Windows.Forms.PictureBox
        Me.PictureBox7 = New System.Windows.Forms.PictureBox
        Me.PictureBox6 = New System.Windows.Forms.PictureBox
        Me.PictureBox5 = New System.Windows.Forms.PictureBox
        Me.pnlVCRControls = New System.Windows.Forms.Panel
        Me.MainMenu1.SuspendLayout()
        Me.fraToSearchFor.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lnBookmark, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlVCRControls.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdNav_RightWall
        '
        Me.cmdNav_RightWall.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.cmdNav_RightWall.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdNav_RightWall.FlatAppearance.BorderColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.cmdNav_RightWall.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.cmdNav_RightWall.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.InactiveCaption
        Me.cmdNav_RightWall.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdNav_RightWall.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNav_RightWall.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.cmdNav_RightWall.Location = New System.Drawing.Point(525, 555)
        Me.cmdNav_RightWall.Name = "cmdNav_RightWall"
        Me.cmdNav_RightWall.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdNav_RightWall.Size = New System.Drawing.Size(65, 22)
        Me.cmdNav_RightWall.TabIndex = 8
        Me.cmdNav_RightWall.Text = ">|"
        Me.ToolTip1.SetToolTip(Me.cmdNav_RightWall, "Go to end of book - Shortcut key is 6")
        Me.cmdNav_RightWall.UseVisualStyleBackColor = False
        '
        'cmdNav_RightHop
        '
        Me.cmdNav_RightHop.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.cmdNav_RightHop.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdNav_RightHop.FlatAppearance.BorderColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.cmdNav_RightHop.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.cmdNav_RightHop.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.InactiveCaption
        Me.cmdNav_RightHop.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdNav_RightHop.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNav_RightHop.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.cmdNav_RightHop.Location = New System.Drawing.Point(460, 555)
        Me.cmdNav_RightHop.Name = "cmdNav_RightHop"
        Me.cmdNav_RightHop.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdNav_RightHop.Size = New System.Drawing.Size(65, 22)
        Me.cmdNav_RightHop.TabIndex = 7
        Me.cmdNav_RightHop.Text = ">>"
        Me.ToolTip1.SetToolTip(Me.cmdNav_RightHop, "Go a few pages forward in the book - Shortcut key is 5")
        Me.cmdNav_RightHop.UseVisualStyleBackColor = False
        '
        'cmdNav_Right
        '
        Me.cmdNav_Right.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.cmdNav_Right.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdNav_Right.FlatAppearance.BorderColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.cmdNav_Right.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.cmdNav_Right.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.InactiveCaption
        Me.cmdNav_Right.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdNav_Right.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNav_Right.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.cmdNav_Right.Location = New System.Drawing.Point(395, 555)
        Me.cmdNav_Right.Name = "cmdNav_Right"
        Me.cmdNav_Right.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdNav_Right.Size = New System.Drawing.Size(65, 22)
        Me.cmdNav_Right.TabIndex = 6
        Me.cmdNav_Right.Text = ">"
        Me.ToolTip1.SetToolTip(Me.cmdNav_Right, "Go to the next page of the book - Shortcut key is 4")
        Me.cmdNav_Right.UseVisualStyleBackColor = False
        '
        'cmdNav_Left
        '
        Me.cmdNav_Left.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.cmdNav_Left.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdNav_Left.FlatAppearance.BorderColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.cmdNav_Left.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.cmdNav_Left.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.InactiveCaption
        Me.cmdNav_Left.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdNav_Left.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNav_Left.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.cmdNav_Left.Location = New System.Drawing.Point(330, 555)
        Me.cmdNav_Left.Name = "cmdNav_Left"
        Me.cmdNav_Left.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdNav_Left.Size = New System.Drawing.Size(65, 22)
        Me.cmdNav_Left.TabIndex = 5
        Me.cmdNav_Left.Text = "<"
        Me.ToolTip1.SetToolTip(Me.cmdNav_Left, "Go to the previous page of the book - Shortcut key is 3")
        Me.cmdNav_Left.UseVisualStyleBackColor = False
        '
        'cmdNav_LeftHop
        '
        Me.cmdNav_LeftHop.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.cmdNav_LeftHop.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdNav_LeftHop.FlatAppearance.BorderColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.cmdNav_LeftHop.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.cmdNav_LeftHop.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.InactiveCaption
        Me.cmdNav_LeftHop.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdNav_LeftHop.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNav_LeftHop.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.cmdNav_LeftHop.Location = New System.Drawing.Point(265, 555)
        Me.cmdNav_LeftHop.Name = "cmdNav_LeftHop"
        Me.cmdNav_LeftHop.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdNav_LeftHop.Size = New System.Drawing.Size(65, 22)
        Me.cmdNav_LeftHop.TabIndex = 4
        Me.cmdNav_LeftHop.Text = "<<"
        Me.ToolTip1.SetToolTip(Me.cmdNav_LeftHop, "Go a few pages back in the book - Shortcut key is 2")
        Me.cmdNav_LeftHop.UseVisualStyleBackColor = False
        '
        'cmdNav_LeftWall
        '
        Me.cmdNav_LeftWall.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.cmdNav_LeftWall.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdNav_LeftWall.FlatAppearance.BorderColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.cmdNav_LeftWall.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.cmdNav_LeftWall.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.InactiveCaption
        Me.cmdNav_LeftWall.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdNav_LeftWall.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNav_LeftWall.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.cmdNav_LeftWall.Location = New System.Drawing.Point(200, 555)
        Me.cmdNav_LeftWall.Name = "cmdNav_LeftWall"
        Me.cmdNav_LeftWall.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdNav_LeftWall.Size = New System.Drawing.Size(65, 22)
        Me.cmdNav_LeftWall.TabIndex = 3
        Me.cmdNav_LeftWall.Text = "|<"
        Me.ToolTip1.SetToolTip(Me.cmdNav_LeftWall, "Go to beginning of book - Shortcut key is 1")
        Me.cmdNav_LeftWall.UseVisualStyleBackColor = False
        '
        'SpeakBtn
        '
        Me.SpeakBtn.BackColor = System.Drawing.SystemColors.Control
        Me.SpeakBtn.Cursor = System.Windows.Forms.Cursors.Default
        Me.SpeakBtn.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SpeakBtn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SpeakBtn.Image = CType(resources.GetObject("SpeakBtn.Image"), System.Drawing.Image)
        Me.SpeakBtn.Location = New System.Drawing.Point(162, 2)
        Me.SpeakBtn.Name = "SpeakBtn"
        Me.SpeakBtn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SpeakBtn.Size = New System.Drawing.Size(18, 19)
        Me.SpeakBtn.TabIndex = 24
        Me.SpeakBtn.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.SpeakBtn, "Speak")
        Me.SpeakBtn.UseVisualStyleBackColor = False
        Me.SpeakBtn.Visible = False
        '
        'PauseBtn
        '
        Me.PauseBtn.BackColor = System.Drawing.SystemColors.Control
        Me.PauseBtn.Cursor = System.Windows.Forms.Cursors.Default
        Me.PauseBtn.Enabled = False
        Me.PauseBtn.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PauseBtn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PauseBtn.Image = CType(resources.GetObject("PauseBtn.Image"), System.Drawing.Image)
        Me.PauseBtn.Location = New System.Drawing.Point(144, 2)
        Me.PauseBtn.Name = "PauseBtn"
        Me.PauseBtn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PauseBtn.Size = New System.Drawing.Size(18, 19)
        Me.PauseBtn.TabIndex = 23
        Me.PauseBtn.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.PauseBtn, "Pause")
        Me.PauseBtn.UseVisualStyleBackColor = False
        Me.PauseBtn.Visible = False
        '
        'StopBtn
        '
        Me.StopBtn.BackColor = System.Drawing.SystemColors.Control
        Me.StopBtn.Cursor = System.Windows.Forms.Cursors.Default
        Me.StopBtn.Enabled = False
        Me.StopBtn.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StopBtn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.StopBtn.Image = CType(resources.GetObject("StopBtn.Image"), System.Drawing.Image)
        Me.StopBtn.Location = New System.Drawing.Point(126, 2)
        Me.StopBtn.Name = "StopBtn"
        Me.StopBtn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StopBtn.Size = New System.Drawing.Size(18, 19)
        Me.StopBtn.TabIndex = 22
        Me.StopBtn.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.StopBtn, "Stop")
        Me.StopBtn.UseVisualStyleBackColor = False
        Me.StopBtn.Visible = False
        '
        'MainMenu1
        '
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFileMenu, Me.mnuLibrary, Me.mnuView, Me.mnuSpeech, Me.mnuBookmark, Me.mnuChapters, Me.mnuLocateMenu, Me.mnuMore, Me.mnuPagePosition})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(794, 24)
        Me.MainMenu1.TabIndex = 21
        '
        'mnuFileMenu
        '
        Me.mnuFileMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuOriginalText, Me.mnuPrint, Me.ToolStripSeparator1, Me.mnuImportText, Me.mnuOpenBook, Me.mnuHyphen1, Me.mnuClose, Me.mnuExit})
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
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(212, 6)
        '
        'mnuImportText
        '
        Me.mnuImportText.Name = "mnuImportText"
        Me.mnuImportText.Size = New System.Drawing.Size(215, 22)
        Me.mnuImportText.Text = "Create a &new Book"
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
        Me.mnuView.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuMinimize, Me.mnuhyphen96, Me.mnuUIpageturn})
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
        'mnuhyphen96
        '
        Me.mnuhyphen96.Name = "mnuhyphen96"
        Me.mnuhyphen96.Size = New System.Drawing.Size(196, 6)
        '
        'mnuUIpageturn
        '
        Me.mnuUIpageturn.Name = "mnuUIpageturn"
        Me.mnuUIpageturn.Size = New System.Drawing.Size(199, 22)
        Me.mnuUIpageturn.Text = "Single click page turning"
        '
        'mnuSpeech
        '
        Me.mnuSpeech.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuStartStopReading, Me.mnuReadFromCursor, Me.mnuReadSelection, Me.mnuPauseReading, Me.mnuDisableSpeech})
        Me.mnuSpeech.Name = "mnuSpeech"
        Me.mnuSpeech.Size = New System.Drawing.Size(54, 20)
        Me.mnuSpeech.Text = "&Speech"
        '
        'mnuStartStopReading
        '
        Me.mnuStartStopReading.Name = "mnuStartStopReading"
        Me.mnuStartStopReading.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.mnuStartStopReading.Size = New System.Drawing.Size(206, 22)
        Me.mnuStartStopReading.Text = "Start Reading"
        '
        'mnuReadFromCursor
        '
        Me.mnuReadFromCursor.Name = "mnuReadFromCursor"
        Me.mnuReadFromCursor.Size = New System.Drawing.Size(206, 22)
        Me.mnuReadFromCursor.Text = "Start reading from cursor"
        '
        'mnuReadSelection
        '
        Me.mnuReadSelection.Name = "mnuReadSelection"
        Me.mnuReadSelection.Size = New System.Drawing.Size(206, 22)
        Me.mnuReadSelection.Text = "Read Selection"
        '
        'mnuPauseReading
        '
        Me.mnuPauseReading.Enabled = False
        Me.mnuPauseReading.Name = "mnuPauseReading"
        Me.mnuPauseReading.ShortcutKeys = System.Windows.Forms.Keys.F6
        Me.mnuPauseReading.Size = New System.Drawing.Size(206, 22)
        Me.mnuPauseReading.Text = "Pause"
        '
        'mnuDisableSpeech
        '
        Me.mnuDisableSpeech.Name = "mnuDisableSpeech"
        Me.mnuDisableSpeech.Size = New System.Drawing.Size(206, 22)
        Me.mnuDisableSpeech.Text = "Disable Speech"
        '
        'mnuBookmark
        '
        Me.mnuBookmark.Name = "mnuBookmark"
        Me.mnuBookmark.Size = New System.Drawing.Size(65, 20)
        Me.mnuBookmark.Text = "Book&mark"
        '
        'mnuChapters
        '
        Me.mnuChapters.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuNextChapter, Me.mnuPreviousChapter, Me.mnuHyphen74, Me.mnuManageChapters})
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
        'mnuHyphen74
        '
        Me.mnuHyphen74.Name = "mnuHyphen74"
        Me.mnuHyphen74.Size = New System.Drawing.Size(167, 6)
        '
        'mnuManageChapters
        '
        Me.mnuManageChapters.Name = "mnuManageChapters"
        Me.mnuManageChapters.Size = New System.Drawing.Size(170, 22)
        Me.mnuManageChapters.Text = "Manage Chapters"
        '
        'mnuLocateMenu
        '
        Me.mnuLocateMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuGoToPage, Me.mnuFindinText, Me.mnuFindNext})
        Me.mnuLocateMenu.Name = "mnuLocateMenu"
        Me.mnuLocateMenu.Size = New System.Drawing.Size(51, 20)
        Me.mnuLocateMenu.Text = "Loc&ate"
        '
        'mnuGoToPage
        '
        Me.mnuGoToPage.Name = "mnuGoToPage"
        Me.mnuGoToPage.ShortcutKeys = System.Windows.Forms.Keys.F8
        Me.mnuGoToPage.Size = New System.Drawing.Size(160, 22)
        Me.mnuGoToPage.Text = "&Go To Page"
        '
        'mnuFindinText
        '
        Me.mnuFindinText.Name = "mnuFindinText"
        Me.mnuFindinText.ShortcutKeys = System.Windows.Forms.Keys.F2
        Me.mnuFindinText.Size = New System.Drawing.Size(160, 22)
        Me.mnuFindinText.Text = "&Find in Text"
        '
        'mnuFindNext
        '
        Me.mnuFindNext.Name = "mnuFindNext"
        Me.mnuFindNext.ShortcutKeys = System.Windows.Forms.Keys.F3
        Me.mnuFindNext.Size = New System.Drawing.Size(160, 22)
        Me.mnuFindNext.Text = "Find &Next"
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
        Me.fraToSearchFor.Controls.Add(Me.cmdAssignSearchText_Cancel)
        Me.fraToSearchFor.Controls.Add(Me.cmdAssignSearchText_Okay)
        Me.fraToSearchFor.Controls.Add(Me.tbToSearchFor)
        Me.fraToSearchFor.Controls.Add(Me.Label1)
        Me.fraToSearchFor.Font = New System.Drawing.Font("Arial Unicode MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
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
        'cmdAssignSearchText_Cancel
        '
        Me.cmdAssignSearchText_Cancel.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.cmdAssignSearchText_Cancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAssignSearchText_Cancel.FlatAppearance.BorderColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.cmdAssignSearchText_Cancel.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.cmdAssignSearchText_Cancel.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.InactiveCaption
        Me.cmdAssignSearchText_Cancel.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAssignSearchText_Cancel.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.cmdAssignSearchText_Cancel.Location = New System.Drawing.Point(264, 88)
        Me.cmdAssignSearchText_Cancel.Name = "cmdAssignSearchText_Cancel"
        Me.cmdAssignSearchText_Cancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAssignSearchText_Cancel.Size = New System.Drawing.Size(113, 33)
        Me.cmdAssignSearchText_Cancel.TabIndex = 15
        Me.cmdAssignSearchText_Cancel.Text = "Cancel"
        Me.cmdAssignSearchText_Cancel.UseVisualStyleBackColor = False
        '
        'cmdAssignSearchText_Okay
        '
        Me.cmdAssignSearchText_Okay.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.cmdAssignSearchText_Okay.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAssignSearchText_Okay.FlatAppearance.BorderColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.cmdAssignSearchText_Okay.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.cmdAssignSearchText_Okay.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.InactiveCaption
        Me.cmdAssignSearchText_Okay.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAssignSearchText_Okay.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.cmdAssignSearchText_Okay.Location = New System.Drawing.Point(128, 88)
        Me.cmdAssignSearchText_Okay.Name = "cmdAssignSearchText_Okay"
        Me.cmdAssignSearchText_Okay.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAssignSearchText_Okay.Size = New System.Drawing.Size(113, 33)
        Me.cmdAssignSearchText_Okay.TabIndex = 14
        Me.cmdAssignSearchText_Okay.Text = "Okay"
        Me.cmdAssignSearchText_Okay.UseVisualStyleBackColor = False
        '
        'tbToSearchFor
        '
        Me.tbToSearchFor.AcceptsReturn = True
        Me.tbToSearchFor.BackColor = System.Drawing.SystemColors.Window
        Me.tbToSearchFor.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.tbToSearchFor.Font = New System.Drawing.Font("Arial Unicode MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbToSearchFor.ForeColor = System.Drawing.SystemColors.WindowText
        Me.tbToSearchFor.Location = New System.Drawing.Point(80, 56)
        Me.tbToSearchFor.MaxLength = 0
        Me.tbToSearchFor.Name = "tbToSearchFor"
        Me.tbToSearchFor.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tbToSearchFor.Size = New System.Drawing.Size(353, 22)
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
        Me.Label1.Size = New System.Drawing.Size(145, 17)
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
        Me.Text2.HideSelection = False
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
        Me.Text1.HideSelection = False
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
        'lstbxRandomNums
        '
        Me.lstbxRandomNums.BackColor = System.Drawing.SystemColors.Window
        Me.lstbxRandomNums.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstbxRandomNums.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstbxRandomNums.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstbxRandomNums.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstbxRandomNums.ItemHeight = 14
        Me.lstbxRandomNums.Location = New System.Drawing.Point(640, 72)
        Me.lstbxRandomNums.Name = "lstbxRandomNums"
        Me.lstbxRandomNums.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstbxRandomNums.Size = New System.Drawing.Size(121, 16)
        Me.lstbxRandomNums.TabIndex = 16
        Me.lstbxRandomNums.TabStop = False
        Me.lstbxRandomNums.Visible = False
        '
        'timerBoring
        '
        Me.timerBoring.Interval = 25000
        '
        'timerJumpAround
        '
        Me.timerJumpAround.Interval = 4000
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
        Me.Panel1.TabIndex = 25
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
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.SystemColors.Window
        Me.Panel2.Controls.Add(Me.PictureBox4)
        Me.Panel2.Controls.Add(Me.PictureBox3)
        Me.Panel2.Controls.Add(Me.PictureBox2)
        Me.Panel2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Panel2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Panel2.Location = New System.Drawing.Point(5, 32)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Panel2.Size = New System.Drawing.Size(65, 521)
        Me.Panel2.TabIndex = 26
        Me.Panel2.Text = "Frame1"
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
        'PictureBox3
        '
        Me.PictureBox3.BackColor = System.Drawing.Color.Black
        Me.PictureBox3.Location = New System.Drawing.Point(3, 0)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(1, 520)
        Me.PictureBox3.TabIndex = 30
        Me.PictureBox3.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.Black
        Me.PictureBox2.Location = New System.Drawing.Point(1, 0)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(1, 520)
        Me.PictureBox2.TabIndex = 29
        Me.PictureBox2.TabStop = False
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.SystemColors.Window
        Me.Panel3.Controls.Add(Me.PictureBox8)
        Me.Panel3.Controls.Add(Me.PictureBox7)
        Me.Panel3.Controls.Add(Me.PictureBox6)
        Me.Panel3.Controls.Add(Me.PictureBox5)
        Me.Panel3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Panel3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Panel3.Location = New System.Drawing.Point(725, 32)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Panel3.Size = New System.Drawing.Size(65, 521)
        Me.Panel3.TabIndex = 27
        Me.Panel3.Text = "Frame1"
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
        'PictureBox6
        '
        Me.PictureBox6.BackColor = System.Drawing.Color.Black
        Me.PictureBox6.Location = New System.Drawing.Point(64, 0)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(1, 520)
        Me.PictureBox6.TabIndex = 29
        Me.PictureBox6.TabStop = False
        '
        'PictureBox5
        '
        Me.PictureBox5.BackColor = System.Drawing.Color.Black
        Me.PictureBox5.Location = New System.Drawing.Point(65, 0)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(1, 520)
        Me.PictureBox5.TabIndex = 28
        Me.PictureBox5.TabStop = False
        '
        'pnlVCRControls
        '
        Me.pnlVCRControls.Controls.Add(Me.PauseBtn)
        Me.pnlVCRControls.Controls.Add(Me.StopBtn)
        Me.pnlVCRControls.Controls.Add(Me.SpeakBtn)
        Me.pnlVCRControls.Location = New System.Drawing.Point(599, 555)
        Me.pnlVCRControls.Name = "pnlVCRControls"
        Me.pnlVCRControls.Size = New System.Drawing.Size(197, 30)
        Me.pnlVCRControls.TabIndex = 28
        '
        'frmAgentDorberexViewer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(794, 576)
        Me.Controls.Add(Me.pnlVCRControls)
        Me.Controls.Add(Me.cmdNav_RightWall)
        Me.Controls.Add(Me.cmdNav_RightHop)
        Me.Controls.Add(Me.cmdNav_Right)
        Me.Controls.Add(Me.cmdNav_Left)
        Me.Controls.Add(Me.cmdNav_LeftHop)
        Me.Controls.Add(Me.cmdNav_LeftWall)
        Me.Controls.Add(Me.fraToSearchFor)
        Me.Controls.Add(Me.Text2)
        Me.Controls.Add(Me.Text1)
        Me.Controls.Add(Me.cmdDummie)
        Me.Controls.Add(Me.lstbxRandomNums)
        Me.Controls.Add(Me.MainMenu1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel3)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(10, 21)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAgentDorberexViewer"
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
        Me.Panel2.ResumeLayout(False)
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlVCRControls.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
