Partial Class frmGutenbergCatalog
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGutenbergCatalog))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.lbBookSubjects = New System.Windows.Forms.ListBox()
        Me.lstvwBookListResults = New System.Windows.Forms.ListView()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.lblResults = New System.Windows.Forms.Label()
        Me.lstbxSubject = New System.Windows.Forms.ListBox()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.tbSearchCriteria = New System.Windows.Forms.TextBox()
        Me.lstbxFoundCriteria = New System.Windows.Forms.ListBox()
        Me.rbSubject = New System.Windows.Forms.RadioButton()
        Me.rbContributor = New System.Windows.Forms.RadioButton()
        Me.rbCreator = New System.Windows.Forms.RadioButton()
        Me.rbEText = New System.Windows.Forms.RadioButton()
        Me.rbMetaData = New System.Windows.Forms.RadioButton()
        Me.lstbxCreator = New System.Windows.Forms.ListBox()
        Me.lstbxContributor = New System.Windows.Forms.ListBox()
        Me.pnlLoading = New System.Windows.Forms.Panel()
        Me.progbarLoading = New System.Windows.Forms.ProgressBar()
        Me.lblLoading = New System.Windows.Forms.Label()
        Me.lstbxTitle = New System.Windows.Forms.ListBox()
        Me.pnlTitle = New System.Windows.Forms.Panel()
        Me.lblTitleCountOfContributorWorks = New System.Windows.Forms.Label()
        Me.lblTitleCountOfAuthorWorks = New System.Windows.Forms.Label()
        Me.pnlAuthor = New System.Windows.Forms.Panel()
        Me.lblInitials = New System.Windows.Forms.Label()
        Me.lblCountOfWorks = New System.Windows.Forms.Label()
        Me.lblDied = New System.Windows.Forms.Label()
        Me.lblBorn = New System.Windows.Forms.Label()
        Me.lblNormalizedName = New System.Windows.Forms.Label()
        Me.pnlContributor = New System.Windows.Forms.Panel()
        Me.lblConRole = New System.Windows.Forms.Label()
        Me.lblConInitials = New System.Windows.Forms.Label()
        Me.lblConCountOfWorks = New System.Windows.Forms.Label()
        Me.lblConDied = New System.Windows.Forms.Label()
        Me.lblConBorn = New System.Windows.Forms.Label()
        Me.lblConNormalizedName = New System.Windows.Forms.Label()
        Me.pnlSubject = New System.Windows.Forms.Panel()
        Me.lblCountPerSubject = New System.Windows.Forms.Label()
        Me.pnlMetadata = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.tbMetaChapters = New System.Windows.Forms.TextBox()
        Me.lblDescription = New System.Windows.Forms.Label()
        Me.lblTitleID = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.pnlBook = New System.Windows.Forms.Panel()
        Me.tbBookAltTitle = New System.Windows.Forms.TextBox()
        Me.cbBookTOC = New System.Windows.Forms.ComboBox()
        Me.tbeTextID = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmdMoreContributor = New System.Windows.Forms.Button()
        Me.cmdMoreAuthor = New System.Windows.Forms.Button()
        Me.cmdShowAll = New System.Windows.Forms.Button()
        Me.lblBookRights = New System.Windows.Forms.LinkLabel()
        Me.cbBookCreators = New System.Windows.Forms.ComboBox()
        Me.cbBookContributor = New System.Windows.Forms.ComboBox()
        Me.tbBookTitle = New System.Windows.Forms.TextBox()
        Me.tbBookDescription = New System.Windows.Forms.TextBox()
        Me.DataRepeater1 = New Microsoft.VisualBasic.PowerPacks.DataRepeater()
        Me.tbDRFileName = New System.Windows.Forms.TextBox()
        Me.cmdEditFile = New System.Windows.Forms.Button()
        Me.lblDRFormat = New System.Windows.Forms.Label()
        Me.lblDRAvailableLocally = New System.Windows.Forms.Label()
        Me.lblDRUpdated = New System.Windows.Forms.Label()
        Me.lblDRSize = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.cmdOpenFile = New System.Windows.Forms.Button()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblBookCategory = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lblBookLanguage = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lblBookCreated = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblBookPublisher = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label99 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.chbMatchCase = New System.Windows.Forms.CheckBox()
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.pnlLoading.SuspendLayout()
        Me.pnlTitle.SuspendLayout()
        Me.pnlAuthor.SuspendLayout()
        Me.pnlContributor.SuspendLayout()
        Me.pnlSubject.SuspendLayout()
        Me.pnlMetadata.SuspendLayout()
        Me.pnlBook.SuspendLayout()
        Me.DataRepeater1.ItemTemplate.SuspendLayout()
        Me.DataRepeater1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lbBookSubjects
        '
        Me.lbBookSubjects.BackColor = System.Drawing.SystemColors.Info
        Me.lbBookSubjects.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lbBookSubjects.Font = New System.Drawing.Font("Arial Unicode MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbBookSubjects.ForeColor = System.Drawing.SystemColors.InfoText
        Me.lbBookSubjects.FormattingEnabled = True
        Me.lbBookSubjects.IntegralHeight = False
        Me.lbBookSubjects.Location = New System.Drawing.Point(8, 251)
        Me.lbBookSubjects.Name = "lbBookSubjects"
        Me.lbBookSubjects.Size = New System.Drawing.Size(346, 86)
        Me.lbBookSubjects.TabIndex = 22
        Me.ToolTip1.SetToolTip(Me.lbBookSubjects, "Double click a subject to filter on it.")
        '
        'lstvwBookListResults
        '
        Me.lstvwBookListResults.Activation = System.Windows.Forms.ItemActivation.OneClick
        Me.lstvwBookListResults.BackColor = System.Drawing.SystemColors.Info
        Me.lstvwBookListResults.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstvwBookListResults.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.lstvwBookListResults.Font = New System.Drawing.Font("Arial Unicode MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstvwBookListResults.ForeColor = System.Drawing.SystemColors.InfoText
        Me.lstvwBookListResults.FullRowSelect = True
        Me.lstvwBookListResults.GridLines = True
        Me.lstvwBookListResults.HotTracking = True
        Me.lstvwBookListResults.HoverSelection = True
        Me.lstvwBookListResults.LabelEdit = True
        Me.lstvwBookListResults.Location = New System.Drawing.Point(3, 216)
        Me.lstvwBookListResults.MultiSelect = False
        Me.lstvwBookListResults.Name = "lstvwBookListResults"
        Me.lstvwBookListResults.Size = New System.Drawing.Size(775, 340)
        Me.lstvwBookListResults.TabIndex = 15
        Me.lstvwBookListResults.UseCompatibleStateImageBehavior = False
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'lblResults
        '
        Me.lblResults.BackColor = System.Drawing.SystemColors.Highlight
        Me.lblResults.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblResults.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResults.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.lblResults.Location = New System.Drawing.Point(8, 349)
        Me.lblResults.Name = "lblResults"
        Me.lblResults.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblResults.Size = New System.Drawing.Size(749, 14)
        Me.lblResults.TabIndex = 14
        Me.lblResults.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblResults.Visible = False
        '
        'lstbxSubject
        '
        Me.lstbxSubject.Font = New System.Drawing.Font("Arial Unicode MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstbxSubject.FormattingEnabled = True
        Me.lstbxSubject.Location = New System.Drawing.Point(178, 522)
        Me.lstbxSubject.Name = "lstbxSubject"
        Me.lstbxSubject.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lstbxSubject.Size = New System.Drawing.Size(214, 56)
        Me.lstbxSubject.TabIndex = 20
        Me.lstbxSubject.Visible = False
        '
        'cmdClose
        '
        Me.cmdClose.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdClose.FlatAppearance.BorderColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.cmdClose.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.cmdClose.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.InactiveCaption
        Me.cmdClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdClose.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.cmdClose.Location = New System.Drawing.Point(707, 7)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdClose.Size = New System.Drawing.Size(50, 30)
        Me.cmdClose.TabIndex = 21
        Me.cmdClose.Text = "Close"
        Me.cmdClose.UseVisualStyleBackColor = False
        '
        'tbSearchCriteria
        '
        Me.tbSearchCriteria.Font = New System.Drawing.Font("Arial Unicode MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbSearchCriteria.Location = New System.Drawing.Point(11, 31)
        Me.tbSearchCriteria.Name = "tbSearchCriteria"
        Me.tbSearchCriteria.Size = New System.Drawing.Size(186, 20)
        Me.tbSearchCriteria.TabIndex = 22
        '
        'lstbxFoundCriteria
        '
        Me.lstbxFoundCriteria.BackColor = System.Drawing.SystemColors.Info
        Me.lstbxFoundCriteria.Font = New System.Drawing.Font("Arial Unicode MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstbxFoundCriteria.ForeColor = System.Drawing.SystemColors.InfoText
        Me.lstbxFoundCriteria.FormattingEnabled = True
        Me.lstbxFoundCriteria.Location = New System.Drawing.Point(3, 79)
        Me.lstbxFoundCriteria.Name = "lstbxFoundCriteria"
        Me.lstbxFoundCriteria.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lstbxFoundCriteria.Size = New System.Drawing.Size(600, 56)
        Me.lstbxFoundCriteria.TabIndex = 23
        '
        'rbSubject
        '
        Me.rbSubject.AutoSize = True
        Me.rbSubject.Checked = True
        Me.rbSubject.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.rbSubject.Location = New System.Drawing.Point(300, 49)
        Me.rbSubject.Name = "rbSubject"
        Me.rbSubject.Size = New System.Drawing.Size(61, 18)
        Me.rbSubject.TabIndex = 24
        Me.rbSubject.TabStop = True
        Me.rbSubject.Text = "Subject"
        Me.rbSubject.UseVisualStyleBackColor = True
        '
        'rbContributor
        '
        Me.rbContributor.AutoSize = True
        Me.rbContributor.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.rbContributor.Location = New System.Drawing.Point(300, 31)
        Me.rbContributor.Name = "rbContributor"
        Me.rbContributor.Size = New System.Drawing.Size(78, 18)
        Me.rbContributor.TabIndex = 25
        Me.rbContributor.Text = "Contributor"
        Me.rbContributor.UseVisualStyleBackColor = True
        '
        'rbCreator
        '
        Me.rbCreator.AutoSize = True
        Me.rbCreator.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.rbCreator.Location = New System.Drawing.Point(300, 13)
        Me.rbCreator.Name = "rbCreator"
        Me.rbCreator.Size = New System.Drawing.Size(58, 18)
        Me.rbCreator.TabIndex = 26
        Me.rbCreator.Text = "Author"
        Me.rbCreator.UseVisualStyleBackColor = True
        '
        'rbEText
        '
        Me.rbEText.AutoSize = True
        Me.rbEText.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.rbEText.Location = New System.Drawing.Point(214, 13)
        Me.rbEText.Name = "rbEText"
        Me.rbEText.Size = New System.Drawing.Size(44, 18)
        Me.rbEText.TabIndex = 27
        Me.rbEText.Text = "Title"
        Me.rbEText.UseVisualStyleBackColor = True
        '
        'rbMetaData
        '
        Me.rbMetaData.AutoSize = True
        Me.rbMetaData.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.rbMetaData.Location = New System.Drawing.Point(213, 31)
        Me.rbMetaData.Name = "rbMetaData"
        Me.rbMetaData.Size = New System.Drawing.Size(70, 18)
        Me.rbMetaData.TabIndex = 28
        Me.rbMetaData.Text = "MetaData"
        Me.rbMetaData.UseVisualStyleBackColor = True
        '
        'lstbxCreator
        '
        Me.lstbxCreator.Font = New System.Drawing.Font("Arial Unicode MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstbxCreator.FormattingEnabled = True
        Me.lstbxCreator.Location = New System.Drawing.Point(97, 522)
        Me.lstbxCreator.Name = "lstbxCreator"
        Me.lstbxCreator.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lstbxCreator.Size = New System.Drawing.Size(214, 56)
        Me.lstbxCreator.TabIndex = 29
        Me.lstbxCreator.Visible = False
        '
        'lstbxContributor
        '
        Me.lstbxContributor.Font = New System.Drawing.Font("Arial Unicode MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstbxContributor.FormattingEnabled = True
        Me.lstbxContributor.Location = New System.Drawing.Point(0, 522)
        Me.lstbxContributor.Name = "lstbxContributor"
        Me.lstbxContributor.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lstbxContributor.Size = New System.Drawing.Size(214, 56)
        Me.lstbxContributor.TabIndex = 30
        Me.lstbxContributor.Visible = False
        '
        'pnlLoading
        '
        Me.pnlLoading.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.pnlLoading.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlLoading.Controls.Add(Me.progbarLoading)
        Me.pnlLoading.Controls.Add(Me.lblLoading)
        Me.pnlLoading.Location = New System.Drawing.Point(215, 200)
        Me.pnlLoading.Name = "pnlLoading"
        Me.pnlLoading.Size = New System.Drawing.Size(372, 41)
        Me.pnlLoading.TabIndex = 31
        '
        'progbarLoading
        '
        Me.progbarLoading.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.progbarLoading.Location = New System.Drawing.Point(3, 5)
        Me.progbarLoading.Name = "progbarLoading"
        Me.progbarLoading.Size = New System.Drawing.Size(172, 26)
        Me.progbarLoading.TabIndex = 1
        '
        'lblLoading
        '
        Me.lblLoading.AutoSize = True
        Me.lblLoading.Font = New System.Drawing.Font("Arial Unicode MS", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoading.ForeColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.lblLoading.Location = New System.Drawing.Point(183, 3)
        Me.lblLoading.Name = "lblLoading"
        Me.lblLoading.Size = New System.Drawing.Size(96, 25)
        Me.lblLoading.TabIndex = 0
        Me.lblLoading.Text = "Loading"
        '
        'lstbxTitle
        '
        Me.lstbxTitle.Font = New System.Drawing.Font("Arial Unicode MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstbxTitle.FormattingEnabled = True
        Me.lstbxTitle.Location = New System.Drawing.Point(265, 522)
        Me.lstbxTitle.Name = "lstbxTitle"
        Me.lstbxTitle.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lstbxTitle.Size = New System.Drawing.Size(214, 56)
        Me.lstbxTitle.TabIndex = 32
        Me.lstbxTitle.Visible = False
        '
        'pnlTitle
        '
        Me.pnlTitle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlTitle.Controls.Add(Me.lblTitleCountOfContributorWorks)
        Me.pnlTitle.Controls.Add(Me.lblTitleCountOfAuthorWorks)
        Me.pnlTitle.Location = New System.Drawing.Point(3, 149)
        Me.pnlTitle.Name = "pnlTitle"
        Me.pnlTitle.Size = New System.Drawing.Size(548, 70)
        Me.pnlTitle.TabIndex = 33
        Me.pnlTitle.Visible = False
        '
        'lblTitleCountOfContributorWorks
        '
        Me.lblTitleCountOfContributorWorks.AutoSize = True
        Me.lblTitleCountOfContributorWorks.ForeColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.lblTitleCountOfContributorWorks.Location = New System.Drawing.Point(23, 26)
        Me.lblTitleCountOfContributorWorks.Name = "lblTitleCountOfContributorWorks"
        Me.lblTitleCountOfContributorWorks.Size = New System.Drawing.Size(39, 14)
        Me.lblTitleCountOfContributorWorks.TabIndex = 1
        Me.lblTitleCountOfContributorWorks.Text = "Label2"
        '
        'lblTitleCountOfAuthorWorks
        '
        Me.lblTitleCountOfAuthorWorks.AutoSize = True
        Me.lblTitleCountOfAuthorWorks.ForeColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.lblTitleCountOfAuthorWorks.Location = New System.Drawing.Point(23, 11)
        Me.lblTitleCountOfAuthorWorks.Name = "lblTitleCountOfAuthorWorks"
        Me.lblTitleCountOfAuthorWorks.Size = New System.Drawing.Size(39, 14)
        Me.lblTitleCountOfAuthorWorks.TabIndex = 0
        Me.lblTitleCountOfAuthorWorks.Text = "Label2"
        '
        'pnlAuthor
        '
        Me.pnlAuthor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlAuthor.Controls.Add(Me.lblInitials)
        Me.pnlAuthor.Controls.Add(Me.lblCountOfWorks)
        Me.pnlAuthor.Controls.Add(Me.lblDied)
        Me.pnlAuthor.Controls.Add(Me.lblBorn)
        Me.pnlAuthor.Controls.Add(Me.lblNormalizedName)
        Me.pnlAuthor.Location = New System.Drawing.Point(703, 149)
        Me.pnlAuthor.Name = "pnlAuthor"
        Me.pnlAuthor.Size = New System.Drawing.Size(548, 61)
        Me.pnlAuthor.TabIndex = 34
        Me.pnlAuthor.Visible = False
        '
        'lblInitials
        '
        Me.lblInitials.AutoSize = True
        Me.lblInitials.ForeColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.lblInitials.Location = New System.Drawing.Point(3, 20)
        Me.lblInitials.Name = "lblInitials"
        Me.lblInitials.Size = New System.Drawing.Size(39, 14)
        Me.lblInitials.TabIndex = 7
        Me.lblInitials.Text = "Initials:"
        '
        'lblCountOfWorks
        '
        Me.lblCountOfWorks.AutoSize = True
        Me.lblCountOfWorks.ForeColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.lblCountOfWorks.Location = New System.Drawing.Point(172, 40)
        Me.lblCountOfWorks.Name = "lblCountOfWorks"
        Me.lblCountOfWorks.Size = New System.Drawing.Size(134, 14)
        Me.lblCountOfWorks.TabIndex = 6
        Me.lblCountOfWorks.Text = "Count of works in catalog:"
        '
        'lblDied
        '
        Me.lblDied.AutoSize = True
        Me.lblDied.ForeColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.lblDied.Location = New System.Drawing.Point(78, 40)
        Me.lblDied.Name = "lblDied"
        Me.lblDied.Size = New System.Drawing.Size(31, 14)
        Me.lblDied.TabIndex = 38
        Me.lblDied.Text = "Died:"
        '
        'lblBorn
        '
        Me.lblBorn.AutoSize = True
        Me.lblBorn.ForeColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.lblBorn.Location = New System.Drawing.Point(3, 40)
        Me.lblBorn.Name = "lblBorn"
        Me.lblBorn.Size = New System.Drawing.Size(33, 14)
        Me.lblBorn.TabIndex = 19
        Me.lblBorn.Text = "Born:"
        '
        'lblNormalizedName
        '
        Me.lblNormalizedName.AutoSize = True
        Me.lblNormalizedName.ForeColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.lblNormalizedName.Location = New System.Drawing.Point(3, 0)
        Me.lblNormalizedName.Name = "lblNormalizedName"
        Me.lblNormalizedName.Size = New System.Drawing.Size(37, 14)
        Me.lblNormalizedName.TabIndex = 18
        Me.lblNormalizedName.Text = "Name:"
        '
        'pnlContributor
        '
        Me.pnlContributor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlContributor.Controls.Add(Me.lblConRole)
        Me.pnlContributor.Controls.Add(Me.lblConInitials)
        Me.pnlContributor.Controls.Add(Me.lblConCountOfWorks)
        Me.pnlContributor.Controls.Add(Me.lblConDied)
        Me.pnlContributor.Controls.Add(Me.lblConBorn)
        Me.pnlContributor.Controls.Add(Me.lblConNormalizedName)
        Me.pnlContributor.Location = New System.Drawing.Point(703, 149)
        Me.pnlContributor.Name = "pnlContributor"
        Me.pnlContributor.Size = New System.Drawing.Size(548, 68)
        Me.pnlContributor.TabIndex = 35
        Me.pnlContributor.Visible = False
        '
        'lblConRole
        '
        Me.lblConRole.AutoSize = True
        Me.lblConRole.ForeColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.lblConRole.Location = New System.Drawing.Point(236, 26)
        Me.lblConRole.Name = "lblConRole"
        Me.lblConRole.Size = New System.Drawing.Size(91, 14)
        Me.lblConRole.TabIndex = 13
        Me.lblConRole.Text = "Contributing Role:"
        '
        'lblConInitials
        '
        Me.lblConInitials.AutoSize = True
        Me.lblConInitials.ForeColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.lblConInitials.Location = New System.Drawing.Point(3, 25)
        Me.lblConInitials.Name = "lblConInitials"
        Me.lblConInitials.Size = New System.Drawing.Size(39, 14)
        Me.lblConInitials.TabIndex = 43
        Me.lblConInitials.Text = "Initials:"
        '
        'lblConCountOfWorks
        '
        Me.lblConCountOfWorks.AutoSize = True
        Me.lblConCountOfWorks.ForeColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.lblConCountOfWorks.Location = New System.Drawing.Point(172, 45)
        Me.lblConCountOfWorks.Name = "lblConCountOfWorks"
        Me.lblConCountOfWorks.Size = New System.Drawing.Size(134, 14)
        Me.lblConCountOfWorks.TabIndex = 11
        Me.lblConCountOfWorks.Text = "Count of works in catalog:"
        '
        'lblConDied
        '
        Me.lblConDied.AutoSize = True
        Me.lblConDied.ForeColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.lblConDied.Location = New System.Drawing.Point(78, 45)
        Me.lblConDied.Name = "lblConDied"
        Me.lblConDied.Size = New System.Drawing.Size(31, 14)
        Me.lblConDied.TabIndex = 10
        Me.lblConDied.Text = "Died:"
        '
        'lblConBorn
        '
        Me.lblConBorn.AutoSize = True
        Me.lblConBorn.ForeColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.lblConBorn.Location = New System.Drawing.Point(3, 45)
        Me.lblConBorn.Name = "lblConBorn"
        Me.lblConBorn.Size = New System.Drawing.Size(33, 14)
        Me.lblConBorn.TabIndex = 9
        Me.lblConBorn.Text = "Born:"
        '
        'lblConNormalizedName
        '
        Me.lblConNormalizedName.AutoSize = True
        Me.lblConNormalizedName.ForeColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.lblConNormalizedName.Location = New System.Drawing.Point(3, 5)
        Me.lblConNormalizedName.Name = "lblConNormalizedName"
        Me.lblConNormalizedName.Size = New System.Drawing.Size(37, 14)
        Me.lblConNormalizedName.TabIndex = 8
        Me.lblConNormalizedName.Text = "Name:"
        '
        'pnlSubject
        '
        Me.pnlSubject.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlSubject.Controls.Add(Me.lblCountPerSubject)
        Me.pnlSubject.Location = New System.Drawing.Point(703, 149)
        Me.pnlSubject.Name = "pnlSubject"
        Me.pnlSubject.Size = New System.Drawing.Size(548, 61)
        Me.pnlSubject.TabIndex = 36
        '
        'lblCountPerSubject
        '
        Me.lblCountPerSubject.AutoSize = True
        Me.lblCountPerSubject.ForeColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.lblCountPerSubject.Location = New System.Drawing.Point(14, 11)
        Me.lblCountPerSubject.Name = "lblCountPerSubject"
        Me.lblCountPerSubject.Size = New System.Drawing.Size(85, 14)
        Me.lblCountPerSubject.TabIndex = 43
        Me.lblCountPerSubject.Text = "Count of Works:"
        '
        'pnlMetadata
        '
        Me.pnlMetadata.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlMetadata.Controls.Add(Me.Label3)
        Me.pnlMetadata.Controls.Add(Me.tbMetaChapters)
        Me.pnlMetadata.Controls.Add(Me.lblDescription)
        Me.pnlMetadata.Controls.Add(Me.lblTitleID)
        Me.pnlMetadata.Location = New System.Drawing.Point(803, 153)
        Me.pnlMetadata.Name = "pnlMetadata"
        Me.pnlMetadata.Size = New System.Drawing.Size(548, 61)
        Me.pnlMetadata.TabIndex = 37
        Me.pnlMetadata.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.Label3.Location = New System.Drawing.Point(3, 3)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(92, 14)
        Me.Label3.TabIndex = 42
        Me.Label3.Text = "Table of Contents"
        '
        'tbMetaChapters
        '
        Me.tbMetaChapters.Location = New System.Drawing.Point(6, 16)
        Me.tbMetaChapters.Multiline = True
        Me.tbMetaChapters.Name = "tbMetaChapters"
        Me.tbMetaChapters.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.tbMetaChapters.Size = New System.Drawing.Size(538, 44)
        Me.tbMetaChapters.TabIndex = 41
        Me.tbMetaChapters.Tag = "Chapters"
        '
        'lblDescription
        '
        Me.lblDescription.AutoSize = True
        Me.lblDescription.ForeColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.lblDescription.Location = New System.Drawing.Point(255, -1)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(64, 14)
        Me.lblDescription.TabIndex = 40
        Me.lblDescription.Text = "Description:"
        '
        'lblTitleID
        '
        Me.lblTitleID.AutoSize = True
        Me.lblTitleID.ForeColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.lblTitleID.Location = New System.Drawing.Point(148, -1)
        Me.lblTitleID.Name = "lblTitleID"
        Me.lblTitleID.Size = New System.Drawing.Size(38, 14)
        Me.lblTitleID.TabIndex = 39
        Me.lblTitleID.Text = "TitleID:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.Label1.Location = New System.Drawing.Point(1, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(82, 14)
        Me.Label1.TabIndex = 39
        Me.Label1.Text = "Search Criteria:"
        '
        'pnlBook
        '
        Me.pnlBook.BackColor = System.Drawing.SystemColors.Info
        Me.pnlBook.Controls.Add(Me.tbBookAltTitle)
        Me.pnlBook.Controls.Add(Me.cbBookTOC)
        Me.pnlBook.Controls.Add(Me.tbeTextID)
        Me.pnlBook.Controls.Add(Me.Label16)
        Me.pnlBook.Controls.Add(Me.Label2)
        Me.pnlBook.Controls.Add(Me.cmdMoreContributor)
        Me.pnlBook.Controls.Add(Me.cmdMoreAuthor)
        Me.pnlBook.Controls.Add(Me.cmdShowAll)
        Me.pnlBook.Controls.Add(Me.lblBookRights)
        Me.pnlBook.Controls.Add(Me.cbBookCreators)
        Me.pnlBook.Controls.Add(Me.cbBookContributor)
        Me.pnlBook.Controls.Add(Me.tbBookTitle)
        Me.pnlBook.Controls.Add(Me.tbBookDescription)
        Me.pnlBook.Controls.Add(Me.DataRepeater1)
        Me.pnlBook.Controls.Add(Me.lbBookSubjects)
        Me.pnlBook.Controls.Add(Me.Label14)
        Me.pnlBook.Controls.Add(Me.Label11)
        Me.pnlBook.Controls.Add(Me.Label7)
        Me.pnlBook.Controls.Add(Me.lblBookCategory)
        Me.pnlBook.Controls.Add(Me.Label10)
        Me.pnlBook.Controls.Add(Me.lblBookLanguage)
        Me.pnlBook.Controls.Add(Me.Label9)
        Me.pnlBook.Controls.Add(Me.lblBookCreated)
        Me.pnlBook.Controls.Add(Me.Label8)
        Me.pnlBook.Controls.Add(Me.lblBookPublisher)
        Me.pnlBook.Controls.Add(Me.Label6)
        Me.pnlBook.Controls.Add(Me.Label99)
        Me.pnlBook.Controls.Add(Me.Label5)
        Me.pnlBook.Controls.Add(Me.Label4)
        Me.pnlBook.Controls.Add(Me.Label12)
        Me.pnlBook.ForeColor = System.Drawing.SystemColors.InfoText
        Me.pnlBook.Location = New System.Drawing.Point(3, 216)
        Me.pnlBook.Name = "pnlBook"
        Me.pnlBook.Size = New System.Drawing.Size(775, 340)
        Me.pnlBook.TabIndex = 40
        '
        'tbBookAltTitle
        '
        Me.tbBookAltTitle.BackColor = System.Drawing.SystemColors.Info
        Me.tbBookAltTitle.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tbBookAltTitle.Font = New System.Drawing.Font("Arial Unicode MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbBookAltTitle.ForeColor = System.Drawing.SystemColors.InfoText
        Me.tbBookAltTitle.Location = New System.Drawing.Point(66, 28)
        Me.tbBookAltTitle.Name = "tbBookAltTitle"
        Me.tbBookAltTitle.Size = New System.Drawing.Size(701, 13)
        Me.tbBookAltTitle.TabIndex = 37
        '
        'cbBookTOC
        '
        Me.cbBookTOC.BackColor = System.Drawing.SystemColors.Info
        Me.cbBookTOC.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbBookTOC.ForeColor = System.Drawing.SystemColors.InfoText
        Me.cbBookTOC.FormattingEnabled = True
        Me.cbBookTOC.Location = New System.Drawing.Point(74, 150)
        Me.cbBookTOC.Name = "cbBookTOC"
        Me.cbBookTOC.Size = New System.Drawing.Size(330, 22)
        Me.cbBookTOC.TabIndex = 36
        '
        'tbeTextID
        '
        Me.tbeTextID.BackColor = System.Drawing.SystemColors.Info
        Me.tbeTextID.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tbeTextID.ForeColor = System.Drawing.SystemColors.InfoText
        Me.tbeTextID.Location = New System.Drawing.Point(684, 93)
        Me.tbeTextID.Name = "tbeTextID"
        Me.tbeTextID.Size = New System.Drawing.Size(88, 13)
        Me.tbeTextID.TabIndex = 35
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Arial Unicode MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(626, 92)
        Me.Label16.MaximumSize = New System.Drawing.Size(150, 15)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(56, 13)
        Me.Label16.TabIndex = 34
        Me.Label16.Text = "eTextID:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial Unicode MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(5, 235)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(60, 13)
        Me.Label2.TabIndex = 32
        Me.Label2.Text = "Subjects:"
        '
        'cmdMoreContributor
        '
        Me.cmdMoreContributor.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.cmdMoreContributor.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMoreContributor.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.cmdMoreContributor.Location = New System.Drawing.Point(516, 67)
        Me.cmdMoreContributor.Name = "cmdMoreContributor"
        Me.cmdMoreContributor.Size = New System.Drawing.Size(126, 19)
        Me.cmdMoreContributor.TabIndex = 31
        Me.cmdMoreContributor.Text = "More from this Contributor"
        Me.cmdMoreContributor.UseVisualStyleBackColor = False
        '
        'cmdMoreAuthor
        '
        Me.cmdMoreAuthor.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.cmdMoreAuthor.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMoreAuthor.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.cmdMoreAuthor.Location = New System.Drawing.Point(516, 44)
        Me.cmdMoreAuthor.Name = "cmdMoreAuthor"
        Me.cmdMoreAuthor.Size = New System.Drawing.Size(126, 19)
        Me.cmdMoreAuthor.TabIndex = 30
        Me.cmdMoreAuthor.Text = "More from this Author"
        Me.cmdMoreAuthor.UseVisualStyleBackColor = False
        '
        'cmdShowAll
        '
        Me.cmdShowAll.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.cmdShowAll.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdShowAll.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.cmdShowAll.Location = New System.Drawing.Point(718, 0)
        Me.cmdShowAll.Name = "cmdShowAll"
        Me.cmdShowAll.Size = New System.Drawing.Size(54, 25)
        Me.cmdShowAll.TabIndex = 24
        Me.cmdShowAll.Text = "List"
        Me.cmdShowAll.UseVisualStyleBackColor = False
        '
        'lblBookRights
        '
        Me.lblBookRights.AutoSize = True
        Me.lblBookRights.Location = New System.Drawing.Point(334, 91)
        Me.lblBookRights.MaximumSize = New System.Drawing.Size(340, 14)
        Me.lblBookRights.Name = "lblBookRights"
        Me.lblBookRights.Size = New System.Drawing.Size(58, 14)
        Me.lblBookRights.TabIndex = 29
        Me.lblBookRights.TabStop = True
        Me.lblBookRights.Text = "LinkLabel1"
        '
        'cbBookCreators
        '
        Me.cbBookCreators.BackColor = System.Drawing.SystemColors.Info
        Me.cbBookCreators.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbBookCreators.ForeColor = System.Drawing.SystemColors.InfoText
        Me.cbBookCreators.FormattingEnabled = True
        Me.cbBookCreators.Location = New System.Drawing.Point(80, 44)
        Me.cbBookCreators.Name = "cbBookCreators"
        Me.cbBookCreators.Size = New System.Drawing.Size(432, 22)
        Me.cbBookCreators.TabIndex = 28
        '
        'cbBookContributor
        '
        Me.cbBookContributor.BackColor = System.Drawing.SystemColors.Info
        Me.cbBookContributor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbBookContributor.ForeColor = System.Drawing.SystemColors.InfoText
        Me.cbBookContributor.FormattingEnabled = True
        Me.cbBookContributor.Location = New System.Drawing.Point(80, 65)
        Me.cbBookContributor.Name = "cbBookContributor"
        Me.cbBookContributor.Size = New System.Drawing.Size(432, 22)
        Me.cbBookContributor.TabIndex = 27
        '
        'tbBookTitle
        '
        Me.tbBookTitle.BackColor = System.Drawing.SystemColors.Info
        Me.tbBookTitle.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tbBookTitle.Font = New System.Drawing.Font("Arial Unicode MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbBookTitle.ForeColor = System.Drawing.SystemColors.InfoText
        Me.tbBookTitle.Location = New System.Drawing.Point(46, 7)
        Me.tbBookTitle.Name = "tbBookTitle"
        Me.tbBookTitle.Size = New System.Drawing.Size(670, 13)
        Me.tbBookTitle.TabIndex = 26
        '
        'tbBookDescription
        '
        Me.tbBookDescription.BackColor = System.Drawing.SystemColors.Info
        Me.tbBookDescription.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tbBookDescription.ForeColor = System.Drawing.SystemColors.InfoText
        Me.tbBookDescription.Location = New System.Drawing.Point(8, 185)
        Me.tbBookDescription.Multiline = True
        Me.tbBookDescription.Name = "tbBookDescription"
        Me.tbBookDescription.Size = New System.Drawing.Size(400, 51)
        Me.tbBookDescription.TabIndex = 25
        '
        'DataRepeater1
        '
        '
        'DataRepeater1.ItemTemplate
        '
        Me.DataRepeater1.ItemTemplate.Controls.Add(Me.tbDRFileName)
        Me.DataRepeater1.ItemTemplate.Controls.Add(Me.cmdEditFile)
        Me.DataRepeater1.ItemTemplate.Controls.Add(Me.lblDRFormat)
        Me.DataRepeater1.ItemTemplate.Controls.Add(Me.lblDRAvailableLocally)
        Me.DataRepeater1.ItemTemplate.Controls.Add(Me.lblDRUpdated)
        Me.DataRepeater1.ItemTemplate.Controls.Add(Me.lblDRSize)
        Me.DataRepeater1.ItemTemplate.Controls.Add(Me.Label15)
        Me.DataRepeater1.ItemTemplate.Controls.Add(Me.Label13)
        Me.DataRepeater1.ItemTemplate.Controls.Add(Me.cmdOpenFile)
        Me.DataRepeater1.ItemTemplate.Controls.Add(Me.Label17)
        Me.DataRepeater1.ItemTemplate.Size = New System.Drawing.Size(349, 58)
        Me.DataRepeater1.Location = New System.Drawing.Point(410, 110)
        Me.DataRepeater1.Name = "DataRepeater1"
        Me.DataRepeater1.Size = New System.Drawing.Size(357, 217)
        Me.DataRepeater1.TabIndex = 23
        Me.DataRepeater1.Text = "DataRepeater1"
        '
        'tbDRFileName
        '
        Me.tbDRFileName.BackColor = System.Drawing.SystemColors.Info
        Me.tbDRFileName.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tbDRFileName.ForeColor = System.Drawing.SystemColors.InfoText
        Me.tbDRFileName.Location = New System.Drawing.Point(3, 0)
        Me.tbDRFileName.Name = "tbDRFileName"
        Me.tbDRFileName.Size = New System.Drawing.Size(333, 13)
        Me.tbDRFileName.TabIndex = 14
        '
        'cmdEditFile
        '
        Me.cmdEditFile.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.cmdEditFile.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdEditFile.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.cmdEditFile.Location = New System.Drawing.Point(207, 17)
        Me.cmdEditFile.Name = "cmdEditFile"
        Me.cmdEditFile.Size = New System.Drawing.Size(80, 19)
        Me.cmdEditFile.TabIndex = 13
        Me.cmdEditFile.Text = "Edit"
        Me.cmdEditFile.UseVisualStyleBackColor = False
        Me.cmdEditFile.Visible = False
        '
        'lblDRFormat
        '
        Me.lblDRFormat.AutoSize = True
        Me.lblDRFormat.Location = New System.Drawing.Point(229, 39)
        Me.lblDRFormat.Name = "lblDRFormat"
        Me.lblDRFormat.Size = New System.Drawing.Size(86, 14)
        Me.lblDRFormat.TabIndex = 12
        Me.lblDRFormat.Text = "video/x-msvideo"
        '
        'lblDRAvailableLocally
        '
        Me.lblDRAvailableLocally.AutoSize = True
        Me.lblDRAvailableLocally.Location = New System.Drawing.Point(89, 19)
        Me.lblDRAvailableLocally.Name = "lblDRAvailableLocally"
        Me.lblDRAvailableLocally.Size = New System.Drawing.Size(109, 14)
        Me.lblDRAvailableLocally.TabIndex = 10
        Me.lblDRAvailableLocally.Text = "Already Downloaded"
        '
        'lblDRUpdated
        '
        Me.lblDRUpdated.AutoSize = True
        Me.lblDRUpdated.Location = New System.Drawing.Point(131, 39)
        Me.lblDRUpdated.Name = "lblDRUpdated"
        Me.lblDRUpdated.Size = New System.Drawing.Size(61, 14)
        Me.lblDRUpdated.TabIndex = 9
        Me.lblDRUpdated.Text = "11/13/1959"
        '
        'lblDRSize
        '
        Me.lblDRSize.AutoSize = True
        Me.lblDRSize.Location = New System.Drawing.Point(31, 39)
        Me.lblDRSize.Name = "lblDRSize"
        Me.lblDRSize.Size = New System.Drawing.Size(53, 14)
        Me.lblDRSize.TabIndex = 8
        Me.lblDRSize.Text = "18730 Kb"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(84, 39)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(50, 14)
        Me.Label15.TabIndex = 7
        Me.Label15.Text = "Updated:"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(3, 39)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(31, 14)
        Me.Label13.TabIndex = 6
        Me.Label13.Text = "Size:"
        '
        'cmdOpenFile
        '
        Me.cmdOpenFile.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.cmdOpenFile.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOpenFile.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.cmdOpenFile.Location = New System.Drawing.Point(3, 17)
        Me.cmdOpenFile.Name = "cmdOpenFile"
        Me.cmdOpenFile.Size = New System.Drawing.Size(80, 19)
        Me.cmdOpenFile.TabIndex = 0
        Me.cmdOpenFile.Text = "Import"
        Me.cmdOpenFile.UseVisualStyleBackColor = False
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(198, 39)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(34, 14)
        Me.Label17.TabIndex = 11
        Me.Label17.Text = "Type:"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Arial Unicode MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(274, 90)
        Me.Label14.MaximumSize = New System.Drawing.Size(268, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(47, 13)
        Me.Label14.TabIndex = 20
        Me.Label14.Text = "Rights:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Arial Unicode MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(5, 153)
        Me.Label11.MaximumSize = New System.Drawing.Size(268, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(61, 13)
        Me.Label11.TabIndex = 18
        Me.Label11.Text = "Contents:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Arial Unicode MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(5, 132)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(57, 13)
        Me.Label7.TabIndex = 16
        Me.Label7.Text = "Category"
        '
        'lblBookCategory
        '
        Me.lblBookCategory.AutoSize = True
        Me.lblBookCategory.Font = New System.Drawing.Font("Arial Unicode MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBookCategory.Location = New System.Drawing.Point(80, 132)
        Me.lblBookCategory.MaximumSize = New System.Drawing.Size(337, 0)
        Me.lblBookCategory.Name = "lblBookCategory"
        Me.lblBookCategory.Size = New System.Drawing.Size(77, 13)
        Me.lblBookCategory.TabIndex = 15
        Me.lblBookCategory.Text = "Book Category"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Arial Unicode MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(5, 27)
        Me.Label10.MaximumSize = New System.Drawing.Size(268, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(55, 13)
        Me.Label10.TabIndex = 13
        Me.Label10.Text = "Alt Title:"
        '
        'lblBookLanguage
        '
        Me.lblBookLanguage.AutoSize = True
        Me.lblBookLanguage.Font = New System.Drawing.Font("Arial Unicode MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBookLanguage.Location = New System.Drawing.Point(224, 111)
        Me.lblBookLanguage.Name = "lblBookLanguage"
        Me.lblBookLanguage.Size = New System.Drawing.Size(22, 13)
        Me.lblBookLanguage.TabIndex = 12
        Me.lblBookLanguage.Text = "EN"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Arial Unicode MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(163, 111)
        Me.Label9.MaximumSize = New System.Drawing.Size(268, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(58, 13)
        Me.Label9.TabIndex = 11
        Me.Label9.Text = "Language:"
        '
        'lblBookCreated
        '
        Me.lblBookCreated.AutoSize = True
        Me.lblBookCreated.Font = New System.Drawing.Font("Arial Unicode MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBookCreated.Location = New System.Drawing.Point(80, 111)
        Me.lblBookCreated.Name = "lblBookCreated"
        Me.lblBookCreated.Size = New System.Drawing.Size(53, 13)
        Me.lblBookCreated.TabIndex = 10
        Me.lblBookCreated.Text = "1/1/1959"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Arial Unicode MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(5, 111)
        Me.Label8.MaximumSize = New System.Drawing.Size(268, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(55, 13)
        Me.Label8.TabIndex = 9
        Me.Label8.Text = "Created:"
        '
        'lblBookPublisher
        '
        Me.lblBookPublisher.AutoSize = True
        Me.lblBookPublisher.Font = New System.Drawing.Font("Arial Unicode MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBookPublisher.Location = New System.Drawing.Point(80, 90)
        Me.lblBookPublisher.MaximumSize = New System.Drawing.Size(468, 15)
        Me.lblBookPublisher.Name = "lblBookPublisher"
        Me.lblBookPublisher.Size = New System.Drawing.Size(78, 13)
        Me.lblBookPublisher.TabIndex = 8
        Me.lblBookPublisher.Text = "Book Publisher"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Arial Unicode MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(5, 69)
        Me.Label6.MaximumSize = New System.Drawing.Size(268, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(73, 13)
        Me.Label6.TabIndex = 7
        Me.Label6.Text = "Contributor:"
        '
        'Label99
        '
        Me.Label99.AutoSize = True
        Me.Label99.Font = New System.Drawing.Font("Arial Unicode MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label99.Location = New System.Drawing.Point(5, 90)
        Me.Label99.MaximumSize = New System.Drawing.Size(268, 0)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(63, 13)
        Me.Label99.TabIndex = 5
        Me.Label99.Text = "Publisher:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial Unicode MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(5, 48)
        Me.Label5.MaximumSize = New System.Drawing.Size(268, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(52, 13)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Creator:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Arial Unicode MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(5, 9)
        Me.Label4.MaximumSize = New System.Drawing.Size(268, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(36, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Title:"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Arial Unicode MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(5, 169)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(75, 13)
        Me.Label12.TabIndex = 19
        Me.Label12.Text = "Description:"
        '
        'BackgroundWorker1
        '
        Me.BackgroundWorker1.WorkerSupportsCancellation = True
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.Text = "NotifyIcon1"
        Me.NotifyIcon1.Visible = True
        '
        'chbMatchCase
        '
        Me.chbMatchCase.AutoSize = True
        Me.chbMatchCase.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.chbMatchCase.Location = New System.Drawing.Point(11, 55)
        Me.chbMatchCase.Name = "chbMatchCase"
        Me.chbMatchCase.Size = New System.Drawing.Size(82, 18)
        Me.chbMatchCase.TabIndex = 41
        Me.chbMatchCase.Text = "Match case"
        Me.chbMatchCase.UseVisualStyleBackColor = True
        '
        'Timer2
        '
        Me.Timer2.Interval = 1500
        '
        'frmGutenbergCatalog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(782, 568)
        Me.Controls.Add(Me.chbMatchCase)
        Me.Controls.Add(Me.pnlLoading)
        Me.Controls.Add(Me.lstvwBookListResults)
        Me.Controls.Add(Me.pnlBook)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.pnlMetadata)
        Me.Controls.Add(Me.pnlSubject)
        Me.Controls.Add(Me.pnlContributor)
        Me.Controls.Add(Me.pnlAuthor)
        Me.Controls.Add(Me.pnlTitle)
        Me.Controls.Add(Me.lstbxTitle)
        Me.Controls.Add(Me.lstbxSubject)
        Me.Controls.Add(Me.lstbxCreator)
        Me.Controls.Add(Me.lstbxContributor)
        Me.Controls.Add(Me.rbMetaData)
        Me.Controls.Add(Me.rbEText)
        Me.Controls.Add(Me.rbCreator)
        Me.Controls.Add(Me.rbContributor)
        Me.Controls.Add(Me.rbSubject)
        Me.Controls.Add(Me.lstbxFoundCriteria)
        Me.Controls.Add(Me.tbSearchCriteria)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.lblResults)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(4, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmGutenbergCatalog"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Retro Reader Library - Gutenberg Catalog"
        Me.pnlLoading.ResumeLayout(False)
        Me.pnlLoading.PerformLayout()
        Me.pnlTitle.ResumeLayout(False)
        Me.pnlTitle.PerformLayout()
        Me.pnlAuthor.ResumeLayout(False)
        Me.pnlAuthor.PerformLayout()
        Me.pnlContributor.ResumeLayout(False)
        Me.pnlContributor.PerformLayout()
        Me.pnlSubject.ResumeLayout(False)
        Me.pnlSubject.PerformLayout()
        Me.pnlMetadata.ResumeLayout(False)
        Me.pnlMetadata.PerformLayout()
        Me.pnlBook.ResumeLayout(False)
        Me.pnlBook.PerformLayout()
        Me.DataRepeater1.ItemTemplate.ResumeLayout(False)
        Me.DataRepeater1.ItemTemplate.PerformLayout()
        Me.DataRepeater1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
