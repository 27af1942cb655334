Partial Class frmOptions
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOptions))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me._cmdOptions_1 = New System.Windows.Forms.Button
        Me._cmdOptions_0 = New System.Windows.Forms.Button
        Me.chkMobileMaintainLineBreaks = New System.Windows.Forms.CheckBox
        Me._tbOptions_1 = New System.Windows.Forms.TextBox
        Me._optOptionsFontSize_2 = New System.Windows.Forms.RadioButton
        Me._optOptionsFontSize_0 = New System.Windows.Forms.RadioButton
        Me._optOptionsFontSize_3 = New System.Windows.Forms.RadioButton
        Me._chbOptions_8 = New System.Windows.Forms.CheckBox
        Me.cmdSetCategoriesPic = New System.Windows.Forms.Button
        Me.cmdSetPreviewPic = New System.Windows.Forms.Button
        Me._imgPreviewDefault_1 = New System.Windows.Forms.PictureBox
        Me.cmdSetCommentPic = New System.Windows.Forms.Button
        Me._imgCommentDefault_1 = New System.Windows.Forms.PictureBox
        Me._imgCategoriesDefault_1 = New System.Windows.Forms.PictureBox
        Me._tbOptions_0 = New System.Windows.Forms.TextBox
        Me._optAgentScale_2 = New System.Windows.Forms.RadioButton
        Me._optAgentScale_1 = New System.Windows.Forms.RadioButton
        Me._optAgentScale_0 = New System.Windows.Forms.RadioButton
        Me._lblOptions_8 = New System.Windows.Forms.Label
        Me.cmdInstallAgent = New System.Windows.Forms.Button
        Me._chbOptions_0 = New System.Windows.Forms.CheckBox
        Me._lblOptions_11 = New System.Windows.Forms.Label
        Me._lblOptions_10 = New System.Windows.Forms.Label
        Me.VoiceRateSldr = New System.Windows.Forms.TrackBar
        Me.VoiceVolumeSldr = New System.Windows.Forms.TrackBar
        Me.comdiagLocatePictureOpen = New System.Windows.Forms.OpenFileDialog
        Me._cmdFrames_2 = New System.Windows.Forms.Button
        Me._cmdFrames_1 = New System.Windows.Forms.Button
        Me._cmdFrames_0 = New System.Windows.Forms.Button
        Me._fraOptions_1 = New System.Windows.Forms.Panel
        Me.MobileBackgroundColorPickerPanel = New System.Windows.Forms.Panel
        Me.Label8 = New System.Windows.Forms.Label
        Me.cmdCancelMobileBackgroundColor = New System.Windows.Forms.Button
        Me.cmdOkayMobileBackgroundColor = New System.Windows.Forms.Button
        Me.WebColorPicker3 = New RetroReader.WebColorPicker
        Me.MobileForegroundColorPickerPanel = New System.Windows.Forms.Panel
        Me.Label2 = New System.Windows.Forms.Label
        Me.cmdCancelMobileFontColor = New System.Windows.Forms.Button
        Me.cmdOkayMobileFontColor = New System.Windows.Forms.Button
        Me.WebColorPicker2 = New RetroReader.WebColorPicker
        Me.fraFontSize = New System.Windows.Forms.Panel
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me._lblOptions_2 = New System.Windows.Forms.Label
        Me._optOptionsFontSize_1 = New System.Windows.Forms.RadioButton
        Me._lblOptions_1 = New System.Windows.Forms.Label
        Me._lblOptions_6 = New System.Windows.Forms.Label
        Me._lblOptions_12 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label9 = New System.Windows.Forms.Label
        Me.cmdShowMobileForeColorSelector = New System.Windows.Forms.Button
        Me._lblOptions_19 = New System.Windows.Forms.Label
        Me.cmdShowMobileBackColorSelector = New System.Windows.Forms.Button
        Me.tbMobileSampleText = New System.Windows.Forms.TextBox
        Me.cmbMobileFontSize = New System.Windows.Forms.ComboBox
        Me.cmbMobileScreenSize = New System.Windows.Forms.ComboBox
        Me.cmbMobileFontFace = New System.Windows.Forms.ComboBox
        Me._lblOptions_22 = New System.Windows.Forms.Label
        Me._lblOptions_20 = New System.Windows.Forms.Label
        Me._lblOptions_21 = New System.Windows.Forms.Label
        Me.cmbMobileFontPath = New System.Windows.Forms.ComboBox
        Me._fraOptions_3 = New System.Windows.Forms.Panel
        Me.BookMarkColorPickerPanel = New System.Windows.Forms.Panel
        Me.Label1 = New System.Windows.Forms.Label
        Me.cmdCancelBookMarkColor = New System.Windows.Forms.Button
        Me.cmdOkayBookMarkColor = New System.Windows.Forms.Button
        Me.WebColorPicker1 = New RetroReader.WebColorPicker
        Me.tbTextEditorPathTo = New System.Windows.Forms.TextBox
        Me._chbOptions_9 = New System.Windows.Forms.CheckBox
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.cmdBookmarkColorChange = New System.Windows.Forms.Button
        Me.pbBookmarkColorChip = New System.Windows.Forms.PictureBox
        Me._lblOptions_4 = New System.Windows.Forms.Label
        Me._chbOptions_3 = New System.Windows.Forms.CheckBox
        Me._chbOptions_4 = New System.Windows.Forms.CheckBox
        Me._chbOptions_2 = New System.Windows.Forms.CheckBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.cmdLocateTextEditor = New System.Windows.Forms.Button
        Me.rbSelectTextEditor = New System.Windows.Forms.RadioButton
        Me.rbDefaultTextEditor = New System.Windows.Forms.RadioButton
        Me.lblTexEditorName = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me._fraOptions_2 = New System.Windows.Forms.Panel
        Me._chbOptions_7 = New System.Windows.Forms.CheckBox
        Me._optCategoriesPic_1 = New System.Windows.Forms.RadioButton
        Me._optCategoriesPic_0 = New System.Windows.Forms.RadioButton
        Me.Frame1 = New System.Windows.Forms.Panel
        Me._optPreviewPic_1 = New System.Windows.Forms.RadioButton
        Me._optPreviewPic_0 = New System.Windows.Forms.RadioButton
        Me._imgPreviewDefault_0 = New System.Windows.Forms.PictureBox
        Me._lblOptions_14 = New System.Windows.Forms.Label
        Me.fraCommentPic = New System.Windows.Forms.Panel
        Me._optCommentPic_1 = New System.Windows.Forms.RadioButton
        Me._optCommentPic_0 = New System.Windows.Forms.RadioButton
        Me._lblOptions_15 = New System.Windows.Forms.Label
        Me._imgCommentDefault_0 = New System.Windows.Forms.PictureBox
        Me._chbOptions_5 = New System.Windows.Forms.CheckBox
        Me._chbOptions_6 = New System.Windows.Forms.CheckBox
        Me._imgCategoriesDefault_0 = New System.Windows.Forms.PictureBox
        Me._lblOptions_16 = New System.Windows.Forms.Label
        Me._lblOptions_13 = New System.Windows.Forms.Label
        Me._fraOptions_0 = New System.Windows.Forms.Panel
        Me.fraAgentControls = New System.Windows.Forms.Panel
        Me.Panel2 = New System.Windows.Forms.Panel
        Me._lblOptions_17 = New System.Windows.Forms.Label
        Me.fraScaleAgent = New System.Windows.Forms.Panel
        Me.nudAgentSpeed = New System.Windows.Forms.NumericUpDown
        Me.nudAgentPitch = New System.Windows.Forms.NumericUpDown
        Me.cbAgentVoices = New System.Windows.Forms.ComboBox
        Me._lblOptions_9 = New System.Windows.Forms.Label
        Me._chbOptions_1 = New System.Windows.Forms.CheckBox
        Me.cmdTestVoice = New System.Windows.Forms.Button
        Me._lblOptions_0 = New System.Windows.Forms.Label
        Me._lblOptions_18 = New System.Windows.Forms.Label
        Me.fraSAPIControls = New System.Windows.Forms.Panel
        Me.chkHighlightWordsPreference = New System.Windows.Forms.CheckBox
        Me.AudioOutputCB = New System.Windows.Forms.ComboBox
        Me.FormatCB = New System.Windows.Forms.ComboBox
        Me.VoiceCB = New System.Windows.Forms.ComboBox
        Me.StopBtn = New System.Windows.Forms.Button
        Me.SpeakBtn = New System.Windows.Forms.Button
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me._lblOptions_3 = New System.Windows.Forms.Label
        Me._optSpeechPlatform_1 = New System.Windows.Forms.RadioButton
        Me._optSpeechPlatform_0 = New System.Windows.Forms.RadioButton
        Me._lblOptions_7 = New System.Windows.Forms.Label
        Me._lblOptions_5 = New System.Windows.Forms.Label
        Me._cmdFrames_3 = New System.Windows.Forms.Button
        Me.tbdummy = New System.Windows.Forms.TextBox
        Me.coldiagBookmark = New System.Windows.Forms.ColorDialog
        Me.iuc_FontPicker1 = New RetroReader.FontPicker
        CType(Me._imgPreviewDefault_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgCommentDefault_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgCategoriesDefault_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VoiceRateSldr, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VoiceVolumeSldr, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._fraOptions_1.SuspendLayout()
        Me.MobileBackgroundColorPickerPanel.SuspendLayout()
        Me.MobileForegroundColorPickerPanel.SuspendLayout()
        Me.fraFontSize.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me._fraOptions_3.SuspendLayout()
        Me.BookMarkColorPickerPanel.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.pbBookmarkColorChip, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me._fraOptions_2.SuspendLayout()
        Me.Frame1.SuspendLayout()
        CType(Me._imgPreviewDefault_0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraCommentPic.SuspendLayout()
        CType(Me._imgCommentDefault_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgCategoriesDefault_0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._fraOptions_0.SuspendLayout()
        Me.fraAgentControls.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.fraScaleAgent.SuspendLayout()
        CType(Me.nudAgentSpeed, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudAgentPitch, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraSAPIControls.SuspendLayout()
        Me.SuspendLayout()
        '
        '_cmdOptions_1
        '
        Me._cmdOptions_1.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me._cmdOptions_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdOptions_1.FlatAppearance.BorderColor = System.Drawing.SystemColors.ActiveCaptionText
        Me._cmdOptions_1.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._cmdOptions_1.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me._cmdOptions_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdOptions_1.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me._cmdOptions_1.Location = New System.Drawing.Point(608, 344)
        Me._cmdOptions_1.Name = "_cmdOptions_1"
        Me._cmdOptions_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdOptions_1.Size = New System.Drawing.Size(113, 33)
        Me._cmdOptions_1.TabIndex = 1
        Me._cmdOptions_1.Text = "Save Changes"
        Me.ToolTip1.SetToolTip(Me._cmdOptions_1, "Save changes, if any, to the settings on this screen")
        Me._cmdOptions_1.UseVisualStyleBackColor = False
        '
        '_cmdOptions_0
        '
        Me._cmdOptions_0.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me._cmdOptions_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdOptions_0.FlatAppearance.BorderColor = System.Drawing.SystemColors.ActiveCaptionText
        Me._cmdOptions_0.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._cmdOptions_0.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me._cmdOptions_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdOptions_0.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me._cmdOptions_0.Location = New System.Drawing.Point(472, 344)
        Me._cmdOptions_0.Name = "_cmdOptions_0"
        Me._cmdOptions_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdOptions_0.Size = New System.Drawing.Size(121, 33)
        Me._cmdOptions_0.TabIndex = 0
        Me._cmdOptions_0.Text = "Cancel Changes"
        Me.ToolTip1.SetToolTip(Me._cmdOptions_0, "Close the Settings screen and return to the library")
        Me._cmdOptions_0.UseVisualStyleBackColor = False
        '
        'chkMobileMaintainLineBreaks
        '
        Me.chkMobileMaintainLineBreaks.BackColor = System.Drawing.SystemColors.Highlight
        Me.chkMobileMaintainLineBreaks.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkMobileMaintainLineBreaks.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkMobileMaintainLineBreaks.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkMobileMaintainLineBreaks.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.chkMobileMaintainLineBreaks.Location = New System.Drawing.Point(84, 99)
        Me.chkMobileMaintainLineBreaks.Name = "chkMobileMaintainLineBreaks"
        Me.chkMobileMaintainLineBreaks.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkMobileMaintainLineBreaks.Size = New System.Drawing.Size(161, 17)
        Me.chkMobileMaintainLineBreaks.TabIndex = 36
        Me.chkMobileMaintainLineBreaks.Text = "Maintain line breaks"
        Me.ToolTip1.SetToolTip(Me.chkMobileMaintainLineBreaks, "Use only for things like poetry, sometimes requires finesse.")
        Me.chkMobileMaintainLineBreaks.UseVisualStyleBackColor = False
        '
        '_tbOptions_1
        '
        Me._tbOptions_1.AcceptsReturn = True
        Me._tbOptions_1.BackColor = System.Drawing.SystemColors.Window
        Me._tbOptions_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._tbOptions_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._tbOptions_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._tbOptions_1.Location = New System.Drawing.Point(24, 132)
        Me._tbOptions_1.MaxLength = 0
        Me._tbOptions_1.Multiline = True
        Me._tbOptions_1.Name = "_tbOptions_1"
        Me._tbOptions_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._tbOptions_1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me._tbOptions_1.Size = New System.Drawing.Size(388, 133)
        Me._tbOptions_1.TabIndex = 45
        Me.ToolTip1.SetToolTip(Me._tbOptions_1, "Can be used as a Comments section, bookplate or as a template for classifying")
        '
        '_optOptionsFontSize_2
        '
        Me._optOptionsFontSize_2.BackColor = System.Drawing.SystemColors.Highlight
        Me._optOptionsFontSize_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._optOptionsFontSize_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optOptionsFontSize_2.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._optOptionsFontSize_2.Location = New System.Drawing.Point(94, 24)
        Me._optOptionsFontSize_2.Name = "_optOptionsFontSize_2"
        Me._optOptionsFontSize_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optOptionsFontSize_2.Size = New System.Drawing.Size(33, 18)
        Me._optOptionsFontSize_2.TabIndex = 42
        Me._optOptionsFontSize_2.TabStop = True
        Me._optOptionsFontSize_2.Text = "9"
        Me.ToolTip1.SetToolTip(Me._optOptionsFontSize_2, "Prints a perfect 8.5 inch tall book in Word")
        Me._optOptionsFontSize_2.UseVisualStyleBackColor = False
        '
        '_optOptionsFontSize_0
        '
        Me._optOptionsFontSize_0.BackColor = System.Drawing.SystemColors.Highlight
        Me._optOptionsFontSize_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._optOptionsFontSize_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optOptionsFontSize_0.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._optOptionsFontSize_0.Location = New System.Drawing.Point(6, 24)
        Me._optOptionsFontSize_0.Name = "_optOptionsFontSize_0"
        Me._optOptionsFontSize_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optOptionsFontSize_0.Size = New System.Drawing.Size(33, 18)
        Me._optOptionsFontSize_0.TabIndex = 40
        Me._optOptionsFontSize_0.TabStop = True
        Me._optOptionsFontSize_0.Text = "7"
        Me.ToolTip1.SetToolTip(Me._optOptionsFontSize_0, "Prints a perfect 6 inch tall book in Word")
        Me._optOptionsFontSize_0.UseVisualStyleBackColor = False
        '
        '_optOptionsFontSize_3
        '
        Me._optOptionsFontSize_3.BackColor = System.Drawing.SystemColors.Highlight
        Me._optOptionsFontSize_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._optOptionsFontSize_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optOptionsFontSize_3.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._optOptionsFontSize_3.Location = New System.Drawing.Point(137, 24)
        Me._optOptionsFontSize_3.Name = "_optOptionsFontSize_3"
        Me._optOptionsFontSize_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optOptionsFontSize_3.Size = New System.Drawing.Size(39, 18)
        Me._optOptionsFontSize_3.TabIndex = 39
        Me._optOptionsFontSize_3.TabStop = True
        Me._optOptionsFontSize_3.Text = "10"
        Me.ToolTip1.SetToolTip(Me._optOptionsFontSize_3, "Prints a perfect 8.5 inch tall book in Word")
        Me._optOptionsFontSize_3.UseVisualStyleBackColor = False
        '
        '_chbOptions_8
        '
        Me._chbOptions_8.BackColor = System.Drawing.SystemColors.Highlight
        Me._chbOptions_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._chbOptions_8.Enabled = False
        Me._chbOptions_8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._chbOptions_8.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chbOptions_8.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._chbOptions_8.Location = New System.Drawing.Point(32, 104)
        Me._chbOptions_8.Name = "_chbOptions_8"
        Me._chbOptions_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chbOptions_8.Size = New System.Drawing.Size(273, 17)
        Me._chbOptions_8.TabIndex = 26
        Me._chbOptions_8.TabStop = False
        Me._chbOptions_8.Text = "Show Metadata, in right panel on start up"
        Me.ToolTip1.SetToolTip(Me._chbOptions_8, "Otherwise it will show the Book Preview if 'Show Right Panel on start up' is chec" & _
                "ked.")
        Me._chbOptions_8.UseVisualStyleBackColor = False
        Me._chbOptions_8.Visible = False
        '
        'cmdSetCategoriesPic
        '
        Me.cmdSetCategoriesPic.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.cmdSetCategoriesPic.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSetCategoriesPic.Enabled = False
        Me.cmdSetCategoriesPic.FlatAppearance.BorderColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.cmdSetCategoriesPic.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.cmdSetCategoriesPic.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.cmdSetCategoriesPic.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSetCategoriesPic.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.cmdSetCategoriesPic.Location = New System.Drawing.Point(72, 224)
        Me.cmdSetCategoriesPic.Name = "cmdSetCategoriesPic"
        Me.cmdSetCategoriesPic.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSetCategoriesPic.Size = New System.Drawing.Size(121, 25)
        Me.cmdSetCategoriesPic.TabIndex = 24
        Me.cmdSetCategoriesPic.Text = "Locate Picture"
        Me.ToolTip1.SetToolTip(Me.cmdSetCategoriesPic, "Click here to browse for a different picture to display on the Categories screen")
        Me.cmdSetCategoriesPic.UseVisualStyleBackColor = False
        '
        'cmdSetPreviewPic
        '
        Me.cmdSetPreviewPic.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.cmdSetPreviewPic.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSetPreviewPic.Enabled = False
        Me.cmdSetPreviewPic.FlatAppearance.BorderColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.cmdSetPreviewPic.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.cmdSetPreviewPic.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.cmdSetPreviewPic.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSetPreviewPic.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.cmdSetPreviewPic.Location = New System.Drawing.Point(80, 88)
        Me.cmdSetPreviewPic.Name = "cmdSetPreviewPic"
        Me.cmdSetPreviewPic.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSetPreviewPic.Size = New System.Drawing.Size(121, 25)
        Me.cmdSetPreviewPic.TabIndex = 18
        Me.cmdSetPreviewPic.Text = "Locate Picture"
        Me.ToolTip1.SetToolTip(Me.cmdSetPreviewPic, "Click here to browse for a different picture to display under the Preview section")
        Me.cmdSetPreviewPic.UseVisualStyleBackColor = False
        '
        '_imgPreviewDefault_1
        '
        Me._imgPreviewDefault_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgPreviewDefault_1.Image = CType(resources.GetObject("_imgPreviewDefault_1.Image"), System.Drawing.Image)
        Me._imgPreviewDefault_1.Location = New System.Drawing.Point(232, 0)
        Me._imgPreviewDefault_1.Name = "_imgPreviewDefault_1"
        Me._imgPreviewDefault_1.Size = New System.Drawing.Size(81, 137)
        Me._imgPreviewDefault_1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._imgPreviewDefault_1.TabIndex = 21
        Me._imgPreviewDefault_1.TabStop = False
        Me.ToolTip1.SetToolTip(Me._imgPreviewDefault_1, "The dimesions of your picture should be 320 by 500 pixels but will scale automatic" & _
                "ally")
        Me._imgPreviewDefault_1.Visible = False
        '
        'cmdSetCommentPic
        '
        Me.cmdSetCommentPic.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.cmdSetCommentPic.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSetCommentPic.Enabled = False
        Me.cmdSetCommentPic.FlatAppearance.BorderColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.cmdSetCommentPic.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.cmdSetCommentPic.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.cmdSetCommentPic.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSetCommentPic.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.cmdSetCommentPic.Location = New System.Drawing.Point(80, 64)
        Me.cmdSetCommentPic.Name = "cmdSetCommentPic"
        Me.cmdSetCommentPic.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSetCommentPic.Size = New System.Drawing.Size(121, 25)
        Me.cmdSetCommentPic.TabIndex = 19
        Me.cmdSetCommentPic.Text = "Locate Picture"
        Me.ToolTip1.SetToolTip(Me.cmdSetCommentPic, "Click here to browse for a different picture to display under the Comment section")
        Me.cmdSetCommentPic.UseVisualStyleBackColor = False
        '
        '_imgCommentDefault_1
        '
        Me._imgCommentDefault_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgCommentDefault_1.Image = CType(resources.GetObject("_imgCommentDefault_1.Image"), System.Drawing.Image)
        Me._imgCommentDefault_1.Location = New System.Drawing.Point(232, 22)
        Me._imgCommentDefault_1.Name = "_imgCommentDefault_1"
        Me._imgCommentDefault_1.Size = New System.Drawing.Size(89, 49)
        Me._imgCommentDefault_1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._imgCommentDefault_1.TabIndex = 22
        Me._imgCommentDefault_1.TabStop = False
        Me.ToolTip1.SetToolTip(Me._imgCommentDefault_1, "The dimesions of your picture should be 350 by 183 pixels but will scale automatic" & _
                "ally")
        Me._imgCommentDefault_1.Visible = False
        '
        '_imgCategoriesDefault_1
        '
        Me._imgCategoriesDefault_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgCategoriesDefault_1.Image = CType(resources.GetObject("_imgCategoriesDefault_1.Image"), System.Drawing.Image)
        Me._imgCategoriesDefault_1.Location = New System.Drawing.Point(212, 182)
        Me._imgCategoriesDefault_1.Name = "_imgCategoriesDefault_1"
        Me._imgCategoriesDefault_1.Size = New System.Drawing.Size(105, 41)
        Me._imgCategoriesDefault_1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._imgCategoriesDefault_1.TabIndex = 107
        Me._imgCategoriesDefault_1.TabStop = False
        Me.ToolTip1.SetToolTip(Me._imgCategoriesDefault_1, "The dimesions of your picture should be 350 by 120 pixels but will scale automatic" & _
                "ally")
        '
        '_tbOptions_0
        '
        Me._tbOptions_0.AcceptsReturn = True
        Me._tbOptions_0.BackColor = System.Drawing.SystemColors.Window
        Me._tbOptions_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._tbOptions_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._tbOptions_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._tbOptions_0.Location = New System.Drawing.Point(9, 96)
        Me._tbOptions_0.MaxLength = 255
        Me._tbOptions_0.Multiline = True
        Me._tbOptions_0.Name = "_tbOptions_0"
        Me._tbOptions_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._tbOptions_0.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me._tbOptions_0.Size = New System.Drawing.Size(312, 34)
        Me._tbOptions_0.TabIndex = 103
        Me.ToolTip1.SetToolTip(Me._tbOptions_0, "Usually your first name but you could use  'Fearless Leader' or 'old buddy' or wh" & _
                "atever")
        '
        '_optAgentScale_2
        '
        Me._optAgentScale_2.BackColor = System.Drawing.SystemColors.Highlight
        Me._optAgentScale_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._optAgentScale_2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optAgentScale_2.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._optAgentScale_2.Location = New System.Drawing.Point(141, 104)
        Me._optAgentScale_2.Name = "_optAgentScale_2"
        Me._optAgentScale_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optAgentScale_2.Size = New System.Drawing.Size(65, 17)
        Me._optAgentScale_2.TabIndex = 70
        Me._optAgentScale_2.TabStop = True
        Me._optAgentScale_2.Text = "150%"
        Me.ToolTip1.SetToolTip(Me._optAgentScale_2, "Agent character will appear 1.5 times normal size")
        Me._optAgentScale_2.UseVisualStyleBackColor = False
        '
        '_optAgentScale_1
        '
        Me._optAgentScale_1.BackColor = System.Drawing.SystemColors.Highlight
        Me._optAgentScale_1.Checked = True
        Me._optAgentScale_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._optAgentScale_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optAgentScale_1.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._optAgentScale_1.Location = New System.Drawing.Point(77, 104)
        Me._optAgentScale_1.Name = "_optAgentScale_1"
        Me._optAgentScale_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optAgentScale_1.Size = New System.Drawing.Size(65, 17)
        Me._optAgentScale_1.TabIndex = 69
        Me._optAgentScale_1.TabStop = True
        Me._optAgentScale_1.Text = "100%"
        Me.ToolTip1.SetToolTip(Me._optAgentScale_1, "Agent character will appear normal size")
        Me._optAgentScale_1.UseVisualStyleBackColor = False
        '
        '_optAgentScale_0
        '
        Me._optAgentScale_0.BackColor = System.Drawing.SystemColors.Highlight
        Me._optAgentScale_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._optAgentScale_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optAgentScale_0.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._optAgentScale_0.Location = New System.Drawing.Point(13, 104)
        Me._optAgentScale_0.Name = "_optAgentScale_0"
        Me._optAgentScale_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optAgentScale_0.Size = New System.Drawing.Size(65, 17)
        Me._optAgentScale_0.TabIndex = 68
        Me._optAgentScale_0.TabStop = True
        Me._optAgentScale_0.Text = "75%"
        Me.ToolTip1.SetToolTip(Me._optAgentScale_0, "Agent character will appear 3/4  normal size")
        Me._optAgentScale_0.UseVisualStyleBackColor = False
        '
        '_lblOptions_8
        '
        Me._lblOptions_8.BackColor = System.Drawing.Color.Transparent
        Me._lblOptions_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblOptions_8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblOptions_8.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._lblOptions_8.Location = New System.Drawing.Point(5, 88)
        Me._lblOptions_8.Name = "_lblOptions_8"
        Me._lblOptions_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblOptions_8.Size = New System.Drawing.Size(113, 17)
        Me._lblOptions_8.TabIndex = 71
        Me._lblOptions_8.Text = "Character Scale"
        Me.ToolTip1.SetToolTip(Me._lblOptions_8, "Character Scale feature only works on Windows XP")
        '
        'cmdInstallAgent
        '
        Me.cmdInstallAgent.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.cmdInstallAgent.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdInstallAgent.FlatAppearance.BorderColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.cmdInstallAgent.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.cmdInstallAgent.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.cmdInstallAgent.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdInstallAgent.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.cmdInstallAgent.Location = New System.Drawing.Point(24, 27)
        Me.cmdInstallAgent.Name = "cmdInstallAgent"
        Me.cmdInstallAgent.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdInstallAgent.Size = New System.Drawing.Size(209, 33)
        Me.cmdInstallAgent.TabIndex = 66
        Me.cmdInstallAgent.Text = "Re-Install MSAgent Components"
        Me.ToolTip1.SetToolTip(Me.cmdInstallAgent, "Install or re-install all or some of the Microsoft Agent Windows components")
        Me.cmdInstallAgent.UseVisualStyleBackColor = False
        '
        '_chbOptions_0
        '
        Me._chbOptions_0.BackColor = System.Drawing.SystemColors.Highlight
        Me._chbOptions_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._chbOptions_0.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._chbOptions_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chbOptions_0.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._chbOptions_0.Location = New System.Drawing.Point(24, 40)
        Me._chbOptions_0.Name = "_chbOptions_0"
        Me._chbOptions_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chbOptions_0.Size = New System.Drawing.Size(201, 17)
        Me._chbOptions_0.TabIndex = 65
        Me._chbOptions_0.Text = "Show the animated character"
        Me.ToolTip1.SetToolTip(Me._chbOptions_0, "When unchecked the animated character will not be visible when the program is rea" & _
                "ding a book aloud")
        Me._chbOptions_0.UseVisualStyleBackColor = False
        '
        '_lblOptions_11
        '
        Me._lblOptions_11.BackColor = System.Drawing.Color.Transparent
        Me._lblOptions_11.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblOptions_11.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblOptions_11.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._lblOptions_11.Location = New System.Drawing.Point(124, 52)
        Me._lblOptions_11.Name = "_lblOptions_11"
        Me._lblOptions_11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblOptions_11.Size = New System.Drawing.Size(64, 17)
        Me._lblOptions_11.TabIndex = 82
        Me._lblOptions_11.Text = "Speed"
        Me.ToolTip1.SetToolTip(Me._lblOptions_11, "Speed at which the character reads (50 to 250 WPM)")
        '
        '_lblOptions_10
        '
        Me._lblOptions_10.BackColor = System.Drawing.Color.Transparent
        Me._lblOptions_10.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblOptions_10.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblOptions_10.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._lblOptions_10.Location = New System.Drawing.Point(3, 52)
        Me._lblOptions_10.Name = "_lblOptions_10"
        Me._lblOptions_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblOptions_10.Size = New System.Drawing.Size(61, 17)
        Me._lblOptions_10.TabIndex = 81
        Me._lblOptions_10.Text = "Pitch"
        Me.ToolTip1.SetToolTip(Me._lblOptions_10, "Pitch of the voice the character reads with (50 to 400 Hz)")
        '
        'VoiceRateSldr
        '
        Me.VoiceRateSldr.LargeChange = 1
        Me.VoiceRateSldr.Location = New System.Drawing.Point(388, 143)
        Me.VoiceRateSldr.Margin = New System.Windows.Forms.Padding(0)
        Me.VoiceRateSldr.Minimum = -10
        Me.VoiceRateSldr.Name = "VoiceRateSldr"
        Me.VoiceRateSldr.Size = New System.Drawing.Size(232, 45)
        Me.VoiceRateSldr.TabIndex = 97
        Me.ToolTip1.SetToolTip(Me.VoiceRateSldr, "Adjust the Rate of speech")
        '
        'VoiceVolumeSldr
        '
        Me.VoiceVolumeSldr.Location = New System.Drawing.Point(388, 98)
        Me.VoiceVolumeSldr.Margin = New System.Windows.Forms.Padding(0)
        Me.VoiceVolumeSldr.Maximum = 100
        Me.VoiceVolumeSldr.Name = "VoiceVolumeSldr"
        Me.VoiceVolumeSldr.Size = New System.Drawing.Size(232, 45)
        Me.VoiceVolumeSldr.TabIndex = 98
        Me.ToolTip1.SetToolTip(Me.VoiceVolumeSldr, "Adjust the Volume")
        '
        '_cmdFrames_2
        '
        Me._cmdFrames_2.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me._cmdFrames_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdFrames_2.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me._cmdFrames_2.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.InactiveCaption
        Me._cmdFrames_2.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.InactiveCaption
        Me._cmdFrames_2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._cmdFrames_2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdFrames_2.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me._cmdFrames_2.Location = New System.Drawing.Point(362, 25)
        Me._cmdFrames_2.Name = "_cmdFrames_2"
        Me._cmdFrames_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdFrames_2.Size = New System.Drawing.Size(169, 25)
        Me._cmdFrames_2.TabIndex = 9
        Me._cmdFrames_2.Text = "Program Layout"
        Me._cmdFrames_2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._cmdFrames_2.UseVisualStyleBackColor = False
        '
        '_cmdFrames_1
        '
        Me._cmdFrames_1.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me._cmdFrames_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdFrames_1.Enabled = False
        Me._cmdFrames_1.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me._cmdFrames_1.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.InactiveCaption
        Me._cmdFrames_1.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.InactiveCaption
        Me._cmdFrames_1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._cmdFrames_1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdFrames_1.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me._cmdFrames_1.Location = New System.Drawing.Point(193, 25)
        Me._cmdFrames_1.Name = "_cmdFrames_1"
        Me._cmdFrames_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdFrames_1.Size = New System.Drawing.Size(169, 25)
        Me._cmdFrames_1.TabIndex = 8
        Me._cmdFrames_1.Text = "Book Creation"
        Me._cmdFrames_1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._cmdFrames_1.UseVisualStyleBackColor = False
        '
        '_cmdFrames_0
        '
        Me._cmdFrames_0.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me._cmdFrames_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdFrames_0.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me._cmdFrames_0.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.InactiveCaption
        Me._cmdFrames_0.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.InactiveCaption
        Me._cmdFrames_0.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._cmdFrames_0.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdFrames_0.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me._cmdFrames_0.Location = New System.Drawing.Point(15, 25)
        Me._cmdFrames_0.Name = "_cmdFrames_0"
        Me._cmdFrames_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdFrames_0.Size = New System.Drawing.Size(178, 25)
        Me._cmdFrames_0.TabIndex = 7
        Me._cmdFrames_0.Text = "Speech"
        Me._cmdFrames_0.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._cmdFrames_0.UseVisualStyleBackColor = False
        '
        '_fraOptions_1
        '
        Me._fraOptions_1.BackColor = System.Drawing.SystemColors.Highlight
        Me._fraOptions_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._fraOptions_1.Controls.Add(Me.MobileBackgroundColorPickerPanel)
        Me._fraOptions_1.Controls.Add(Me.MobileForegroundColorPickerPanel)
        Me._fraOptions_1.Controls.Add(Me._tbOptions_1)
        Me._fraOptions_1.Controls.Add(Me.fraFontSize)
        Me._fraOptions_1.Controls.Add(Me._lblOptions_6)
        Me._fraOptions_1.Controls.Add(Me._lblOptions_12)
        Me._fraOptions_1.Controls.Add(Me.Panel1)
        Me._fraOptions_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._fraOptions_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._fraOptions_1.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._fraOptions_1.Location = New System.Drawing.Point(15, 49)
        Me._fraOptions_1.Name = "_fraOptions_1"
        Me._fraOptions_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._fraOptions_1.Size = New System.Drawing.Size(691, 281)
        Me._fraOptions_1.TabIndex = 30
        '
        'MobileBackgroundColorPickerPanel
        '
        Me.MobileBackgroundColorPickerPanel.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.MobileBackgroundColorPickerPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MobileBackgroundColorPickerPanel.Controls.Add(Me.Label8)
        Me.MobileBackgroundColorPickerPanel.Controls.Add(Me.cmdCancelMobileBackgroundColor)
        Me.MobileBackgroundColorPickerPanel.Controls.Add(Me.cmdOkayMobileBackgroundColor)
        Me.MobileBackgroundColorPickerPanel.Controls.Add(Me.WebColorPicker3)
        Me.MobileBackgroundColorPickerPanel.Location = New System.Drawing.Point(262, 13)
        Me.MobileBackgroundColorPickerPanel.Name = "MobileBackgroundColorPickerPanel"
        Me.MobileBackgroundColorPickerPanel.Size = New System.Drawing.Size(416, 149)
        Me.MobileBackgroundColorPickerPanel.TabIndex = 131
        Me.MobileBackgroundColorPickerPanel.Visible = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(279, 5)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(116, 12)
        Me.Label8.TabIndex = 3
        Me.Label8.Text = "Select a Background Color"
        '
        'cmdCancelMobileBackgroundColor
        '
        Me.cmdCancelMobileBackgroundColor.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.cmdCancelMobileBackgroundColor.FlatAppearance.BorderColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.cmdCancelMobileBackgroundColor.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.InactiveCaption
        Me.cmdCancelMobileBackgroundColor.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.cmdCancelMobileBackgroundColor.Location = New System.Drawing.Point(261, 120)
        Me.cmdCancelMobileBackgroundColor.Name = "cmdCancelMobileBackgroundColor"
        Me.cmdCancelMobileBackgroundColor.Size = New System.Drawing.Size(68, 24)
        Me.cmdCancelMobileBackgroundColor.TabIndex = 2
        Me.cmdCancelMobileBackgroundColor.Text = "Cancel"
        Me.cmdCancelMobileBackgroundColor.UseVisualStyleBackColor = False
        '
        'cmdOkayMobileBackgroundColor
        '
        Me.cmdOkayMobileBackgroundColor.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.cmdOkayMobileBackgroundColor.FlatAppearance.BorderColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.cmdOkayMobileBackgroundColor.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.InactiveCaption
        Me.cmdOkayMobileBackgroundColor.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.cmdOkayMobileBackgroundColor.Location = New System.Drawing.Point(335, 120)
        Me.cmdOkayMobileBackgroundColor.Name = "cmdOkayMobileBackgroundColor"
        Me.cmdOkayMobileBackgroundColor.Size = New System.Drawing.Size(68, 24)
        Me.cmdOkayMobileBackgroundColor.TabIndex = 1
        Me.cmdOkayMobileBackgroundColor.Text = "Okay"
        Me.cmdOkayMobileBackgroundColor.UseVisualStyleBackColor = False
        '
        'WebColorPicker3
        '
        Me.WebColorPicker3.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.WebColorPicker3.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.WebColorPicker3.Location = New System.Drawing.Point(3, 10)
        Me.WebColorPicker3.Name = "WebColorPicker3"
        Me.WebColorPicker3.Size = New System.Drawing.Size(412, 129)
        Me.WebColorPicker3.TabIndex = 0
        Me.WebColorPicker3.UCI_ChosenColor = System.Drawing.Color.Empty
        Me.WebColorPicker3.UCI_OriginalColor = System.Drawing.Color.Empty
        '
        'MobileForegroundColorPickerPanel
        '
        Me.MobileForegroundColorPickerPanel.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.MobileForegroundColorPickerPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MobileForegroundColorPickerPanel.Controls.Add(Me.Label2)
        Me.MobileForegroundColorPickerPanel.Controls.Add(Me.cmdCancelMobileFontColor)
        Me.MobileForegroundColorPickerPanel.Controls.Add(Me.cmdOkayMobileFontColor)
        Me.MobileForegroundColorPickerPanel.Controls.Add(Me.WebColorPicker2)
        Me.MobileForegroundColorPickerPanel.Location = New System.Drawing.Point(262, 13)
        Me.MobileForegroundColorPickerPanel.Name = "MobileForegroundColorPickerPanel"
        Me.MobileForegroundColorPickerPanel.Size = New System.Drawing.Size(416, 149)
        Me.MobileForegroundColorPickerPanel.TabIndex = 130
        Me.MobileForegroundColorPickerPanel.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(298, 5)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(86, 12)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Select a Font Color"
        '
        'cmdCancelMobileFontColor
        '
        Me.cmdCancelMobileFontColor.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.cmdCancelMobileFontColor.FlatAppearance.BorderColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.cmdCancelMobileFontColor.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.InactiveCaption
        Me.cmdCancelMobileFontColor.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.cmdCancelMobileFontColor.Location = New System.Drawing.Point(261, 120)
        Me.cmdCancelMobileFontColor.Name = "cmdCancelMobileFontColor"
        Me.cmdCancelMobileFontColor.Size = New System.Drawing.Size(68, 24)
        Me.cmdCancelMobileFontColor.TabIndex = 2
        Me.cmdCancelMobileFontColor.Text = "Cancel"
        Me.cmdCancelMobileFontColor.UseVisualStyleBackColor = False
        '
        'cmdOkayMobileFontColor
        '
        Me.cmdOkayMobileFontColor.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.cmdOkayMobileFontColor.FlatAppearance.BorderColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.cmdOkayMobileFontColor.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.InactiveCaption
        Me.cmdOkayMobileFontColor.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.cmdOkayMobileFontColor.Location = New System.Drawing.Point(335, 120)
        Me.cmdOkayMobileFontColor.Name = "cmdOkayMobileFontColor"
        Me.cmdOkayMobileFontColor.Size = New System.Drawing.Size(68, 24)
        Me.cmdOkayMobileFontColor.TabIndex = 1
        Me.cmdOkayMobileFontColor.Text = "Okay"
        Me.cmdOkayMobileFontColor.UseVisualStyleBackColor = False
        '
        'WebColorPicker2
        '
        Me.WebColorPicker2.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.WebColorPicker2.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.WebColorPicker2.Location = New System.Drawing.Point(3, 10)
        Me.WebColorPicker2.Name = "WebColorPicker2"
        Me.WebColorPicker2.Size = New System.Drawing.Size(412, 129)
        Me.WebColorPicker2.TabIndex = 0
        Me.WebColorPicker2.UCI_ChosenColor = System.Drawing.Color.Empty
        Me.WebColorPicker2.UCI_OriginalColor = System.Drawing.Color.Empty
        '
        'fraFontSize
        '
        Me.fraFontSize.BackColor = System.Drawing.SystemColors.Highlight
        Me.fraFontSize.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.fraFontSize.Controls.Add(Me.PictureBox1)
        Me.fraFontSize.Controls.Add(Me._lblOptions_2)
        Me.fraFontSize.Controls.Add(Me._optOptionsFontSize_2)
        Me.fraFontSize.Controls.Add(Me._optOptionsFontSize_1)
        Me.fraFontSize.Controls.Add(Me._optOptionsFontSize_0)
        Me.fraFontSize.Controls.Add(Me._optOptionsFontSize_3)
        Me.fraFontSize.Controls.Add(Me._lblOptions_1)
        Me.fraFontSize.Cursor = System.Windows.Forms.Cursors.Default
        Me.fraFontSize.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraFontSize.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.fraFontSize.Location = New System.Drawing.Point(24, 32)
        Me.fraFontSize.Name = "fraFontSize"
        Me.fraFontSize.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraFontSize.Size = New System.Drawing.Size(280, 81)
        Me.fraFontSize.TabIndex = 38
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Black
        Me.PictureBox1.Location = New System.Drawing.Point(10, 42)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(250, 1)
        Me.PictureBox1.TabIndex = 46
        Me.PictureBox1.TabStop = False
        '
        '_lblOptions_2
        '
        Me._lblOptions_2.BackColor = System.Drawing.Color.Transparent
        Me._lblOptions_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblOptions_2.Font = New System.Drawing.Font("Arial Unicode MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblOptions_2.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._lblOptions_2.Location = New System.Drawing.Point(4, 48)
        Me._lblOptions_2.Name = "_lblOptions_2"
        Me._lblOptions_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblOptions_2.Size = New System.Drawing.Size(260, 25)
        Me._lblOptions_2.TabIndex = 44
        Me._lblOptions_2.Text = "Example Book Text"
        Me._lblOptions_2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_optOptionsFontSize_1
        '
        Me._optOptionsFontSize_1.BackColor = System.Drawing.SystemColors.Highlight
        Me._optOptionsFontSize_1.Checked = True
        Me._optOptionsFontSize_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._optOptionsFontSize_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optOptionsFontSize_1.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._optOptionsFontSize_1.Location = New System.Drawing.Point(50, 24)
        Me._optOptionsFontSize_1.Name = "_optOptionsFontSize_1"
        Me._optOptionsFontSize_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optOptionsFontSize_1.Size = New System.Drawing.Size(33, 18)
        Me._optOptionsFontSize_1.TabIndex = 41
        Me._optOptionsFontSize_1.TabStop = True
        Me._optOptionsFontSize_1.Text = "8"
        Me._optOptionsFontSize_1.UseVisualStyleBackColor = False
        '
        '_lblOptions_1
        '
        Me._lblOptions_1.BackColor = System.Drawing.Color.Transparent
        Me._lblOptions_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblOptions_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblOptions_1.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._lblOptions_1.Location = New System.Drawing.Point(8, 8)
        Me._lblOptions_1.Name = "_lblOptions_1"
        Me._lblOptions_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblOptions_1.Size = New System.Drawing.Size(256, 17)
        Me._lblOptions_1.TabIndex = 43
        Me._lblOptions_1.Text = "Default Font Size when creating New books"
        '
        '_lblOptions_6
        '
        Me._lblOptions_6.BackColor = System.Drawing.Color.Transparent
        Me._lblOptions_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblOptions_6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblOptions_6.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._lblOptions_6.Location = New System.Drawing.Point(23, 116)
        Me._lblOptions_6.Name = "_lblOptions_6"
        Me._lblOptions_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblOptions_6.Size = New System.Drawing.Size(217, 17)
        Me._lblOptions_6.TabIndex = 51
        Me._lblOptions_6.Text = "Default Book Comment"
        '
        '_lblOptions_12
        '
        Me._lblOptions_12.BackColor = System.Drawing.Color.Transparent
        Me._lblOptions_12.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblOptions_12.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblOptions_12.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._lblOptions_12.Location = New System.Drawing.Point(16, 8)
        Me._lblOptions_12.Name = "_lblOptions_12"
        Me._lblOptions_12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblOptions_12.Size = New System.Drawing.Size(152, 17)
        Me._lblOptions_12.TabIndex = 50
        Me._lblOptions_12.Text = "Book Creation"
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.cmdShowMobileForeColorSelector)
        Me.Panel1.Controls.Add(Me._lblOptions_19)
        Me.Panel1.Controls.Add(Me.chkMobileMaintainLineBreaks)
        Me.Panel1.Controls.Add(Me.cmdShowMobileBackColorSelector)
        Me.Panel1.Controls.Add(Me.tbMobileSampleText)
        Me.Panel1.Controls.Add(Me.cmbMobileFontSize)
        Me.Panel1.Controls.Add(Me.cmbMobileScreenSize)
        Me.Panel1.Controls.Add(Me.cmbMobileFontFace)
        Me.Panel1.Controls.Add(Me._lblOptions_22)
        Me.Panel1.Controls.Add(Me._lblOptions_20)
        Me.Panel1.Controls.Add(Me._lblOptions_21)
        Me.Panel1.Location = New System.Drawing.Point(418, 5)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(266, 267)
        Me.Panel1.TabIndex = 57
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(183, 24)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(79, 12)
        Me.Label9.TabIndex = 50
        Me.Label9.Text = "(Width by Height)"
        '
        'cmdShowMobileForeColorSelector
        '
        Me.cmdShowMobileForeColorSelector.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.cmdShowMobileForeColorSelector.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdShowMobileForeColorSelector.FlatAppearance.BorderColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.cmdShowMobileForeColorSelector.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.cmdShowMobileForeColorSelector.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.cmdShowMobileForeColorSelector.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdShowMobileForeColorSelector.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdShowMobileForeColorSelector.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.cmdShowMobileForeColorSelector.Location = New System.Drawing.Point(15, 123)
        Me.cmdShowMobileForeColorSelector.Name = "cmdShowMobileForeColorSelector"
        Me.cmdShowMobileForeColorSelector.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdShowMobileForeColorSelector.Size = New System.Drawing.Size(89, 25)
        Me.cmdShowMobileForeColorSelector.TabIndex = 31
        Me.cmdShowMobileForeColorSelector.Text = "Set Font color"
        Me.cmdShowMobileForeColorSelector.UseVisualStyleBackColor = False
        '
        '_lblOptions_19
        '
        Me._lblOptions_19.BackColor = System.Drawing.Color.Transparent
        Me._lblOptions_19.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblOptions_19.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblOptions_19.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._lblOptions_19.Location = New System.Drawing.Point(12, 3)
        Me._lblOptions_19.Name = "_lblOptions_19"
        Me._lblOptions_19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblOptions_19.Size = New System.Drawing.Size(233, 17)
        Me._lblOptions_19.TabIndex = 49
        Me._lblOptions_19.Text = "Mobile Device Settings"
        '
        'cmdShowMobileBackColorSelector
        '
        Me.cmdShowMobileBackColorSelector.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.cmdShowMobileBackColorSelector.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdShowMobileBackColorSelector.FlatAppearance.BorderColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.cmdShowMobileBackColorSelector.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.cmdShowMobileBackColorSelector.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.cmdShowMobileBackColorSelector.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdShowMobileBackColorSelector.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdShowMobileBackColorSelector.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.cmdShowMobileBackColorSelector.Location = New System.Drawing.Point(116, 122)
        Me.cmdShowMobileBackColorSelector.Name = "cmdShowMobileBackColorSelector"
        Me.cmdShowMobileBackColorSelector.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdShowMobileBackColorSelector.Size = New System.Drawing.Size(129, 25)
        Me.cmdShowMobileBackColorSelector.TabIndex = 32
        Me.cmdShowMobileBackColorSelector.Text = "Set Background color  "
        Me.cmdShowMobileBackColorSelector.UseVisualStyleBackColor = False
        '
        'tbMobileSampleText
        '
        Me.tbMobileSampleText.AcceptsReturn = True
        Me.tbMobileSampleText.BackColor = System.Drawing.SystemColors.Window
        Me.tbMobileSampleText.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.tbMobileSampleText.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbMobileSampleText.ForeColor = System.Drawing.SystemColors.WindowText
        Me.tbMobileSampleText.Location = New System.Drawing.Point(6, 171)
        Me.tbMobileSampleText.MaxLength = 0
        Me.tbMobileSampleText.Multiline = True
        Me.tbMobileSampleText.Name = "tbMobileSampleText"
        Me.tbMobileSampleText.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tbMobileSampleText.Size = New System.Drawing.Size(253, 92)
        Me.tbMobileSampleText.TabIndex = 33
        Me.tbMobileSampleText.Text = resources.GetString("tbMobileSampleText.Text")
        '
        'cmbMobileFontSize
        '
        Me.cmbMobileFontSize.BackColor = System.Drawing.SystemColors.Window
        Me.cmbMobileFontSize.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbMobileFontSize.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbMobileFontSize.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbMobileFontSize.Location = New System.Drawing.Point(196, 75)
        Me.cmbMobileFontSize.Name = "cmbMobileFontSize"
        Me.cmbMobileFontSize.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbMobileFontSize.Size = New System.Drawing.Size(49, 22)
        Me.cmbMobileFontSize.TabIndex = 34
        '
        'cmbMobileScreenSize
        '
        Me.cmbMobileScreenSize.BackColor = System.Drawing.SystemColors.Window
        Me.cmbMobileScreenSize.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbMobileScreenSize.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbMobileScreenSize.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbMobileScreenSize.Items.AddRange(New Object() {"128 By 160", "160 By 128", "176 By 208", "240 By 320", "320 By 240", "320 By 480", "400 By 800", "480 By 320", "480 By 640", "480 By 854", "600 By 800", "640 By 480", "768 By 576", "800 By 400", "800 By 600", "854 By 480"})
        Me.cmbMobileScreenSize.Location = New System.Drawing.Point(12, 35)
        Me.cmbMobileScreenSize.Name = "cmbMobileScreenSize"
        Me.cmbMobileScreenSize.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbMobileScreenSize.Size = New System.Drawing.Size(241, 22)
        Me.cmbMobileScreenSize.TabIndex = 37
        '
        'cmbMobileFontFace
        '
        Me.cmbMobileFontFace.BackColor = System.Drawing.SystemColors.Window
        Me.cmbMobileFontFace.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbMobileFontFace.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbMobileFontFace.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbMobileFontFace.Location = New System.Drawing.Point(20, 75)
        Me.cmbMobileFontFace.Name = "cmbMobileFontFace"
        Me.cmbMobileFontFace.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbMobileFontFace.Size = New System.Drawing.Size(161, 22)
        Me.cmbMobileFontFace.TabIndex = 35
        '
        '_lblOptions_22
        '
        Me._lblOptions_22.BackColor = System.Drawing.Color.Transparent
        Me._lblOptions_22.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblOptions_22.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblOptions_22.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._lblOptions_22.Location = New System.Drawing.Point(12, 155)
        Me._lblOptions_22.Name = "_lblOptions_22"
        Me._lblOptions_22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblOptions_22.Size = New System.Drawing.Size(233, 17)
        Me._lblOptions_22.TabIndex = 46
        Me._lblOptions_22.Text = "Preview"
        '
        '_lblOptions_20
        '
        Me._lblOptions_20.BackColor = System.Drawing.Color.Transparent
        Me._lblOptions_20.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblOptions_20.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblOptions_20.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._lblOptions_20.Location = New System.Drawing.Point(12, 22)
        Me._lblOptions_20.Name = "_lblOptions_20"
        Me._lblOptions_20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblOptions_20.Size = New System.Drawing.Size(176, 17)
        Me._lblOptions_20.TabIndex = 48
        Me._lblOptions_20.Text = "Screen size of your mobile device"
        '
        '_lblOptions_21
        '
        Me._lblOptions_21.BackColor = System.Drawing.Color.Transparent
        Me._lblOptions_21.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblOptions_21.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblOptions_21.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._lblOptions_21.Location = New System.Drawing.Point(12, 59)
        Me._lblOptions_21.Name = "_lblOptions_21"
        Me._lblOptions_21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblOptions_21.Size = New System.Drawing.Size(233, 17)
        Me._lblOptions_21.TabIndex = 47
        Me._lblOptions_21.Text = "Font   -  Face and Size"
        '
        'cmbMobileFontPath
        '
        Me.cmbMobileFontPath.BackColor = System.Drawing.SystemColors.Window
        Me.cmbMobileFontPath.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbMobileFontPath.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbMobileFontPath.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbMobileFontPath.Location = New System.Drawing.Point(151, 440)
        Me.cmbMobileFontPath.Name = "cmbMobileFontPath"
        Me.cmbMobileFontPath.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbMobileFontPath.Size = New System.Drawing.Size(329, 22)
        Me.cmbMobileFontPath.TabIndex = 60
        Me.cmbMobileFontPath.TabStop = False
        Me.cmbMobileFontPath.Visible = False
        '
        '_fraOptions_3
        '
        Me._fraOptions_3.BackColor = System.Drawing.SystemColors.Highlight
        Me._fraOptions_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._fraOptions_3.Controls.Add(Me.BookMarkColorPickerPanel)
        Me._fraOptions_3.Controls.Add(Me.tbTextEditorPathTo)
        Me._fraOptions_3.Controls.Add(Me._chbOptions_9)
        Me._fraOptions_3.Controls.Add(Me.CheckBox1)
        Me._fraOptions_3.Controls.Add(Me.GroupBox2)
        Me._fraOptions_3.Controls.Add(Me._lblOptions_4)
        Me._fraOptions_3.Controls.Add(Me._chbOptions_3)
        Me._fraOptions_3.Controls.Add(Me._chbOptions_4)
        Me._fraOptions_3.Controls.Add(Me._chbOptions_2)
        Me._fraOptions_3.Controls.Add(Me.GroupBox1)
        Me._fraOptions_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._fraOptions_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._fraOptions_3.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._fraOptions_3.Location = New System.Drawing.Point(15, 49)
        Me._fraOptions_3.Name = "_fraOptions_3"
        Me._fraOptions_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._fraOptions_3.Size = New System.Drawing.Size(691, 281)
        Me._fraOptions_3.TabIndex = 99
        Me._fraOptions_3.Text = "Frame2"
        Me._fraOptions_3.Visible = False
        '
        'BookMarkColorPickerPanel
        '
        Me.BookMarkColorPickerPanel.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.BookMarkColorPickerPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BookMarkColorPickerPanel.Controls.Add(Me.Label1)
        Me.BookMarkColorPickerPanel.Controls.Add(Me.cmdCancelBookMarkColor)
        Me.BookMarkColorPickerPanel.Controls.Add(Me.cmdOkayBookMarkColor)
        Me.BookMarkColorPickerPanel.Controls.Add(Me.WebColorPicker1)
        Me.BookMarkColorPickerPanel.Location = New System.Drawing.Point(45, 69)
        Me.BookMarkColorPickerPanel.Name = "BookMarkColorPickerPanel"
        Me.BookMarkColorPickerPanel.Size = New System.Drawing.Size(416, 149)
        Me.BookMarkColorPickerPanel.TabIndex = 129
        Me.BookMarkColorPickerPanel.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(298, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(109, 12)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Select a Bookmark Color"
        '
        'cmdCancelBookMarkColor
        '
        Me.cmdCancelBookMarkColor.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.cmdCancelBookMarkColor.FlatAppearance.BorderColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.cmdCancelBookMarkColor.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.InactiveCaption
        Me.cmdCancelBookMarkColor.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.cmdCancelBookMarkColor.Location = New System.Drawing.Point(261, 120)
        Me.cmdCancelBookMarkColor.Name = "cmdCancelBookMarkColor"
        Me.cmdCancelBookMarkColor.Size = New System.Drawing.Size(68, 24)
        Me.cmdCancelBookMarkColor.TabIndex = 2
        Me.cmdCancelBookMarkColor.Text = "Cancel"
        Me.cmdCancelBookMarkColor.UseVisualStyleBackColor = False
        '
        'cmdOkayBookMarkColor
        '
        Me.cmdOkayBookMarkColor.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.cmdOkayBookMarkColor.FlatAppearance.BorderColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.cmdOkayBookMarkColor.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.InactiveCaption
        Me.cmdOkayBookMarkColor.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.cmdOkayBookMarkColor.Location = New System.Drawing.Point(335, 120)
        Me.cmdOkayBookMarkColor.Name = "cmdOkayBookMarkColor"
        Me.cmdOkayBookMarkColor.Size = New System.Drawing.Size(68, 24)
        Me.cmdOkayBookMarkColor.TabIndex = 1
        Me.cmdOkayBookMarkColor.Text = "Okay"
        Me.cmdOkayBookMarkColor.UseVisualStyleBackColor = False
        '
        'WebColorPicker1
        '
        Me.WebColorPicker1.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.WebColorPicker1.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.WebColorPicker1.Location = New System.Drawing.Point(3, 10)
        Me.WebColorPicker1.Name = "WebColorPicker1"
        Me.WebColorPicker1.Size = New System.Drawing.Size(412, 129)
        Me.WebColorPicker1.TabIndex = 0
        Me.WebColorPicker1.UCI_ChosenColor = System.Drawing.Color.Empty
        Me.WebColorPicker1.UCI_OriginalColor = System.Drawing.Color.Empty
        '
        'tbTextEditorPathTo
        '
        Me.tbTextEditorPathTo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tbTextEditorPathTo.Location = New System.Drawing.Point(14, 245)
        Me.tbTextEditorPathTo.Name = "tbTextEditorPathTo"
        Me.tbTextEditorPathTo.Size = New System.Drawing.Size(338, 13)
        Me.tbTextEditorPathTo.TabIndex = 126
        Me.tbTextEditorPathTo.TabStop = False
        Me.tbTextEditorPathTo.Visible = False
        '
        '_chbOptions_9
        '
        Me._chbOptions_9.BackColor = System.Drawing.SystemColors.Highlight
        Me._chbOptions_9.Cursor = System.Windows.Forms.Cursors.Default
        Me._chbOptions_9.Enabled = False
        Me._chbOptions_9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._chbOptions_9.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chbOptions_9.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._chbOptions_9.Location = New System.Drawing.Point(16, 102)
        Me._chbOptions_9.Name = "_chbOptions_9"
        Me._chbOptions_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chbOptions_9.Size = New System.Drawing.Size(281, 17)
        Me._chbOptions_9.TabIndex = 125
        Me._chbOptions_9.Text = "Automatically open last book viewed"
        Me._chbOptions_9.UseVisualStyleBackColor = False
        Me._chbOptions_9.Visible = False
        '
        'CheckBox1
        '
        Me.CheckBox1.BackColor = System.Drawing.SystemColors.Highlight
        Me.CheckBox1.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckBox1.Enabled = False
        Me.CheckBox1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox1.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.CheckBox1.Location = New System.Drawing.Point(358, 245)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckBox1.Size = New System.Drawing.Size(281, 17)
        Me.CheckBox1.TabIndex = 124
        Me.CheckBox1.TabStop = False
        Me.CheckBox1.Text = "Automatically open last book viewed"
        Me.CheckBox1.UseVisualStyleBackColor = False
        Me.CheckBox1.Visible = False
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.SystemColors.Highlight
        Me.GroupBox2.Controls.Add(Me.cmdBookmarkColorChange)
        Me.GroupBox2.Controls.Add(Me.pbBookmarkColorChip)
        Me.GroupBox2.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.GroupBox2.Location = New System.Drawing.Point(14, 125)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(143, 88)
        Me.GroupBox2.TabIndex = 122
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "BookMark Color "
        '
        'cmdBookmarkColorChange
        '
        Me.cmdBookmarkColorChange.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.cmdBookmarkColorChange.FlatAppearance.BorderColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.cmdBookmarkColorChange.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.cmdBookmarkColorChange.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.InactiveCaption
        Me.cmdBookmarkColorChange.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.cmdBookmarkColorChange.Location = New System.Drawing.Point(37, 51)
        Me.cmdBookmarkColorChange.Name = "cmdBookmarkColorChange"
        Me.cmdBookmarkColorChange.Size = New System.Drawing.Size(89, 30)
        Me.cmdBookmarkColorChange.TabIndex = 120
        Me.cmdBookmarkColorChange.Text = "Change..."
        Me.cmdBookmarkColorChange.UseVisualStyleBackColor = False
        '
        'pbBookmarkColorChip
        '
        Me.pbBookmarkColorChip.BackColor = System.Drawing.Color.Green
        Me.pbBookmarkColorChip.Location = New System.Drawing.Point(14, 19)
        Me.pbBookmarkColorChip.Name = "pbBookmarkColorChip"
        Me.pbBookmarkColorChip.Size = New System.Drawing.Size(8, 59)
        Me.pbBookmarkColorChip.TabIndex = 119
        Me.pbBookmarkColorChip.TabStop = False
        '
        '_lblOptions_4
        '
        Me._lblOptions_4.BackColor = System.Drawing.Color.Transparent
        Me._lblOptions_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblOptions_4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblOptions_4.ForeColor = System.Drawing.Color.White
        Me._lblOptions_4.Location = New System.Drawing.Point(13, 8)
        Me._lblOptions_4.Name = "_lblOptions_4"
        Me._lblOptions_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblOptions_4.Size = New System.Drawing.Size(233, 17)
        Me._lblOptions_4.TabIndex = 113
        Me._lblOptions_4.Text = "Program Behavior"
        '
        '_chbOptions_3
        '
        Me._chbOptions_3.BackColor = System.Drawing.SystemColors.Highlight
        Me._chbOptions_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._chbOptions_3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._chbOptions_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chbOptions_3.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._chbOptions_3.Location = New System.Drawing.Point(16, 48)
        Me._chbOptions_3.Name = "_chbOptions_3"
        Me._chbOptions_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chbOptions_3.Size = New System.Drawing.Size(273, 17)
        Me._chbOptions_3.TabIndex = 102
        Me._chbOptions_3.Text = "Automatically set bookmark when a book is closed"
        Me._chbOptions_3.UseVisualStyleBackColor = False
        '
        '_chbOptions_4
        '
        Me._chbOptions_4.BackColor = System.Drawing.SystemColors.Highlight
        Me._chbOptions_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._chbOptions_4.Enabled = False
        Me._chbOptions_4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._chbOptions_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chbOptions_4.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._chbOptions_4.Location = New System.Drawing.Point(16, 66)
        Me._chbOptions_4.Name = "_chbOptions_4"
        Me._chbOptions_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chbOptions_4.Size = New System.Drawing.Size(265, 17)
        Me._chbOptions_4.TabIndex = 101
        Me._chbOptions_4.TabStop = False
        Me._chbOptions_4.Text = "Start Program in Full Screen mode"
        Me._chbOptions_4.UseVisualStyleBackColor = False
        Me._chbOptions_4.Visible = False
        '
        '_chbOptions_2
        '
        Me._chbOptions_2.BackColor = System.Drawing.SystemColors.Highlight
        Me._chbOptions_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._chbOptions_2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._chbOptions_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chbOptions_2.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._chbOptions_2.Location = New System.Drawing.Point(16, 84)
        Me._chbOptions_2.Name = "_chbOptions_2"
        Me._chbOptions_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chbOptions_2.Size = New System.Drawing.Size(265, 17)
        Me._chbOptions_2.TabIndex = 100
        Me._chbOptions_2.Text = "Start Program with Single-click page turning on"
        Me._chbOptions_2.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.GroupBox1.Controls.Add(Me.cmdLocateTextEditor)
        Me.GroupBox1.Controls.Add(Me.rbSelectTextEditor)
        Me.GroupBox1.Controls.Add(Me.rbDefaultTextEditor)
        Me.GroupBox1.Controls.Add(Me.lblTexEditorName)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.ForeColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.GroupBox1.Location = New System.Drawing.Point(209, 151)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(353, 82)
        Me.GroupBox1.TabIndex = 128
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Text Editor Preference"
        Me.GroupBox1.Visible = False
        '
        'cmdLocateTextEditor
        '
        Me.cmdLocateTextEditor.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.cmdLocateTextEditor.FlatAppearance.BorderColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.cmdLocateTextEditor.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.cmdLocateTextEditor.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.InactiveCaption
        Me.cmdLocateTextEditor.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.cmdLocateTextEditor.Location = New System.Drawing.Point(267, 46)
        Me.cmdLocateTextEditor.Name = "cmdLocateTextEditor"
        Me.cmdLocateTextEditor.Size = New System.Drawing.Size(74, 25)
        Me.cmdLocateTextEditor.TabIndex = 131
        Me.cmdLocateTextEditor.TabStop = False
        Me.cmdLocateTextEditor.Text = "Locate..."
        Me.cmdLocateTextEditor.UseVisualStyleBackColor = False
        '
        'rbSelectTextEditor
        '
        Me.rbSelectTextEditor.AutoSize = True
        Me.rbSelectTextEditor.Location = New System.Drawing.Point(115, 50)
        Me.rbSelectTextEditor.Name = "rbSelectTextEditor"
        Me.rbSelectTextEditor.Size = New System.Drawing.Size(146, 18)
        Me.rbSelectTextEditor.TabIndex = 130
        Me.rbSelectTextEditor.Text = "Choose specific program"
        Me.rbSelectTextEditor.UseVisualStyleBackColor = True
        '
        'rbDefaultTextEditor
        '
        Me.rbDefaultTextEditor.AutoSize = True
        Me.rbDefaultTextEditor.Checked = True
        Me.rbDefaultTextEditor.Location = New System.Drawing.Point(15, 50)
        Me.rbDefaultTextEditor.Name = "rbDefaultTextEditor"
        Me.rbDefaultTextEditor.Size = New System.Drawing.Size(81, 18)
        Me.rbDefaultTextEditor.TabIndex = 129
        Me.rbDefaultTextEditor.TabStop = True
        Me.rbDefaultTextEditor.Text = "Use Default"
        Me.rbDefaultTextEditor.UseVisualStyleBackColor = True
        '
        'lblTexEditorName
        '
        Me.lblTexEditorName.AutoSize = True
        Me.lblTexEditorName.Location = New System.Drawing.Point(114, 26)
        Me.lblTexEditorName.Name = "lblTexEditorName"
        Me.lblTexEditorName.Size = New System.Drawing.Size(47, 14)
        Me.lblTexEditorName.TabIndex = 128
        Me.lblTexEditorName.Text = "Notepad"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(47, 26)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(61, 14)
        Me.Label10.TabIndex = 127
        Me.Label10.Text = "Text Editor:"
        '
        '_fraOptions_2
        '
        Me._fraOptions_2.BackColor = System.Drawing.SystemColors.Highlight
        Me._fraOptions_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._fraOptions_2.Controls.Add(Me._chbOptions_7)
        Me._fraOptions_2.Controls.Add(Me._chbOptions_8)
        Me._fraOptions_2.Controls.Add(Me.cmdSetCategoriesPic)
        Me._fraOptions_2.Controls.Add(Me._optCategoriesPic_1)
        Me._fraOptions_2.Controls.Add(Me._optCategoriesPic_0)
        Me._fraOptions_2.Controls.Add(Me.Frame1)
        Me._fraOptions_2.Controls.Add(Me.fraCommentPic)
        Me._fraOptions_2.Controls.Add(Me._chbOptions_5)
        Me._fraOptions_2.Controls.Add(Me._chbOptions_6)
        Me._fraOptions_2.Controls.Add(Me._imgCategoriesDefault_1)
        Me._fraOptions_2.Controls.Add(Me._imgCategoriesDefault_0)
        Me._fraOptions_2.Controls.Add(Me._lblOptions_16)
        Me._fraOptions_2.Controls.Add(Me._lblOptions_13)
        Me._fraOptions_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._fraOptions_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._fraOptions_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._fraOptions_2.Location = New System.Drawing.Point(15, 49)
        Me._fraOptions_2.Name = "_fraOptions_2"
        Me._fraOptions_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._fraOptions_2.Size = New System.Drawing.Size(691, 281)
        Me._fraOptions_2.TabIndex = 4
        Me._fraOptions_2.Visible = False
        '
        '_chbOptions_7
        '
        Me._chbOptions_7.BackColor = System.Drawing.SystemColors.Highlight
        Me._chbOptions_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._chbOptions_7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._chbOptions_7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chbOptions_7.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._chbOptions_7.Location = New System.Drawing.Point(32, 80)
        Me._chbOptions_7.Name = "_chbOptions_7"
        Me._chbOptions_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chbOptions_7.Size = New System.Drawing.Size(273, 17)
        Me._chbOptions_7.TabIndex = 106
        Me._chbOptions_7.Text = "Show Book Preview during click"
        Me._chbOptions_7.UseVisualStyleBackColor = False
        '
        '_optCategoriesPic_1
        '
        Me._optCategoriesPic_1.BackColor = System.Drawing.SystemColors.Highlight
        Me._optCategoriesPic_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._optCategoriesPic_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optCategoriesPic_1.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._optCategoriesPic_1.Location = New System.Drawing.Point(16, 202)
        Me._optCategoriesPic_1.Name = "_optCategoriesPic_1"
        Me._optCategoriesPic_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optCategoriesPic_1.Size = New System.Drawing.Size(190, 17)
        Me._optCategoriesPic_1.TabIndex = 23
        Me._optCategoriesPic_1.TabStop = True
        Me._optCategoriesPic_1.Text = "Use Custom picture in Categories"
        Me._optCategoriesPic_1.UseVisualStyleBackColor = False
        '
        '_optCategoriesPic_0
        '
        Me._optCategoriesPic_0.BackColor = System.Drawing.SystemColors.Highlight
        Me._optCategoriesPic_0.Checked = True
        Me._optCategoriesPic_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._optCategoriesPic_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optCategoriesPic_0.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._optCategoriesPic_0.Location = New System.Drawing.Point(16, 184)
        Me._optCategoriesPic_0.Name = "_optCategoriesPic_0"
        Me._optCategoriesPic_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optCategoriesPic_0.Size = New System.Drawing.Size(190, 17)
        Me._optCategoriesPic_0.TabIndex = 22
        Me._optCategoriesPic_0.TabStop = True
        Me._optCategoriesPic_0.Text = "Use Default picture in Categories"
        Me._optCategoriesPic_0.UseVisualStyleBackColor = False
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Highlight
        Me.Frame1.Controls.Add(Me.cmdSetPreviewPic)
        Me.Frame1.Controls.Add(Me._optPreviewPic_1)
        Me.Frame1.Controls.Add(Me._optPreviewPic_0)
        Me.Frame1.Controls.Add(Me._imgPreviewDefault_1)
        Me.Frame1.Controls.Add(Me._imgPreviewDefault_0)
        Me.Frame1.Controls.Add(Me._lblOptions_14)
        Me.Frame1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Frame1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Frame1.Location = New System.Drawing.Point(336, 16)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(321, 141)
        Me.Frame1.TabIndex = 13
        '
        '_optPreviewPic_1
        '
        Me._optPreviewPic_1.BackColor = System.Drawing.SystemColors.Highlight
        Me._optPreviewPic_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._optPreviewPic_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optPreviewPic_1.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._optPreviewPic_1.Location = New System.Drawing.Point(0, 67)
        Me._optPreviewPic_1.Name = "_optPreviewPic_1"
        Me._optPreviewPic_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optPreviewPic_1.Size = New System.Drawing.Size(226, 15)
        Me._optPreviewPic_1.TabIndex = 16
        Me._optPreviewPic_1.TabStop = True
        Me._optPreviewPic_1.Text = "Use Custom Picture under Preview"
        Me._optPreviewPic_1.UseVisualStyleBackColor = False
        '
        '_optPreviewPic_0
        '
        Me._optPreviewPic_0.BackColor = System.Drawing.SystemColors.Highlight
        Me._optPreviewPic_0.Checked = True
        Me._optPreviewPic_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._optPreviewPic_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optPreviewPic_0.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._optPreviewPic_0.Location = New System.Drawing.Point(0, 48)
        Me._optPreviewPic_0.Name = "_optPreviewPic_0"
        Me._optPreviewPic_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optPreviewPic_0.Size = New System.Drawing.Size(226, 17)
        Me._optPreviewPic_0.TabIndex = 14
        Me._optPreviewPic_0.TabStop = True
        Me._optPreviewPic_0.Text = "Use Default Picture under Preview"
        Me._optPreviewPic_0.UseVisualStyleBackColor = False
        '
        '_imgPreviewDefault_0
        '
        Me._imgPreviewDefault_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgPreviewDefault_0.Image = CType(resources.GetObject("_imgPreviewDefault_0.Image"), System.Drawing.Image)
        Me._imgPreviewDefault_0.Location = New System.Drawing.Point(232, 0)
        Me._imgPreviewDefault_0.Name = "_imgPreviewDefault_0"
        Me._imgPreviewDefault_0.Size = New System.Drawing.Size(81, 137)
        Me._imgPreviewDefault_0.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._imgPreviewDefault_0.TabIndex = 22
        Me._imgPreviewDefault_0.TabStop = False
        '
        '_lblOptions_14
        '
        Me._lblOptions_14.BackColor = System.Drawing.Color.Transparent
        Me._lblOptions_14.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblOptions_14.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblOptions_14.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._lblOptions_14.Location = New System.Drawing.Point(0, 24)
        Me._lblOptions_14.Name = "_lblOptions_14"
        Me._lblOptions_14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblOptions_14.Size = New System.Drawing.Size(241, 17)
        Me._lblOptions_14.TabIndex = 20
        Me._lblOptions_14.Text = "Right Panel Background (320 by 500 pixels)"
        '
        'fraCommentPic
        '
        Me.fraCommentPic.BackColor = System.Drawing.SystemColors.Highlight
        Me.fraCommentPic.Controls.Add(Me.cmdSetCommentPic)
        Me.fraCommentPic.Controls.Add(Me._optCommentPic_1)
        Me.fraCommentPic.Controls.Add(Me._optCommentPic_0)
        Me.fraCommentPic.Controls.Add(Me._lblOptions_15)
        Me.fraCommentPic.Controls.Add(Me._imgCommentDefault_1)
        Me.fraCommentPic.Controls.Add(Me._imgCommentDefault_0)
        Me.fraCommentPic.Cursor = System.Windows.Forms.Cursors.Default
        Me.fraCommentPic.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraCommentPic.ForeColor = System.Drawing.SystemColors.WindowText
        Me.fraCommentPic.Location = New System.Drawing.Point(336, 160)
        Me.fraCommentPic.Name = "fraCommentPic"
        Me.fraCommentPic.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraCommentPic.Size = New System.Drawing.Size(329, 89)
        Me.fraCommentPic.TabIndex = 11
        '
        '_optCommentPic_1
        '
        Me._optCommentPic_1.BackColor = System.Drawing.SystemColors.Highlight
        Me._optCommentPic_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._optCommentPic_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optCommentPic_1.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._optCommentPic_1.Location = New System.Drawing.Point(0, 43)
        Me._optCommentPic_1.Name = "_optCommentPic_1"
        Me._optCommentPic_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optCommentPic_1.Size = New System.Drawing.Size(226, 17)
        Me._optCommentPic_1.TabIndex = 17
        Me._optCommentPic_1.TabStop = True
        Me._optCommentPic_1.Text = "Use Custom Picture under Comment"
        Me._optCommentPic_1.UseVisualStyleBackColor = False
        '
        '_optCommentPic_0
        '
        Me._optCommentPic_0.BackColor = System.Drawing.SystemColors.Highlight
        Me._optCommentPic_0.Checked = True
        Me._optCommentPic_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._optCommentPic_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optCommentPic_0.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._optCommentPic_0.Location = New System.Drawing.Point(0, 24)
        Me._optCommentPic_0.Name = "_optCommentPic_0"
        Me._optCommentPic_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optCommentPic_0.Size = New System.Drawing.Size(226, 17)
        Me._optCommentPic_0.TabIndex = 15
        Me._optCommentPic_0.TabStop = True
        Me._optCommentPic_0.Text = "Use Default Picture under Comment"
        Me._optCommentPic_0.UseVisualStyleBackColor = False
        '
        '_lblOptions_15
        '
        Me._lblOptions_15.BackColor = System.Drawing.Color.Transparent
        Me._lblOptions_15.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblOptions_15.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblOptions_15.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._lblOptions_15.Location = New System.Drawing.Point(0, 0)
        Me._lblOptions_15.Name = "_lblOptions_15"
        Me._lblOptions_15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblOptions_15.Size = New System.Drawing.Size(241, 17)
        Me._lblOptions_15.TabIndex = 21
        Me._lblOptions_15.Text = "Comment Background (392 by 193 pixels)"
        '
        '_imgCommentDefault_0
        '
        Me._imgCommentDefault_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgCommentDefault_0.Image = CType(resources.GetObject("_imgCommentDefault_0.Image"), System.Drawing.Image)
        Me._imgCommentDefault_0.Location = New System.Drawing.Point(232, 22)
        Me._imgCommentDefault_0.Name = "_imgCommentDefault_0"
        Me._imgCommentDefault_0.Size = New System.Drawing.Size(89, 49)
        Me._imgCommentDefault_0.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._imgCommentDefault_0.TabIndex = 23
        Me._imgCommentDefault_0.TabStop = False
        '
        '_chbOptions_5
        '
        Me._chbOptions_5.BackColor = System.Drawing.SystemColors.Highlight
        Me._chbOptions_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._chbOptions_5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._chbOptions_5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chbOptions_5.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._chbOptions_5.Location = New System.Drawing.Point(32, 48)
        Me._chbOptions_5.Name = "_chbOptions_5"
        Me._chbOptions_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chbOptions_5.Size = New System.Drawing.Size(273, 17)
        Me._chbOptions_5.TabIndex = 6
        Me._chbOptions_5.Text = "Show Book comment section on start up"
        Me._chbOptions_5.UseVisualStyleBackColor = False
        '
        '_chbOptions_6
        '
        Me._chbOptions_6.BackColor = System.Drawing.SystemColors.Highlight
        Me._chbOptions_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._chbOptions_6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._chbOptions_6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chbOptions_6.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._chbOptions_6.Location = New System.Drawing.Point(32, 64)
        Me._chbOptions_6.Name = "_chbOptions_6"
        Me._chbOptions_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chbOptions_6.Size = New System.Drawing.Size(265, 17)
        Me._chbOptions_6.TabIndex = 5
        Me._chbOptions_6.Text = "Show Book Preview on start up"
        Me._chbOptions_6.UseVisualStyleBackColor = False
        '
        '_imgCategoriesDefault_0
        '
        Me._imgCategoriesDefault_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgCategoriesDefault_0.Image = CType(resources.GetObject("_imgCategoriesDefault_0.Image"), System.Drawing.Image)
        Me._imgCategoriesDefault_0.Location = New System.Drawing.Point(212, 182)
        Me._imgCategoriesDefault_0.Name = "_imgCategoriesDefault_0"
        Me._imgCategoriesDefault_0.Size = New System.Drawing.Size(105, 41)
        Me._imgCategoriesDefault_0.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._imgCategoriesDefault_0.TabIndex = 108
        Me._imgCategoriesDefault_0.TabStop = False
        '
        '_lblOptions_16
        '
        Me._lblOptions_16.BackColor = System.Drawing.Color.Transparent
        Me._lblOptions_16.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblOptions_16.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblOptions_16.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._lblOptions_16.Location = New System.Drawing.Point(15, 160)
        Me._lblOptions_16.Name = "_lblOptions_16"
        Me._lblOptions_16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblOptions_16.Size = New System.Drawing.Size(282, 17)
        Me._lblOptions_16.TabIndex = 25
        Me._lblOptions_16.Text = "Categories Screen Background (350 by 120 pixels)"
        '
        '_lblOptions_13
        '
        Me._lblOptions_13.BackColor = System.Drawing.Color.Transparent
        Me._lblOptions_13.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblOptions_13.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblOptions_13.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._lblOptions_13.Location = New System.Drawing.Point(15, 8)
        Me._lblOptions_13.Name = "_lblOptions_13"
        Me._lblOptions_13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblOptions_13.Size = New System.Drawing.Size(153, 17)
        Me._lblOptions_13.TabIndex = 12
        Me._lblOptions_13.Text = "Program Layout"
        '
        '_fraOptions_0
        '
        Me._fraOptions_0.BackColor = System.Drawing.SystemColors.Highlight
        Me._fraOptions_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._fraOptions_0.Controls.Add(Me.fraAgentControls)
        Me._fraOptions_0.Controls.Add(Me.fraSAPIControls)
        Me._fraOptions_0.Controls.Add(Me._optSpeechPlatform_1)
        Me._fraOptions_0.Controls.Add(Me._optSpeechPlatform_0)
        Me._fraOptions_0.Controls.Add(Me._lblOptions_7)
        Me._fraOptions_0.Controls.Add(Me._lblOptions_5)
        Me._fraOptions_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._fraOptions_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._fraOptions_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._fraOptions_0.Location = New System.Drawing.Point(15, 49)
        Me._fraOptions_0.Name = "_fraOptions_0"
        Me._fraOptions_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._fraOptions_0.Size = New System.Drawing.Size(691, 281)
        Me._fraOptions_0.TabIndex = 2
        Me._fraOptions_0.Visible = False
        '
        'fraAgentControls
        '
        Me.fraAgentControls.BackColor = System.Drawing.SystemColors.Highlight
        Me.fraAgentControls.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.fraAgentControls.Controls.Add(Me.Panel2)
        Me.fraAgentControls.Controls.Add(Me.fraScaleAgent)
        Me.fraAgentControls.Controls.Add(Me._tbOptions_0)
        Me.fraAgentControls.Controls.Add(Me._chbOptions_1)
        Me.fraAgentControls.Controls.Add(Me.cmdTestVoice)
        Me.fraAgentControls.Controls.Add(Me._chbOptions_0)
        Me.fraAgentControls.Controls.Add(Me._lblOptions_0)
        Me.fraAgentControls.Controls.Add(Me._lblOptions_18)
        Me.fraAgentControls.Cursor = System.Windows.Forms.Cursors.Default
        Me.fraAgentControls.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraAgentControls.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.fraAgentControls.Location = New System.Drawing.Point(-1, 71)
        Me.fraAgentControls.Name = "fraAgentControls"
        Me.fraAgentControls.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraAgentControls.Size = New System.Drawing.Size(691, 209)
        Me.fraAgentControls.TabIndex = 64
        Me.fraAgentControls.Text = "Frame2"
        Me.fraAgentControls.Visible = False
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.SystemColors.Highlight
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me._lblOptions_17)
        Me.Panel2.Controls.Add(Me.cmdInstallAgent)
        Me.Panel2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Panel2.Font = New System.Drawing.Font("Arial Unicode MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Panel2.Location = New System.Drawing.Point(32, 133)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Panel2.Size = New System.Drawing.Size(256, 70)
        Me.Panel2.TabIndex = 106
        '
        '_lblOptions_17
        '
        Me._lblOptions_17.BackColor = System.Drawing.Color.Transparent
        Me._lblOptions_17.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblOptions_17.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblOptions_17.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._lblOptions_17.Location = New System.Drawing.Point(8, 6)
        Me._lblOptions_17.Name = "_lblOptions_17"
        Me._lblOptions_17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblOptions_17.Size = New System.Drawing.Size(174, 17)
        Me._lblOptions_17.TabIndex = 79
        Me._lblOptions_17.Text = "Repair MSAgent"
        '
        'fraScaleAgent
        '
        Me.fraScaleAgent.BackColor = System.Drawing.SystemColors.Highlight
        Me.fraScaleAgent.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.fraScaleAgent.Controls.Add(Me._optAgentScale_2)
        Me.fraScaleAgent.Controls.Add(Me.nudAgentSpeed)
        Me.fraScaleAgent.Controls.Add(Me._optAgentScale_1)
        Me.fraScaleAgent.Controls.Add(Me.nudAgentPitch)
        Me.fraScaleAgent.Controls.Add(Me._optAgentScale_0)
        Me.fraScaleAgent.Controls.Add(Me._lblOptions_8)
        Me.fraScaleAgent.Controls.Add(Me.cbAgentVoices)
        Me.fraScaleAgent.Controls.Add(Me._lblOptions_9)
        Me.fraScaleAgent.Controls.Add(Me._lblOptions_10)
        Me.fraScaleAgent.Controls.Add(Me._lblOptions_11)
        Me.fraScaleAgent.Cursor = System.Windows.Forms.Cursors.Default
        Me.fraScaleAgent.Font = New System.Drawing.Font("Arial Unicode MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraScaleAgent.ForeColor = System.Drawing.SystemColors.WindowText
        Me.fraScaleAgent.Location = New System.Drawing.Point(400, 28)
        Me.fraScaleAgent.Name = "fraScaleAgent"
        Me.fraScaleAgent.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraScaleAgent.Size = New System.Drawing.Size(256, 135)
        Me.fraScaleAgent.TabIndex = 67
        '
        'nudAgentSpeed
        '
        Me.nudAgentSpeed.Location = New System.Drawing.Point(188, 52)
        Me.nudAgentSpeed.Maximum = New Decimal(New Integer() {250, 0, 0, 0})
        Me.nudAgentSpeed.Minimum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.nudAgentSpeed.Name = "nudAgentSpeed"
        Me.nudAgentSpeed.Size = New System.Drawing.Size(55, 22)
        Me.nudAgentSpeed.TabIndex = 113
        Me.nudAgentSpeed.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'nudAgentPitch
        '
        Me.nudAgentPitch.Location = New System.Drawing.Point(65, 50)
        Me.nudAgentPitch.Maximum = New Decimal(New Integer() {400, 0, 0, 0})
        Me.nudAgentPitch.Minimum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.nudAgentPitch.Name = "nudAgentPitch"
        Me.nudAgentPitch.Size = New System.Drawing.Size(55, 22)
        Me.nudAgentPitch.TabIndex = 107
        Me.nudAgentPitch.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'cbAgentVoices
        '
        Me.cbAgentVoices.BackColor = System.Drawing.SystemColors.Window
        Me.cbAgentVoices.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbAgentVoices.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cbAgentVoices.IntegralHeight = False
        Me.cbAgentVoices.Items.AddRange(New Object() {"Adult Male #1, US English, L&H TruVoice", "Adult Male #2, US English, L&H TruVoice", "Adult Male #3, US English, L&H TruVoice", "Adult Male #4, US English, L&H TruVoice", "Adult Male #5, US English, L&H TruVoice", "Adult Male #6, US English, L&H TruVoice", "Adult Male #7, US English, L&H TruVoice", "Adult Male #8, US English, L&H TruVoice", "Adult Female #1, US English, L&H TruVoice", "Adult Female #2, US English, L&H TruVoice"})
        Me.cbAgentVoices.Location = New System.Drawing.Point(3, 26)
        Me.cbAgentVoices.Name = "cbAgentVoices"
        Me.cbAgentVoices.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cbAgentVoices.Size = New System.Drawing.Size(251, 23)
        Me.cbAgentVoices.TabIndex = 72
        '
        '_lblOptions_9
        '
        Me._lblOptions_9.BackColor = System.Drawing.Color.Transparent
        Me._lblOptions_9.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblOptions_9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblOptions_9.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._lblOptions_9.Location = New System.Drawing.Point(3, 10)
        Me._lblOptions_9.Name = "_lblOptions_9"
        Me._lblOptions_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblOptions_9.Size = New System.Drawing.Size(177, 17)
        Me._lblOptions_9.TabIndex = 80
        Me._lblOptions_9.Text = "Voice the character will use"
        '
        '_chbOptions_1
        '
        Me._chbOptions_1.BackColor = System.Drawing.SystemColors.Highlight
        Me._chbOptions_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._chbOptions_1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._chbOptions_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chbOptions_1.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._chbOptions_1.Location = New System.Drawing.Point(24, 56)
        Me._chbOptions_1.Name = "_chbOptions_1"
        Me._chbOptions_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chbOptions_1.Size = New System.Drawing.Size(313, 25)
        Me._chbOptions_1.TabIndex = 104
        Me._chbOptions_1.Text = "Minimize the program when it begins reading aloud"
        Me._chbOptions_1.UseVisualStyleBackColor = False
        '
        'cmdTestVoice
        '
        Me.cmdTestVoice.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.cmdTestVoice.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdTestVoice.FlatAppearance.BorderColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.cmdTestVoice.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.cmdTestVoice.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.cmdTestVoice.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTestVoice.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.cmdTestVoice.Location = New System.Drawing.Point(568, 176)
        Me.cmdTestVoice.Name = "cmdTestVoice"
        Me.cmdTestVoice.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdTestVoice.Size = New System.Drawing.Size(89, 25)
        Me.cmdTestVoice.TabIndex = 75
        Me.cmdTestVoice.TabStop = False
        Me.cmdTestVoice.Text = "Test Voice"
        Me.cmdTestVoice.UseVisualStyleBackColor = False
        '
        '_lblOptions_0
        '
        Me._lblOptions_0.BackColor = System.Drawing.Color.Transparent
        Me._lblOptions_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblOptions_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblOptions_0.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._lblOptions_0.Location = New System.Drawing.Point(8, 80)
        Me._lblOptions_0.Name = "_lblOptions_0"
        Me._lblOptions_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblOptions_0.Size = New System.Drawing.Size(233, 17)
        Me._lblOptions_0.TabIndex = 105
        Me._lblOptions_0.Text = "The program should address me as ..."
        '
        '_lblOptions_18
        '
        Me._lblOptions_18.BackColor = System.Drawing.Color.Transparent
        Me._lblOptions_18.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblOptions_18.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblOptions_18.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._lblOptions_18.Location = New System.Drawing.Point(208, 8)
        Me._lblOptions_18.Name = "_lblOptions_18"
        Me._lblOptions_18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblOptions_18.Size = New System.Drawing.Size(214, 17)
        Me._lblOptions_18.TabIndex = 78
        Me._lblOptions_18.Text = "MSAgent Settings"
        Me._lblOptions_18.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'fraSAPIControls
        '
        Me.fraSAPIControls.BackColor = System.Drawing.SystemColors.Highlight
        Me.fraSAPIControls.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.fraSAPIControls.Controls.Add(Me.VoiceRateSldr)
        Me.fraSAPIControls.Controls.Add(Me.chkHighlightWordsPreference)
        Me.fraSAPIControls.Controls.Add(Me.AudioOutputCB)
        Me.fraSAPIControls.Controls.Add(Me.FormatCB)
        Me.fraSAPIControls.Controls.Add(Me.VoiceCB)
        Me.fraSAPIControls.Controls.Add(Me.StopBtn)
        Me.fraSAPIControls.Controls.Add(Me.SpeakBtn)
        Me.fraSAPIControls.Controls.Add(Me.Label7)
        Me.fraSAPIControls.Controls.Add(Me.Label6)
        Me.fraSAPIControls.Controls.Add(Me.Label5)
        Me.fraSAPIControls.Controls.Add(Me.Label4)
        Me.fraSAPIControls.Controls.Add(Me.Label3)
        Me.fraSAPIControls.Controls.Add(Me._lblOptions_3)
        Me.fraSAPIControls.Controls.Add(Me.VoiceVolumeSldr)
        Me.fraSAPIControls.Cursor = System.Windows.Forms.Cursors.Default
        Me.fraSAPIControls.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraSAPIControls.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraSAPIControls.Location = New System.Drawing.Point(-1, 88)
        Me.fraSAPIControls.Name = "fraSAPIControls"
        Me.fraSAPIControls.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraSAPIControls.Size = New System.Drawing.Size(691, 197)
        Me.fraSAPIControls.TabIndex = 63
        '
        'chkHighlightWordsPreference
        '
        Me.chkHighlightWordsPreference.BackColor = System.Drawing.SystemColors.Highlight
        Me.chkHighlightWordsPreference.Checked = True
        Me.chkHighlightWordsPreference.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkHighlightWordsPreference.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkHighlightWordsPreference.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkHighlightWordsPreference.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.chkHighlightWordsPreference.Location = New System.Drawing.Point(40, 56)
        Me.chkHighlightWordsPreference.Name = "chkHighlightWordsPreference"
        Me.chkHighlightWordsPreference.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkHighlightWordsPreference.Size = New System.Drawing.Size(209, 17)
        Me.chkHighlightWordsPreference.TabIndex = 96
        Me.chkHighlightWordsPreference.Text = "Highlight words when speaking"
        Me.chkHighlightWordsPreference.UseVisualStyleBackColor = False
        '
        'AudioOutputCB
        '
        Me.AudioOutputCB.BackColor = System.Drawing.SystemColors.Window
        Me.AudioOutputCB.Cursor = System.Windows.Forms.Cursors.Default
        Me.AudioOutputCB.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.AudioOutputCB.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AudioOutputCB.ForeColor = System.Drawing.SystemColors.WindowText
        Me.AudioOutputCB.Location = New System.Drawing.Point(72, 146)
        Me.AudioOutputCB.Name = "AudioOutputCB"
        Me.AudioOutputCB.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.AudioOutputCB.Size = New System.Drawing.Size(220, 22)
        Me.AudioOutputCB.TabIndex = 88
        '
        'FormatCB
        '
        Me.FormatCB.BackColor = System.Drawing.SystemColors.Window
        Me.FormatCB.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormatCB.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.FormatCB.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormatCB.ForeColor = System.Drawing.SystemColors.WindowText
        Me.FormatCB.Location = New System.Drawing.Point(392, 70)
        Me.FormatCB.Name = "FormatCB"
        Me.FormatCB.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FormatCB.Size = New System.Drawing.Size(220, 22)
        Me.FormatCB.TabIndex = 87
        '
        'VoiceCB
        '
        Me.VoiceCB.BackColor = System.Drawing.SystemColors.Window
        Me.VoiceCB.Cursor = System.Windows.Forms.Cursors.Default
        Me.VoiceCB.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.VoiceCB.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VoiceCB.ForeColor = System.Drawing.SystemColors.WindowText
        Me.VoiceCB.Location = New System.Drawing.Point(392, 44)
        Me.VoiceCB.Name = "VoiceCB"
        Me.VoiceCB.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.VoiceCB.Size = New System.Drawing.Size(220, 22)
        Me.VoiceCB.TabIndex = 86
        '
        'StopBtn
        '
        Me.StopBtn.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.StopBtn.Cursor = System.Windows.Forms.Cursors.Default
        Me.StopBtn.Enabled = False
        Me.StopBtn.FlatAppearance.BorderColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.StopBtn.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.StopBtn.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.StopBtn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.StopBtn.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StopBtn.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.StopBtn.Location = New System.Drawing.Point(144, 96)
        Me.StopBtn.Name = "StopBtn"
        Me.StopBtn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StopBtn.Size = New System.Drawing.Size(107, 24)
        Me.StopBtn.TabIndex = 85
        Me.StopBtn.Text = "Stop Test"
        Me.StopBtn.UseVisualStyleBackColor = False
        '
        'SpeakBtn
        '
        Me.SpeakBtn.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.SpeakBtn.Cursor = System.Windows.Forms.Cursors.Default
        Me.SpeakBtn.FlatAppearance.BorderColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.SpeakBtn.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.SpeakBtn.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.SpeakBtn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SpeakBtn.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SpeakBtn.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.SpeakBtn.Location = New System.Drawing.Point(24, 96)
        Me.SpeakBtn.Name = "SpeakBtn"
        Me.SpeakBtn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SpeakBtn.Size = New System.Drawing.Size(99, 24)
        Me.SpeakBtn.TabIndex = 84
        Me.SpeakBtn.Text = "Test Voice"
        Me.SpeakBtn.UseVisualStyleBackColor = False
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.Label7.Location = New System.Drawing.Point(15, 149)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(41, 25)
        Me.Label7.TabIndex = 95
        Me.Label7.Text = "Audio Output"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.Label6.Location = New System.Drawing.Point(320, 75)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(66, 17)
        Me.Label6.TabIndex = 94
        Me.Label6.Text = "Format"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.Label5.Location = New System.Drawing.Point(319, 113)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(66, 17)
        Me.Label5.TabIndex = 93
        Me.Label5.Text = "Volume"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.Label4.Location = New System.Drawing.Point(320, 158)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(66, 17)
        Me.Label4.TabIndex = 92
        Me.Label4.Text = "Rate"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.Label3.Location = New System.Drawing.Point(320, 48)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(66, 17)
        Me.Label3.TabIndex = 91
        Me.Label3.Text = "Voice"
        '
        '_lblOptions_3
        '
        Me._lblOptions_3.BackColor = System.Drawing.Color.Transparent
        Me._lblOptions_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblOptions_3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblOptions_3.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._lblOptions_3.Location = New System.Drawing.Point(200, 8)
        Me._lblOptions_3.Name = "_lblOptions_3"
        Me._lblOptions_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblOptions_3.Size = New System.Drawing.Size(214, 17)
        Me._lblOptions_3.TabIndex = 83
        Me._lblOptions_3.Text = "Speech API 5.x Settings"
        Me._lblOptions_3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_optSpeechPlatform_1
        '
        Me._optSpeechPlatform_1.BackColor = System.Drawing.SystemColors.Highlight
        Me._optSpeechPlatform_1.Checked = True
        Me._optSpeechPlatform_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._optSpeechPlatform_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optSpeechPlatform_1.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._optSpeechPlatform_1.Location = New System.Drawing.Point(232, 32)
        Me._optSpeechPlatform_1.Name = "_optSpeechPlatform_1"
        Me._optSpeechPlatform_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optSpeechPlatform_1.Size = New System.Drawing.Size(81, 17)
        Me._optSpeechPlatform_1.TabIndex = 28
        Me._optSpeechPlatform_1.TabStop = True
        Me._optSpeechPlatform_1.Text = "SAPI 5.x"
        Me._optSpeechPlatform_1.UseVisualStyleBackColor = False
        '
        '_optSpeechPlatform_0
        '
        Me._optSpeechPlatform_0.BackColor = System.Drawing.SystemColors.Highlight
        Me._optSpeechPlatform_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._optSpeechPlatform_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optSpeechPlatform_0.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._optSpeechPlatform_0.Location = New System.Drawing.Point(320, 32)
        Me._optSpeechPlatform_0.Name = "_optSpeechPlatform_0"
        Me._optSpeechPlatform_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optSpeechPlatform_0.Size = New System.Drawing.Size(81, 17)
        Me._optSpeechPlatform_0.TabIndex = 27
        Me._optSpeechPlatform_0.Text = "MSAgent"
        Me._optSpeechPlatform_0.UseVisualStyleBackColor = False
        '
        '_lblOptions_7
        '
        Me._lblOptions_7.BackColor = System.Drawing.Color.Transparent
        Me._lblOptions_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblOptions_7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblOptions_7.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._lblOptions_7.Location = New System.Drawing.Point(232, 16)
        Me._lblOptions_7.Name = "_lblOptions_7"
        Me._lblOptions_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblOptions_7.Size = New System.Drawing.Size(153, 17)
        Me._lblOptions_7.TabIndex = 97
        Me._lblOptions_7.Text = "Preferred Speech engine"
        '
        '_lblOptions_5
        '
        Me._lblOptions_5.BackColor = System.Drawing.Color.Transparent
        Me._lblOptions_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblOptions_5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblOptions_5.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._lblOptions_5.Location = New System.Drawing.Point(11, 8)
        Me._lblOptions_5.Name = "_lblOptions_5"
        Me._lblOptions_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblOptions_5.Size = New System.Drawing.Size(137, 17)
        Me._lblOptions_5.TabIndex = 3
        Me._lblOptions_5.Text = "Speech"
        '
        '_cmdFrames_3
        '
        Me._cmdFrames_3.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me._cmdFrames_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdFrames_3.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me._cmdFrames_3.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.InactiveCaption
        Me._cmdFrames_3.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.InactiveCaption
        Me._cmdFrames_3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._cmdFrames_3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdFrames_3.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me._cmdFrames_3.Location = New System.Drawing.Point(531, 25)
        Me._cmdFrames_3.Name = "_cmdFrames_3"
        Me._cmdFrames_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdFrames_3.Size = New System.Drawing.Size(175, 25)
        Me._cmdFrames_3.TabIndex = 98
        Me._cmdFrames_3.Text = "Program Behavior"
        Me._cmdFrames_3.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._cmdFrames_3.UseVisualStyleBackColor = False
        '
        'tbdummy
        '
        Me.tbdummy.AcceptsReturn = True
        Me.tbdummy.BackColor = System.Drawing.SystemColors.Window
        Me.tbdummy.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.tbdummy.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbdummy.ForeColor = System.Drawing.SystemColors.WindowText
        Me.tbdummy.Location = New System.Drawing.Point(32, 72)
        Me.tbdummy.MaxLength = 0
        Me.tbdummy.Name = "tbdummy"
        Me.tbdummy.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tbdummy.Size = New System.Drawing.Size(49, 20)
        Me.tbdummy.TabIndex = 62
        Me.tbdummy.TabStop = False
        '
        'coldiagBookmark
        '
        Me.coldiagBookmark.Color = System.Drawing.Color.ForestGreen
        '
        'iuc_FontPicker1
        '
        Me.iuc_FontPicker1.Location = New System.Drawing.Point(55, 456)
        Me.iuc_FontPicker1.Name = "iuc_FontPicker1"
        Me.iuc_FontPicker1.Size = New System.Drawing.Size(65, 33)
        Me.iuc_FontPicker1.TabIndex = 109
        Me.iuc_FontPicker1.UCI_FontFileNamesAndPaths = Nothing
        Me.iuc_FontPicker1.UCI_FontNames = Nothing
        Me.iuc_FontPicker1.UCI_KeyGuess = ""
        Me.iuc_FontPicker1.Visible = False
        '
        'frmOptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(730, 382)
        Me.Controls.Add(Me._fraOptions_1)
        Me.Controls.Add(Me._fraOptions_0)
        Me.Controls.Add(Me._fraOptions_3)
        Me.Controls.Add(Me.iuc_FontPicker1)
        Me.Controls.Add(Me._cmdFrames_2)
        Me.Controls.Add(Me._cmdFrames_1)
        Me.Controls.Add(Me._cmdFrames_0)
        Me.Controls.Add(Me._cmdOptions_1)
        Me.Controls.Add(Me._cmdOptions_0)
        Me.Controls.Add(Me.cmbMobileFontPath)
        Me.Controls.Add(Me._fraOptions_2)
        Me.Controls.Add(Me._cmdFrames_3)
        Me.Controls.Add(Me.tbdummy)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 23)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOptions"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Retro Reader Settings"
        CType(Me._imgPreviewDefault_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgCommentDefault_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgCategoriesDefault_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VoiceRateSldr, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VoiceVolumeSldr, System.ComponentModel.ISupportInitialize).EndInit()
        Me._fraOptions_1.ResumeLayout(False)
        Me._fraOptions_1.PerformLayout()
        Me.MobileBackgroundColorPickerPanel.ResumeLayout(False)
        Me.MobileBackgroundColorPickerPanel.PerformLayout()
        Me.MobileForegroundColorPickerPanel.ResumeLayout(False)
        Me.MobileForegroundColorPickerPanel.PerformLayout()
        Me.fraFontSize.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me._fraOptions_3.ResumeLayout(False)
        Me._fraOptions_3.PerformLayout()
        Me.BookMarkColorPickerPanel.ResumeLayout(False)
        Me.BookMarkColorPickerPanel.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.pbBookmarkColorChip, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me._fraOptions_2.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        CType(Me._imgPreviewDefault_0, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraCommentPic.ResumeLayout(False)
        CType(Me._imgCommentDefault_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgCategoriesDefault_0, System.ComponentModel.ISupportInitialize).EndInit()
        Me._fraOptions_0.ResumeLayout(False)
        Me.fraAgentControls.ResumeLayout(False)
        Me.fraAgentControls.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.fraScaleAgent.ResumeLayout(False)
        CType(Me.nudAgentSpeed, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudAgentPitch, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraSAPIControls.ResumeLayout(False)
        Me.fraSAPIControls.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
