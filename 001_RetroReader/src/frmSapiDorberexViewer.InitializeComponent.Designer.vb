Partial Class frmSapiDorberexViewer
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSapiDorberexViewer))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me._cmdNav_0 = New System.Windows.Forms.Button
        Me._cmdNav_1 = New System.Windows.Forms.Button
        Me._cmdNav_2 = New System.Windows.Forms.Button
        Me._cmdNav_3 = New System.Windows.Forms.Button
        Me._cmdNav_4 = New System.Windows.Forms.Button
        Me._cmdNav_5 = New System.Windows.Forms.Button
        Me.chkHighlightWordsPreference = New System.Windows.Forms.CheckBox
        Me.VoiceVolumeSldr = New System.Windows.Forms.TrackBar
        Me.VoiceRateSldr = New System.Windows.Forms.TrackBar
        Me.SkipBtn = New System.Windows.Forms.Button
        Me.nudSkipTxtBox = New System.Windows.Forms.NumericUpDown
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
        Me.mnuHyphen95 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuUIpageturn = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSpeech = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuStartReading = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuStopReading = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuReadFromCursor = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuReadSelection = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuPauseReading = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuDisableSpeech = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFileSaveToWave = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuBookmark = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuChapters = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuNextChapter = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuPreviousChapter = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHyphen72 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuManageChapters = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuLocateMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuGoToPage = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFindinText = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFindNext = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuMore = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHelpForm = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAbout = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuPagePosition = New System.Windows.Forms.ToolStripMenuItem
        Me.fraToSearchFor = New System.Windows.Forms.GroupBox
        Me.tbToSearchFor = New System.Windows.Forms.TextBox
        Me.cmdAssignSearchText_Okay = New System.Windows.Forms.Button
        Me.cmdAssignSearchText_Cancel = New System.Windows.Forms.Button
        Me.Label6 = New System.Windows.Forms.Label
        Me.cmdDummie = New System.Windows.Forms.Button
        Me.timerSecondsDown = New System.Windows.Forms.Timer(Me.components)
        Me.VoiceCB = New System.Windows.Forms.ComboBox
        Me.FormatCB = New System.Windows.Forms.ComboBox
        Me.ResetBtn = New System.Windows.Forms.Button
        Me.MainTxtBox = New System.Windows.Forms.TextBox
        Me.AudioOutputCB = New System.Windows.Forms.ComboBox
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.chkSpFlagNLPSpeakPunc = New System.Windows.Forms.CheckBox
        Me.chkSpFlagPurgeBeforeSpeak = New System.Windows.Forms.CheckBox
        Me.chkSpFlagAync = New System.Windows.Forms.CheckBox
        Me.chkSpFlagIsFilename = New System.Windows.Forms.CheckBox
        Me.chkSpFlagPersistXML = New System.Windows.Forms.CheckBox
        Me.chkSpFlagIsXML = New System.Windows.Forms.CheckBox
        Me.ComDlgOpen = New System.Windows.Forms.OpenFileDialog
        Me.ComDlgSave = New System.Windows.Forms.SaveFileDialog
        Me.Text2 = New System.Windows.Forms.TextBox
        Me.Text1 = New System.Windows.Forms.TextBox
        Me.lblText2Footer = New System.Windows.Forms.Label
        Me.lblText1Footer = New System.Windows.Forms.Label
        Me.lblText2Header = New System.Windows.Forms.Label
        Me.lblText1Header = New System.Windows.Forms.Label
        Me.ContextMenu1 = New System.Windows.Forms.ContextMenu
        Me.TrayRestore = New System.Windows.Forms.MenuItem
        Me.TrayAbout = New System.Windows.Forms.MenuItem
        Me.TrayExit = New System.Windows.Forms.MenuItem
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.PictureBox4 = New System.Windows.Forms.PictureBox
        Me.PictureBox5 = New System.Windows.Forms.PictureBox
        Me.PictureBox6 = New System.Windows.Forms.PictureBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.lnBookmark = New System.Windows.Forms.PictureBox
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.PictureBox8 = New System.Windows.Forms.PictureBox
        Me.PictureBox7 = New System.Windows.Forms.PictureBox
        Me.PictureBox9 = New System.Windows.Forms.PictureBox
        Me.PictureBox10 = New System.Windows.Forms.PictureBox
        Me.pnlVolRate = New System.Windows.Forms.Panel
        Me.pnlVCRControls = New System.Windows.Forms.Panel
        CType(Me.VoiceVolumeSldr, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VoiceRateSldr, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSkipTxtBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainMenu1.SuspendLayout()
        Me.fraToSearchFor.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lnBookmark, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel4.SuspendLayout()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlVolRate.SuspendLayout()
        Me.pnlVCRControls.SuspendLayout()
        Me.SuspendLayout()
        '
        '_cmdNav_0
        '
        Me._cmdNav_0.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me._cmdNav_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdNav_0.FlatAppearance.BorderColor = System.Drawing.SystemColors.InactiveCaptionText
        Me._cmdNav_0.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._cmdNav_0.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.InactiveCaption
        Me._cmdNav_0.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me._cmdNav_0.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdNav_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmdNav_0.Location = New System.Drawing.Point(200, 555)
        Me._cmdNav_0.Name = "_cmdNav_0"
        Me._cmdNav_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdNav_0.Size = New System.Drawing.Size(65, 22)
        Me._cmdNav_0.TabIndex = 23
        Me._cmdNav_0.Text = "|<"
        Me.ToolTip1.SetToolTip(Me._cmdNav_0, "Move to beginning of book")
        Me._cmdNav_0.UseVisualStyleBackColor = False
        '
        '_cmdNav_1
        '
        Me._cmdNav_1.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me._cmdNav_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdNav_1.FlatAppearance.BorderColor = System.Drawing.SystemColors.InactiveCaptionText
        Me._cmdNav_1.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._cmdNav_1.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.InactiveCaption
        Me._cmdNav_1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me._cmdNav_1.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdNav_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmdNav_1.Location = New System.Drawing.Point(265, 555)
        Me._cmdNav_1.Name = "_cmdNav_1"
        Me._cmdNav_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdNav_1.Size = New System.Drawing.Size(65, 22)
        Me._cmdNav_1.TabIndex = 22
        Me._cmdNav_1.Text = "<<"
        Me.ToolTip1.SetToolTip(Me._cmdNav_1, "Move a few pages back")
        Me._cmdNav_1.UseVisualStyleBackColor = False
        '
        '_cmdNav_2
        '
        Me._cmdNav_2.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me._cmdNav_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdNav_2.FlatAppearance.BorderColor = System.Drawing.SystemColors.InactiveCaptionText
        Me._cmdNav_2.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._cmdNav_2.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.InactiveCaption
        Me._cmdNav_2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me._cmdNav_2.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdNav_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmdNav_2.Location = New System.Drawing.Point(330, 555)
        Me._cmdNav_2.Name = "_cmdNav_2"
        Me._cmdNav_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdNav_2.Size = New System.Drawing.Size(65, 22)
        Me._cmdNav_2.TabIndex = 21
        Me._cmdNav_2.Text = "<"
        Me.ToolTip1.SetToolTip(Me._cmdNav_2, "Move to previous page")
        Me._cmdNav_2.UseVisualStyleBackColor = False
        '
        '_cmdNav_3
        '
        Me._cmdNav_3.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me._cmdNav_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdNav_3.FlatAppearance.BorderColor = System.Drawing.SystemColors.InactiveCaptionText
        Me._cmdNav_3.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._cmdNav_3.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.InactiveCaption
        Me._cmdNav_3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me._cmdNav_3.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdNav_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmdNav_3.Location = New System.Drawing.Point(395, 555)
        Me._cmdNav_3.Name = "_cmdNav_3"
        Me._cmdNav_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdNav_3.Size = New System.Drawing.Size(65, 22)
        Me._cmdNav_3.TabIndex = 20
        Me._cmdNav_3.Text = ">"
        Me.ToolTip1.SetToolTip(Me._cmdNav_3, "Move to next page")
        Me._cmdNav_3.UseVisualStyleBackColor = False
        '
        '_cmdNav_4
        '
        Me._cmdNav_4.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me._cmdNav_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdNav_4.FlatAppearance.BorderColor = System.Drawing.SystemColors.InactiveCaptionText
        Me._cmdNav_4.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._cmdNav_4.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.InactiveCaption
        Me._cmdNav_4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me._cmdNav_4.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdNav_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmdNav_4.Location = New System.Drawing.Point(460, 555)
        Me._cmdNav_4.Name = "_cmdNav_4"
        Me._cmdNav_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdNav_4.Size = New System.Drawing.Size(65, 22)
        Me._cmdNav_4.TabIndex = 19
        Me._cmdNav_4.Text = ">>"
        Me.ToolTip1.SetToolTip(Me._cmdNav_4, "Move a few pages forward")
        Me._cmdNav_4.UseVisualStyleBackColor = False
        '
        '_cmdNav_5
        '
        Me._cmdNav_5.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me._cmdNav_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdNav_5.FlatAppearance.BorderColor = System.Drawing.SystemColors.InactiveCaptionText
        Me._cmdNav_5.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._cmdNav_5.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.InactiveCaption
        Me._cmdNav_5.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me._cmdNav_5.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdNav_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmdNav_5.Location = New System.Drawing.Point(525, 555)
        Me._cmdNav_5.Name = "_cmdNav_5"
        Me._cmdNav_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdNav_5.Size = New System.Drawing.Size(65, 22)
        Me._cmdNav_5.TabIndex = 18
        Me._cmdNav_5.Text = ">|"
        Me.ToolTip1.SetToolTip(Me._cmdNav_5, "Move to end of book")
        Me._cmdNav_5.UseVisualStyleBackColor = False
        '
        'chkHighlightWordsPreference
        '
        Me.chkHighlightWordsPreference.BackColor = System.Drawing.SystemColors.Control
        Me.chkHighlightWordsPreference.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkHighlightWordsPreference.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkHighlightWordsPreference.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkHighlightWordsPreference.Location = New System.Drawing.Point(4, 6)
        Me.chkHighlightWordsPreference.Name = "chkHighlightWordsPreference"
        Me.chkHighlightWordsPreference.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkHighlightWordsPreference.Size = New System.Drawing.Size(12, 13)
        Me.chkHighlightWordsPreference.TabIndex = 52
        Me.ToolTip1.SetToolTip(Me.chkHighlightWordsPreference, "Highlight the words as they are spoken")
        Me.chkHighlightWordsPreference.UseVisualStyleBackColor = False
        Me.chkHighlightWordsPreference.Visible = False
        '
        'VoiceVolumeSldr
        '
        Me.VoiceVolumeSldr.Location = New System.Drawing.Point(21, 0)
        Me.VoiceVolumeSldr.Margin = New System.Windows.Forms.Padding(0)
        Me.VoiceVolumeSldr.Maximum = 100
        Me.VoiceVolumeSldr.Name = "VoiceVolumeSldr"
        Me.VoiceVolumeSldr.Size = New System.Drawing.Size(84, 45)
        Me.VoiceVolumeSldr.TabIndex = 54
        Me.ToolTip1.SetToolTip(Me.VoiceVolumeSldr, "Volume")
        Me.VoiceVolumeSldr.Value = 50
        Me.VoiceVolumeSldr.Visible = False
        '
        'VoiceRateSldr
        '
        Me.VoiceRateSldr.Location = New System.Drawing.Point(107, 0)
        Me.VoiceRateSldr.Margin = New System.Windows.Forms.Padding(0)
        Me.VoiceRateSldr.Maximum = 5
        Me.VoiceRateSldr.Minimum = -5
        Me.VoiceRateSldr.Name = "VoiceRateSldr"
        Me.VoiceRateSldr.Size = New System.Drawing.Size(84, 45)
        Me.VoiceRateSldr.TabIndex = 53
        Me.ToolTip1.SetToolTip(Me.VoiceRateSldr, "Speech Rate")
        Me.VoiceRateSldr.Visible = False
        '
        'SkipBtn
        '
        Me.SkipBtn.BackColor = System.Drawing.SystemColors.Control
        Me.SkipBtn.Cursor = System.Windows.Forms.Cursors.Default
        Me.SkipBtn.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SkipBtn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SkipBtn.Image = CType(resources.GetObject("SkipBtn.Image"), System.Drawing.Image)
        Me.SkipBtn.Location = New System.Drawing.Point(58, 2)
        Me.SkipBtn.Name = "SkipBtn"
        Me.SkipBtn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SkipBtn.Size = New System.Drawing.Size(25, 20)
        Me.SkipBtn.TabIndex = 50
        Me.SkipBtn.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.SkipBtn, "Skip ahead by sentences")
        Me.SkipBtn.UseVisualStyleBackColor = False
        Me.SkipBtn.Visible = False
        '
        'nudSkipTxtBox
        '
        Me.nudSkipTxtBox.Location = New System.Drawing.Point(83, 3)
        Me.nudSkipTxtBox.Name = "nudSkipTxtBox"
        Me.nudSkipTxtBox.Size = New System.Drawing.Size(43, 20)
        Me.nudSkipTxtBox.TabIndex = 51
        Me.ToolTip1.SetToolTip(Me.nudSkipTxtBox, "Number of Sentences to skip ahead")
        Me.nudSkipTxtBox.Visible = False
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
        Me.SpeakBtn.Size = New System.Drawing.Size(18, 20)
        Me.SpeakBtn.TabIndex = 49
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
        Me.PauseBtn.Size = New System.Drawing.Size(18, 20)
        Me.PauseBtn.TabIndex = 48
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
        Me.StopBtn.Size = New System.Drawing.Size(18, 20)
        Me.StopBtn.TabIndex = 47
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
        Me.MainMenu1.TabIndex = 45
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
        Me.mnuView.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuMinimize, Me.mnuHyphen95, Me.mnuUIpageturn})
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
        'mnuSpeech
        '
        Me.mnuSpeech.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuStartReading, Me.mnuStopReading, Me.mnuReadFromCursor, Me.mnuReadSelection, Me.mnuPauseReading, Me.mnuDisableSpeech, Me.mnuFileSaveToWave})
        Me.mnuSpeech.Name = "mnuSpeech"
        Me.mnuSpeech.Size = New System.Drawing.Size(54, 20)
        Me.mnuSpeech.Text = "&Speech"
        '
        'mnuStartReading
        '
        Me.mnuStartReading.Name = "mnuStartReading"
        Me.mnuStartReading.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.mnuStartReading.Size = New System.Drawing.Size(211, 22)
        Me.mnuStartReading.Text = "Start Reading"
        '
        'mnuStopReading
        '
        Me.mnuStopReading.Name = "mnuStopReading"
        Me.mnuStopReading.Size = New System.Drawing.Size(211, 22)
        Me.mnuStopReading.Text = "Stop Reading"
        '
        'mnuReadFromCursor
        '
        Me.mnuReadFromCursor.Name = "mnuReadFromCursor"
        Me.mnuReadFromCursor.Size = New System.Drawing.Size(211, 22)
        Me.mnuReadFromCursor.Text = "Start reading from cursor"
        '
        'mnuReadSelection
        '
        Me.mnuReadSelection.Name = "mnuReadSelection"
        Me.mnuReadSelection.Size = New System.Drawing.Size(211, 22)
        Me.mnuReadSelection.Text = "Read Selection"
        '
        'mnuPauseReading
        '
        Me.mnuPauseReading.Enabled = False
        Me.mnuPauseReading.Name = "mnuPauseReading"
        Me.mnuPauseReading.ShortcutKeys = System.Windows.Forms.Keys.F6
        Me.mnuPauseReading.Size = New System.Drawing.Size(211, 22)
        Me.mnuPauseReading.Text = "Pause"
        '
        'mnuDisableSpeech
        '
        Me.mnuDisableSpeech.Name = "mnuDisableSpeech"
        Me.mnuDisableSpeech.Size = New System.Drawing.Size(211, 22)
        Me.mnuDisableSpeech.Text = "Disable Speech"
        '
        'mnuFileSaveToWave
        '
        Me.mnuFileSaveToWave.Name = "mnuFileSaveToWave"
        Me.mnuFileSaveToWave.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.mnuFileSaveToWave.Size = New System.Drawing.Size(211, 22)
        Me.mnuFileSaveToWave.Text = "Save as Wave File"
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
        Me.mnuGoToPage.Text = "&Go to page"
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
        'fraToSearchFor
        '
        Me.fraToSearchFor.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.fraToSearchFor.Controls.Add(Me.tbToSearchFor)
        Me.fraToSearchFor.Controls.Add(Me.cmdAssignSearchText_Okay)
        Me.fraToSearchFor.Controls.Add(Me.cmdAssignSearchText_Cancel)
        Me.fraToSearchFor.Controls.Add(Me.Label6)
        Me.fraToSearchFor.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraToSearchFor.ForeColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.fraToSearchFor.Location = New System.Drawing.Point(144, 184)
        Me.fraToSearchFor.Name = "fraToSearchFor"
        Me.fraToSearchFor.Padding = New System.Windows.Forms.Padding(0)
        Me.fraToSearchFor.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraToSearchFor.Size = New System.Drawing.Size(513, 145)
        Me.fraToSearchFor.TabIndex = 13
        Me.fraToSearchFor.TabStop = False
        Me.fraToSearchFor.Text = "Find Text in this book"
        Me.fraToSearchFor.Visible = False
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
        Me.tbToSearchFor.TabIndex = 16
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
        Me.cmdAssignSearchText_Okay.TabIndex = 15
        Me.cmdAssignSearchText_Okay.Text = "Okay"
        Me.cmdAssignSearchText_Okay.UseVisualStyleBackColor = False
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
        Me.cmdAssignSearchText_Cancel.TabIndex = 14
        Me.cmdAssignSearchText_Cancel.Text = "Cancel"
        Me.cmdAssignSearchText_Cancel.UseVisualStyleBackColor = False
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.Label6.Location = New System.Drawing.Point(80, 32)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(145, 25)
        Me.Label6.TabIndex = 17
        Me.Label6.Text = "Text To Find"
        '
        'cmdDummie
        '
        Me.cmdDummie.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDummie.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDummie.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDummie.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDummie.Location = New System.Drawing.Point(920, 568)
        Me.cmdDummie.Name = "cmdDummie"
        Me.cmdDummie.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDummie.Size = New System.Drawing.Size(49, 17)
        Me.cmdDummie.TabIndex = 26
        Me.cmdDummie.TabStop = False
        Me.cmdDummie.Text = "Command1"
        Me.cmdDummie.UseVisualStyleBackColor = False
        '
        'timerSecondsDown
        '
        Me.timerSecondsDown.Interval = 1000
        '
        'VoiceCB
        '
        Me.VoiceCB.BackColor = System.Drawing.SystemColors.Window
        Me.VoiceCB.Cursor = System.Windows.Forms.Cursors.Default
        Me.VoiceCB.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.VoiceCB.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VoiceCB.ForeColor = System.Drawing.SystemColors.WindowText
        Me.VoiceCB.Location = New System.Drawing.Point(856, 264)
        Me.VoiceCB.Name = "VoiceCB"
        Me.VoiceCB.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.VoiceCB.Size = New System.Drawing.Size(220, 22)
        Me.VoiceCB.TabIndex = 9
        Me.VoiceCB.TabStop = False
        '
        'FormatCB
        '
        Me.FormatCB.BackColor = System.Drawing.SystemColors.Window
        Me.FormatCB.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormatCB.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.FormatCB.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormatCB.ForeColor = System.Drawing.SystemColors.WindowText
        Me.FormatCB.Location = New System.Drawing.Point(856, 291)
        Me.FormatCB.Name = "FormatCB"
        Me.FormatCB.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FormatCB.Size = New System.Drawing.Size(220, 22)
        Me.FormatCB.TabIndex = 7
        Me.FormatCB.TabStop = False
        '
        'ResetBtn
        '
        Me.ResetBtn.BackColor = System.Drawing.SystemColors.Control
        Me.ResetBtn.Cursor = System.Windows.Forms.Cursors.Default
        Me.ResetBtn.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ResetBtn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ResetBtn.Location = New System.Drawing.Point(920, 157)
        Me.ResetBtn.Name = "ResetBtn"
        Me.ResetBtn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ResetBtn.Size = New System.Drawing.Size(75, 24)
        Me.ResetBtn.TabIndex = 5
        Me.ResetBtn.TabStop = False
        Me.ResetBtn.Text = "Reset"
        Me.ResetBtn.UseVisualStyleBackColor = False
        '
        'MainTxtBox
        '
        Me.MainTxtBox.AcceptsReturn = True
        Me.MainTxtBox.BackColor = System.Drawing.SystemColors.Window
        Me.MainTxtBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.MainTxtBox.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MainTxtBox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.MainTxtBox.HideSelection = False
        Me.MainTxtBox.Location = New System.Drawing.Point(936, 536)
        Me.MainTxtBox.MaxLength = 0
        Me.MainTxtBox.Name = "MainTxtBox"
        Me.MainTxtBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.MainTxtBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.MainTxtBox.Size = New System.Drawing.Size(89, 20)
        Me.MainTxtBox.TabIndex = 4
        Me.MainTxtBox.TabStop = False
        Me.MainTxtBox.Text = "Enter text you wish spoken here."
        '
        'AudioOutputCB
        '
        Me.AudioOutputCB.BackColor = System.Drawing.SystemColors.Window
        Me.AudioOutputCB.Cursor = System.Windows.Forms.Cursors.Default
        Me.AudioOutputCB.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.AudioOutputCB.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AudioOutputCB.ForeColor = System.Drawing.SystemColors.WindowText
        Me.AudioOutputCB.Location = New System.Drawing.Point(856, 320)
        Me.AudioOutputCB.Name = "AudioOutputCB"
        Me.AudioOutputCB.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.AudioOutputCB.Size = New System.Drawing.Size(220, 22)
        Me.AudioOutputCB.TabIndex = 3
        Me.AudioOutputCB.TabStop = False
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.chkSpFlagNLPSpeakPunc)
        Me.Frame1.Controls.Add(Me.chkSpFlagPurgeBeforeSpeak)
        Me.Frame1.Controls.Add(Me.chkSpFlagAync)
        Me.Frame1.Controls.Add(Me.chkSpFlagIsFilename)
        Me.Frame1.Controls.Add(Me.chkSpFlagPersistXML)
        Me.Frame1.Controls.Add(Me.chkSpFlagIsXML)
        Me.Frame1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(848, 352)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(241, 105)
        Me.Frame1.TabIndex = 1
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Speak Flags"
        '
        'chkSpFlagNLPSpeakPunc
        '
        Me.chkSpFlagNLPSpeakPunc.BackColor = System.Drawing.SystemColors.Control
        Me.chkSpFlagNLPSpeakPunc.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSpFlagNLPSpeakPunc.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSpFlagNLPSpeakPunc.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSpFlagNLPSpeakPunc.Location = New System.Drawing.Point(120, 72)
        Me.chkSpFlagNLPSpeakPunc.Name = "chkSpFlagNLPSpeakPunc"
        Me.chkSpFlagNLPSpeakPunc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSpFlagNLPSpeakPunc.Size = New System.Drawing.Size(105, 17)
        Me.chkSpFlagNLPSpeakPunc.TabIndex = 33
        Me.chkSpFlagNLPSpeakPunc.TabStop = False
        Me.chkSpFlagNLPSpeakPunc.Text = "NLPSpeakPunc"
        Me.chkSpFlagNLPSpeakPunc.UseVisualStyleBackColor = False
        '
        'chkSpFlagPurgeBeforeSpeak
        '
        Me.chkSpFlagPurgeBeforeSpeak.BackColor = System.Drawing.SystemColors.Control
        Me.chkSpFlagPurgeBeforeSpeak.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSpFlagPurgeBeforeSpeak.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSpFlagPurgeBeforeSpeak.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSpFlagPurgeBeforeSpeak.Location = New System.Drawing.Point(120, 48)
        Me.chkSpFlagPurgeBeforeSpeak.Name = "chkSpFlagPurgeBeforeSpeak"
        Me.chkSpFlagPurgeBeforeSpeak.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSpFlagPurgeBeforeSpeak.Size = New System.Drawing.Size(113, 17)
        Me.chkSpFlagPurgeBeforeSpeak.TabIndex = 32
        Me.chkSpFlagPurgeBeforeSpeak.TabStop = False
        Me.chkSpFlagPurgeBeforeSpeak.Text = "PurgeBeforeSpeak"
        Me.chkSpFlagPurgeBeforeSpeak.UseVisualStyleBackColor = False
        '
        'chkSpFlagAync
        '
        Me.chkSpFlagAync.BackColor = System.Drawing.SystemColors.Control
        Me.chkSpFlagAync.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSpFlagAync.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSpFlagAync.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSpFlagAync.Location = New System.Drawing.Point(120, 24)
        Me.chkSpFlagAync.Name = "chkSpFlagAync"
        Me.chkSpFlagAync.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSpFlagAync.Size = New System.Drawing.Size(105, 17)
        Me.chkSpFlagAync.TabIndex = 31
        Me.chkSpFlagAync.TabStop = False
        Me.chkSpFlagAync.Text = "FlagsAsync"
        Me.chkSpFlagAync.UseVisualStyleBackColor = False
        '
        'chkSpFlagIsFilename
        '
        Me.chkSpFlagIsFilename.BackColor = System.Drawing.SystemColors.Control
        Me.chkSpFlagIsFilename.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSpFlagIsFilename.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSpFlagIsFilename.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSpFlagIsFilename.Location = New System.Drawing.Point(16, 72)
        Me.chkSpFlagIsFilename.Name = "chkSpFlagIsFilename"
        Me.chkSpFlagIsFilename.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSpFlagIsFilename.Size = New System.Drawing.Size(81, 17)
        Me.chkSpFlagIsFilename.TabIndex = 30
        Me.chkSpFlagIsFilename.TabStop = False
        Me.chkSpFlagIsFilename.Text = "IsFilename"
        Me.chkSpFlagIsFilename.UseVisualStyleBackColor = False
        '
        'chkSpFlagPersistXML
        '
        Me.chkSpFlagPersistXML.BackColor = System.Drawing.SystemColors.Control
        Me.chkSpFlagPersistXML.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSpFlagPersistXML.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSpFlagPersistXML.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSpFlagPersistXML.Location = New System.Drawing.Point(16, 48)
        Me.chkSpFlagPersistXML.Name = "chkSpFlagPersistXML"
        Me.chkSpFlagPersistXML.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSpFlagPersistXML.Size = New System.Drawing.Size(81, 17)
        Me.chkSpFlagPersistXML.TabIndex = 29
        Me.chkSpFlagPersistXML.TabStop = False
        Me.chkSpFlagPersistXML.Text = "PersistXML"
        Me.chkSpFlagPersistXML.UseVisualStyleBackColor = False
        '
        'chkSpFlagIsXML
        '
        Me.chkSpFlagIsXML.BackColor = System.Drawing.SystemColors.Control
        Me.chkSpFlagIsXML.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSpFlagIsXML.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSpFlagIsXML.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSpFlagIsXML.Location = New System.Drawing.Point(16, 24)
        Me.chkSpFlagIsXML.Name = "chkSpFlagIsXML"
        Me.chkSpFlagIsXML.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSpFlagIsXML.Size = New System.Drawing.Size(57, 17)
        Me.chkSpFlagIsXML.TabIndex = 2
        Me.chkSpFlagIsXML.TabStop = False
        Me.chkSpFlagIsXML.Text = "IsXML"
        Me.chkSpFlagIsXML.UseVisualStyleBackColor = False
        '
        'Text2
        '
        Me.Text2.AcceptsReturn = True
        Me.Text2.BackColor = System.Drawing.SystemColors.Window
        Me.Text2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Text2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text2.Font = New System.Drawing.Font("Arial Unicode MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text2.Location = New System.Drawing.Point(408, 48)
        Me.Text2.MaxLength = 0
        Me.Text2.Multiline = True
        Me.Text2.Name = "Text2"
        Me.Text2.ReadOnly = True
        Me.Text2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text2.Size = New System.Drawing.Size(377, 489)
        Me.Text2.TabIndex = 24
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
        Me.Text1.Location = New System.Drawing.Point(18, 48)
        Me.Text1.MaxLength = 0
        Me.Text1.Multiline = True
        Me.Text1.Name = "Text1"
        Me.Text1.ReadOnly = True
        Me.Text1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text1.Size = New System.Drawing.Size(373, 489)
        Me.Text1.TabIndex = 25
        Me.Text1.TabStop = False
        Me.Text1.Tag = "0"
        '
        'lblText2Footer
        '
        Me.lblText2Footer.BackColor = System.Drawing.SystemColors.Window
        Me.lblText2Footer.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblText2Footer.Font = New System.Drawing.Font("Arial Unicode MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblText2Footer.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblText2Footer.Location = New System.Drawing.Point(408, 536)
        Me.lblText2Footer.Name = "lblText2Footer"
        Me.lblText2Footer.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblText2Footer.Size = New System.Drawing.Size(377, 17)
        Me.lblText2Footer.TabIndex = 37
        '
        'lblText1Footer
        '
        Me.lblText1Footer.BackColor = System.Drawing.SystemColors.Window
        Me.lblText1Footer.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblText1Footer.Font = New System.Drawing.Font("Arial Unicode MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblText1Footer.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblText1Footer.Location = New System.Drawing.Point(18, 536)
        Me.lblText1Footer.Name = "lblText1Footer"
        Me.lblText1Footer.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblText1Footer.Size = New System.Drawing.Size(367, 17)
        Me.lblText1Footer.TabIndex = 36
        '
        'lblText2Header
        '
        Me.lblText2Header.BackColor = System.Drawing.SystemColors.Window
        Me.lblText2Header.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblText2Header.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblText2Header.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblText2Header.Location = New System.Drawing.Point(417, 32)
        Me.lblText2Header.Name = "lblText2Header"
        Me.lblText2Header.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblText2Header.Size = New System.Drawing.Size(368, 17)
        Me.lblText2Header.TabIndex = 35
        '
        'lblText1Header
        '
        Me.lblText1Header.BackColor = System.Drawing.SystemColors.Window
        Me.lblText1Header.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblText1Header.Font = New System.Drawing.Font("Arial Unicode MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblText1Header.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblText1Header.Location = New System.Drawing.Point(18, 32)
        Me.lblText1Header.Name = "lblText1Header"
        Me.lblText1Header.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblText1Header.Size = New System.Drawing.Size(367, 17)
        Me.lblText1Header.TabIndex = 34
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
        Me.Panel3.TabIndex = 47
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
        Me.Panel1.TabIndex = 48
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
        Me.Panel4.TabIndex = 49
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
        'pnlVolRate
        '
        Me.pnlVolRate.Controls.Add(Me.VoiceVolumeSldr)
        Me.pnlVolRate.Controls.Add(Me.VoiceRateSldr)
        Me.pnlVolRate.Controls.Add(Me.chkHighlightWordsPreference)
        Me.pnlVolRate.Location = New System.Drawing.Point(0, 556)
        Me.pnlVolRate.Name = "pnlVolRate"
        Me.pnlVolRate.Size = New System.Drawing.Size(194, 29)
        Me.pnlVolRate.TabIndex = 50
        '
        'pnlVCRControls
        '
        Me.pnlVCRControls.Controls.Add(Me.nudSkipTxtBox)
        Me.pnlVCRControls.Controls.Add(Me.SkipBtn)
        Me.pnlVCRControls.Controls.Add(Me.SpeakBtn)
        Me.pnlVCRControls.Controls.Add(Me.PauseBtn)
        Me.pnlVCRControls.Controls.Add(Me.StopBtn)
        Me.pnlVCRControls.Location = New System.Drawing.Point(599, 555)
        Me.pnlVCRControls.Name = "pnlVCRControls"
        Me.pnlVCRControls.Size = New System.Drawing.Size(197, 30)
        Me.pnlVCRControls.TabIndex = 51
        '
        'frmSapiDorberexViewer
        '
        Me.AcceptButton = Me.cmdAssignSearchText_Okay
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(794, 576)
        Me.Controls.Add(Me.pnlVCRControls)
        Me.Controls.Add(Me.pnlVolRate)
        Me.Controls.Add(Me.fraToSearchFor)
        Me.Controls.Add(Me.cmdDummie)
        Me.Controls.Add(Me._cmdNav_0)
        Me.Controls.Add(Me._cmdNav_1)
        Me.Controls.Add(Me._cmdNav_2)
        Me.Controls.Add(Me._cmdNav_3)
        Me.Controls.Add(Me._cmdNav_4)
        Me.Controls.Add(Me._cmdNav_5)
        Me.Controls.Add(Me.VoiceCB)
        Me.Controls.Add(Me.FormatCB)
        Me.Controls.Add(Me.ResetBtn)
        Me.Controls.Add(Me.MainTxtBox)
        Me.Controls.Add(Me.AudioOutputCB)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.Text2)
        Me.Controls.Add(Me.Text1)
        Me.Controls.Add(Me.lblText2Footer)
        Me.Controls.Add(Me.lblText1Footer)
        Me.Controls.Add(Me.lblText2Header)
        Me.Controls.Add(Me.lblText1Header)
        Me.Controls.Add(Me.MainMenu1)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel4)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(3, 41)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSapiDorberexViewer"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Retro Reader Library"
        CType(Me.VoiceVolumeSldr, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VoiceRateSldr, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSkipTxtBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.fraToSearchFor.ResumeLayout(False)
        Me.fraToSearchFor.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lnBookmark, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel4.ResumeLayout(False)
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlVolRate.ResumeLayout(False)
        Me.pnlVolRate.PerformLayout()
        Me.pnlVCRControls.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class
