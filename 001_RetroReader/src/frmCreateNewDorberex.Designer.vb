<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCreateNewDorberex
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			Static fTerminateCalled As Boolean
			If Not fTerminateCalled Then
				Call Form_Terminate_renamed()
				fTerminateCalled = True
			End If
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents arNameList As System.Windows.Forms.ListBox
    Public WithEvents cmdPreEdit As System.Windows.Forms.Button
    Public WithEvents tbPreview As System.Windows.Forms.TextBox
    Public WithEvents timerBrainwave As System.Windows.Forms.Timer
	Public comdiagTextfileToImportOpen As System.Windows.Forms.OpenFileDialog
	Public WithEvents cmdLocateTextFile As System.Windows.Forms.Button
	Public WithEvents _Label1_4 As System.Windows.Forms.Label
	Public WithEvents lblSCHelp As System.Windows.Forms.Label
    Public WithEvents _Label1_0 As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCreateNewDorberex))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdPreEdit = New System.Windows.Forms.Button
        Me.tbPreview = New System.Windows.Forms.TextBox
        Me.cmdLocateTextFile = New System.Windows.Forms.Button
        Me._cmdCreateBook_0 = New System.Windows.Forms.Button
        Me._cmdCreateBook_1 = New System.Windows.Forms.Button
        Me.chbRemoveAllStarLines = New System.Windows.Forms.CheckBox
        Me.chbRemoveAllUnderscores = New System.Windows.Forms.CheckBox
        Me.chbDeBiblify = New System.Windows.Forms.CheckBox
        Me.chbTranslateChaptering = New System.Windows.Forms.CheckBox
        Me.chbDoubleLineBreaks = New System.Windows.Forms.CheckBox
        Me.chbFixCapitalization = New System.Windows.Forms.CheckBox
        Me.chbMaintainFormatting = New System.Windows.Forms.CheckBox
        Me.tbComment = New System.Windows.Forms.TextBox
        Me.cmbFontSize = New System.Windows.Forms.ComboBox
        Me._tbParticulars_1 = New System.Windows.Forms.TextBox
        Me._tbParticulars_0 = New System.Windows.Forms.TextBox
        Me.tbPathToTextFile = New System.Windows.Forms.TextBox
        Me.arNameList = New System.Windows.Forms.ListBox
        Me.timerBrainwave = New System.Windows.Forms.Timer(Me.components)
        Me.comdiagTextfileToImportOpen = New System.Windows.Forms.OpenFileDialog
        Me._Label1_4 = New System.Windows.Forms.Label
        Me.lblSCHelp = New System.Windows.Forms.Label
        Me._Label1_0 = New System.Windows.Forms.Label
        Me.ContextMenu1 = New System.Windows.Forms.ContextMenu
        Me.TrayRestore = New System.Windows.Forms.MenuItem
        Me.TrayAbout = New System.Windows.Forms.MenuItem
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Panel1 = New System.Windows.Forms.Panel
        Me._Label1_5 = New System.Windows.Forms.Label
        Me._Label1_2 = New System.Windows.Forms.Label
        Me._Label2_3 = New System.Windows.Forms.Label
        Me._Label2_2 = New System.Windows.Forms.Label
        Me._Label2_1 = New System.Windows.Forms.Label
        Me._Label2_0 = New System.Windows.Forms.Label
        Me._Label1_1 = New System.Windows.Forms.Label
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdPreEdit
        '
        Me.cmdPreEdit.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.cmdPreEdit.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPreEdit.FlatAppearance.BorderColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.cmdPreEdit.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.cmdPreEdit.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.InactiveCaption
        Me.cmdPreEdit.Font = New System.Drawing.Font("Arial", 9.6!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPreEdit.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.cmdPreEdit.Location = New System.Drawing.Point(538, 366)
        Me.cmdPreEdit.Name = "cmdPreEdit"
        Me.cmdPreEdit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPreEdit.Size = New System.Drawing.Size(208, 25)
        Me.cmdPreEdit.TabIndex = 18
        Me.cmdPreEdit.Text = "Pre-Edit in my text editor"
        Me.ToolTip1.SetToolTip(Me.cmdPreEdit, "Click to edit the text with your default text editor (usually Notepad)")
        Me.cmdPreEdit.UseVisualStyleBackColor = False
        '
        'tbPreview
        '
        Me.tbPreview.AcceptsReturn = True
        Me.tbPreview.BackColor = System.Drawing.SystemColors.Window
        Me.tbPreview.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.tbPreview.Font = New System.Drawing.Font("Arial Unicode MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbPreview.ForeColor = System.Drawing.SystemColors.WindowText
        Me.tbPreview.Location = New System.Drawing.Point(12, 376)
        Me.tbPreview.MaxLength = 0
        Me.tbPreview.Multiline = True
        Me.tbPreview.Name = "tbPreview"
        Me.tbPreview.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tbPreview.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.tbPreview.Size = New System.Drawing.Size(768, 197)
        Me.tbPreview.TabIndex = 14
        Me.ToolTip1.SetToolTip(Me.tbPreview, "Double click to edit this text file with your default Text Editor (usually Notep" & _
                "ad)")
        '
        'cmdLocateTextFile
        '
        Me.cmdLocateTextFile.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.cmdLocateTextFile.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdLocateTextFile.FlatAppearance.BorderColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.cmdLocateTextFile.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.cmdLocateTextFile.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.InactiveCaption
        Me.cmdLocateTextFile.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdLocateTextFile.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.cmdLocateTextFile.Location = New System.Drawing.Point(3, 25)
        Me.cmdLocateTextFile.Name = "cmdLocateTextFile"
        Me.cmdLocateTextFile.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdLocateTextFile.Size = New System.Drawing.Size(185, 28)
        Me.cmdLocateTextFile.TabIndex = 0
        Me.cmdLocateTextFile.Text = "Locate text file to import"
        Me.ToolTip1.SetToolTip(Me.cmdLocateTextFile, "Click here to choose the text file to turn into a book.")
        Me.cmdLocateTextFile.UseVisualStyleBackColor = False
        '
        '_cmdCreateBook_0
        '
        Me._cmdCreateBook_0.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me._cmdCreateBook_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdCreateBook_0.Enabled = False
        Me._cmdCreateBook_0.FlatAppearance.BorderColor = System.Drawing.SystemColors.InactiveCaptionText
        Me._cmdCreateBook_0.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._cmdCreateBook_0.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.InactiveCaption
        Me._cmdCreateBook_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdCreateBook_0.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me._cmdCreateBook_0.Location = New System.Drawing.Point(259, 9)
        Me._cmdCreateBook_0.Name = "_cmdCreateBook_0"
        Me._cmdCreateBook_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdCreateBook_0.Size = New System.Drawing.Size(97, 27)
        Me._cmdCreateBook_0.TabIndex = 29
        Me._cmdCreateBook_0.Text = "Create Now"
        Me.ToolTip1.SetToolTip(Me._cmdCreateBook_0, "Click here to create the book from your text file")
        Me._cmdCreateBook_0.UseVisualStyleBackColor = False
        '
        '_cmdCreateBook_1
        '
        Me._cmdCreateBook_1.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me._cmdCreateBook_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdCreateBook_1.FlatAppearance.BorderColor = System.Drawing.SystemColors.InactiveCaptionText
        Me._cmdCreateBook_1.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._cmdCreateBook_1.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.InactiveCaption
        Me._cmdCreateBook_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdCreateBook_1.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me._cmdCreateBook_1.Location = New System.Drawing.Point(99, 9)
        Me._cmdCreateBook_1.Name = "_cmdCreateBook_1"
        Me._cmdCreateBook_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdCreateBook_1.Size = New System.Drawing.Size(105, 27)
        Me._cmdCreateBook_1.TabIndex = 28
        Me._cmdCreateBook_1.Text = "Cancel Create"
        Me.ToolTip1.SetToolTip(Me._cmdCreateBook_1, "Click here to cancel creating a new book")
        Me._cmdCreateBook_1.UseVisualStyleBackColor = False
        '
        'chbRemoveAllStarLines
        '
        Me.chbRemoveAllStarLines.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.chbRemoveAllStarLines.Cursor = System.Windows.Forms.Cursors.Default
        Me.chbRemoveAllStarLines.Font = New System.Drawing.Font("Arial Unicode MS", 8.4!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chbRemoveAllStarLines.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.chbRemoveAllStarLines.Location = New System.Drawing.Point(7, 195)
        Me.chbRemoveAllStarLines.Name = "chbRemoveAllStarLines"
        Me.chbRemoveAllStarLines.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chbRemoveAllStarLines.Size = New System.Drawing.Size(398, 20)
        Me.chbRemoveAllStarLines.TabIndex = 47
        Me.chbRemoveAllStarLines.Text = "Remove lines made only of asterisks or dashes ( *** or  ---- )"
        Me.ToolTip1.SetToolTip(Me.chbRemoveAllStarLines, "Many old texts used a row of asterisks or dashes as a section divider. They can n" & _
                "egatively affect your text to speech experience, big time.")
        Me.chbRemoveAllStarLines.UseVisualStyleBackColor = False
        '
        'chbRemoveAllUnderscores
        '
        Me.chbRemoveAllUnderscores.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.chbRemoveAllUnderscores.Cursor = System.Windows.Forms.Cursors.Default
        Me.chbRemoveAllUnderscores.Font = New System.Drawing.Font("Arial Unicode MS", 8.4!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chbRemoveAllUnderscores.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.chbRemoveAllUnderscores.Location = New System.Drawing.Point(7, 179)
        Me.chbRemoveAllUnderscores.Name = "chbRemoveAllUnderscores"
        Me.chbRemoveAllUnderscores.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chbRemoveAllUnderscores.Size = New System.Drawing.Size(398, 20)
        Me.chbRemoveAllUnderscores.TabIndex = 46
        Me.chbRemoveAllUnderscores.Text = "Remove underscores ( the _spiritual_ forces...)"
        Me.ToolTip1.SetToolTip(Me.chbRemoveAllUnderscores, "Many old texts used surrounding underscores as a kind of a poor man's italics. Th" & _
                "ey can negatively affect your text to speech experience.")
        Me.chbRemoveAllUnderscores.UseVisualStyleBackColor = False
        '
        'chbDeBiblify
        '
        Me.chbDeBiblify.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.chbDeBiblify.Cursor = System.Windows.Forms.Cursors.Default
        Me.chbDeBiblify.Font = New System.Drawing.Font("Arial Unicode MS", 8.4!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chbDeBiblify.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.chbDeBiblify.Location = New System.Drawing.Point(7, 163)
        Me.chbDeBiblify.Name = "chbDeBiblify"
        Me.chbDeBiblify.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chbDeBiblify.Size = New System.Drawing.Size(398, 20)
        Me.chbDeBiblify.TabIndex = 45
        Me.chbDeBiblify.Text = "Remove verse mark up like 'Jn:3:16' or '24:26'"
        Me.ToolTip1.SetToolTip(Me.chbDeBiblify, "Useful when converting texts with numbered lines and/ or verse mark up, such as v" & _
                "ery ancient classic literature often includes.")
        Me.chbDeBiblify.UseVisualStyleBackColor = False
        '
        'chbTranslateChaptering
        '
        Me.chbTranslateChaptering.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.chbTranslateChaptering.Cursor = System.Windows.Forms.Cursors.Default
        Me.chbTranslateChaptering.Font = New System.Drawing.Font("Arial Unicode MS", 8.4!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chbTranslateChaptering.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.chbTranslateChaptering.Location = New System.Drawing.Point(7, 147)
        Me.chbTranslateChaptering.Name = "chbTranslateChaptering"
        Me.chbTranslateChaptering.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chbTranslateChaptering.Size = New System.Drawing.Size(398, 20)
        Me.chbTranslateChaptering.TabIndex = 44
        Me.chbTranslateChaptering.Text = "Translate Roman Chaptering marks ( I, II, III, IV )"
        Me.ToolTip1.SetToolTip(Me.chbTranslateChaptering, "This will change chapters marked as I, II, III or Chapter I, Chapter II to Chapte" & _
                "r 1, Chapter 2 ... which will allow the program to later auto chapterize the bo" & _
                "ok.")
        Me.chbTranslateChaptering.UseVisualStyleBackColor = False
        '
        'chbDoubleLineBreaks
        '
        Me.chbDoubleLineBreaks.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.chbDoubleLineBreaks.Cursor = System.Windows.Forms.Cursors.Default
        Me.chbDoubleLineBreaks.Font = New System.Drawing.Font("Arial Unicode MS", 8.4!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chbDoubleLineBreaks.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.chbDoubleLineBreaks.Location = New System.Drawing.Point(7, 131)
        Me.chbDoubleLineBreaks.Name = "chbDoubleLineBreaks"
        Me.chbDoubleLineBreaks.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chbDoubleLineBreaks.Size = New System.Drawing.Size(398, 20)
        Me.chbDoubleLineBreaks.TabIndex = 43
        Me.chbDoubleLineBreaks.Text = "Double up the line breaks"
        Me.ToolTip1.SetToolTip(Me.chbDoubleLineBreaks, "This can add several moments to the processing time but fixes text files saved wit" & _
                "hout paragraph breaks.")
        Me.chbDoubleLineBreaks.UseVisualStyleBackColor = False
        '
        'chbFixCapitalization
        '
        Me.chbFixCapitalization.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.chbFixCapitalization.Cursor = System.Windows.Forms.Cursors.Default
        Me.chbFixCapitalization.Font = New System.Drawing.Font("Arial Unicode MS", 8.4!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chbFixCapitalization.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.chbFixCapitalization.Location = New System.Drawing.Point(7, 115)
        Me.chbFixCapitalization.Name = "chbFixCapitalization"
        Me.chbFixCapitalization.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chbFixCapitalization.Size = New System.Drawing.Size(398, 20)
        Me.chbFixCapitalization.TabIndex = 42
        Me.chbFixCapitalization.Text = "Fix paragraph amplification  (TIME WAS when all ...)"
        Me.ToolTip1.SetToolTip(Me.chbFixCapitalization, "This can add several moments to the processing time but can make 'amplified' text" & _
                "s sound better when read aloud by the program.")
        Me.chbFixCapitalization.UseVisualStyleBackColor = False
        '
        'chbMaintainFormatting
        '
        Me.chbMaintainFormatting.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.chbMaintainFormatting.Cursor = System.Windows.Forms.Cursors.Default
        Me.chbMaintainFormatting.Font = New System.Drawing.Font("Arial Unicode MS", 8.4!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chbMaintainFormatting.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.chbMaintainFormatting.Location = New System.Drawing.Point(7, 99)
        Me.chbMaintainFormatting.Name = "chbMaintainFormatting"
        Me.chbMaintainFormatting.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chbMaintainFormatting.Size = New System.Drawing.Size(398, 20)
        Me.chbMaintainFormatting.TabIndex = 41
        Me.chbMaintainFormatting.Text = "Maintain Line Breaks (if possible)"
        Me.ToolTip1.SetToolTip(Me.chbMaintainFormatting, "Useful option for importing poetry and more. Your text will be tested before impo" & _
                "rting.")
        Me.chbMaintainFormatting.UseVisualStyleBackColor = False
        '
        'tbComment
        '
        Me.tbComment.AcceptsReturn = True
        Me.tbComment.BackColor = System.Drawing.SystemColors.Window
        Me.tbComment.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.tbComment.Font = New System.Drawing.Font("Arial Unicode MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbComment.ForeColor = System.Drawing.SystemColors.WindowText
        Me.tbComment.Location = New System.Drawing.Point(408, 21)
        Me.tbComment.MaxLength = 0
        Me.tbComment.Multiline = True
        Me.tbComment.Name = "tbComment"
        Me.tbComment.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tbComment.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.tbComment.Size = New System.Drawing.Size(345, 233)
        Me.tbComment.TabIndex = 35
        Me.ToolTip1.SetToolTip(Me.tbComment, "Enter your Comment or Cut and Paste the table of contents.")
        '
        'cmbFontSize
        '
        Me.cmbFontSize.BackColor = System.Drawing.SystemColors.Window
        Me.cmbFontSize.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbFontSize.Enabled = False
        Me.cmbFontSize.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbFontSize.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbFontSize.Items.AddRange(New Object() {"7", "8", "9", "10"})
        Me.cmbFontSize.Location = New System.Drawing.Point(88, 73)
        Me.cmbFontSize.Name = "cmbFontSize"
        Me.cmbFontSize.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbFontSize.Size = New System.Drawing.Size(49, 22)
        Me.cmbFontSize.TabIndex = 34
        Me.ToolTip1.SetToolTip(Me.cmbFontSize, "Smaller font = less pages to print")
        '
        '_tbParticulars_1
        '
        Me._tbParticulars_1.AcceptsReturn = True
        Me._tbParticulars_1.BackColor = System.Drawing.SystemColors.Window
        Me._tbParticulars_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._tbParticulars_1.Enabled = False
        Me._tbParticulars_1.Font = New System.Drawing.Font("Arial Unicode MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._tbParticulars_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._tbParticulars_1.Location = New System.Drawing.Point(88, 47)
        Me._tbParticulars_1.MaxLength = 0
        Me._tbParticulars_1.Name = "_tbParticulars_1"
        Me._tbParticulars_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._tbParticulars_1.Size = New System.Drawing.Size(281, 22)
        Me._tbParticulars_1.TabIndex = 33
        Me.ToolTip1.SetToolTip(Me._tbParticulars_1, "Author of the book, you can copy and paste from the Preview below.")
        '
        '_tbParticulars_0
        '
        Me._tbParticulars_0.AcceptsReturn = True
        Me._tbParticulars_0.BackColor = System.Drawing.SystemColors.Window
        Me._tbParticulars_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._tbParticulars_0.Enabled = False
        Me._tbParticulars_0.Font = New System.Drawing.Font("Arial Unicode MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._tbParticulars_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._tbParticulars_0.Location = New System.Drawing.Point(88, 21)
        Me._tbParticulars_0.MaxLength = 0
        Me._tbParticulars_0.Name = "_tbParticulars_0"
        Me._tbParticulars_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._tbParticulars_0.Size = New System.Drawing.Size(281, 22)
        Me._tbParticulars_0.TabIndex = 32
        Me.ToolTip1.SetToolTip(Me._tbParticulars_0, "Title of the book, you can copy and paste from the Preview below.")
        '
        'tbPathToTextFile
        '
        Me.tbPathToTextFile.AcceptsReturn = True
        Me.tbPathToTextFile.AllowDrop = True
        Me.tbPathToTextFile.BackColor = System.Drawing.SystemColors.Window
        Me.tbPathToTextFile.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.tbPathToTextFile.Font = New System.Drawing.Font("Arial Unicode MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbPathToTextFile.ForeColor = System.Drawing.SystemColors.WindowText
        Me.tbPathToTextFile.Location = New System.Drawing.Point(194, 20)
        Me.tbPathToTextFile.MaxLength = 0
        Me.tbPathToTextFile.Multiline = True
        Me.tbPathToTextFile.Name = "tbPathToTextFile"
        Me.tbPathToTextFile.ReadOnly = True
        Me.tbPathToTextFile.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tbPathToTextFile.Size = New System.Drawing.Size(562, 33)
        Me.tbPathToTextFile.TabIndex = 7
        Me.tbPathToTextFile.TabStop = False
        Me.ToolTip1.SetToolTip(Me.tbPathToTextFile, "You can drop a text file on to this text box")
        '
        'arNameList
        '
        Me.arNameList.BackColor = System.Drawing.SystemColors.Window
        Me.arNameList.Cursor = System.Windows.Forms.Cursors.Default
        Me.arNameList.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.arNameList.ForeColor = System.Drawing.SystemColors.WindowText
        Me.arNameList.ItemHeight = 14
        Me.arNameList.Items.AddRange(New Object() {"AARON", "ABBY", "ABIGAIL", "ADA", "ADAM", "ADDIE", "ADELA", "ADELE", "ADELINE", "ADRIAN", "ADRIAN", "ADRIANA", "ADRIENNE", "AGNES", "AIDA", "AILEEN", "AIMEE", "AISHA", "ALAN", "ALANA", "ALBA", "ALBERT", "ALBERTA", "ALBERTO", "ALEJANDRA", "ALEJANDRO", "ALEX", "ALEXANDER", "ALEXANDRA", "ALEXANDRIA", "ALEXIS", "ALFONSO", "ALFRED", "ALFREDA", "ALFREDO", "ALICE", "ALICIA", "ALINE", "ALISA", "ALISHA", "ALISON", "ALISSA", "ALLAN", "ALLEN", "ALLIE", "ALLISON", "ALLYSON", "ALMA", "ALTA", "ALTHEA", "ALVIN", "ALYCE", "ALYSON", "ALYSSA", "AMALIA", "AMANDA", "AMBER", "AMELIA", "AMIE", "AMPARO", "AMY", "ANA", "ANASTASIA", "ANDRE", "ANDREA", "ANDREW", "ANDY", "ANGEL", "ANGEL", "ANGELA", "ANGELIA", "ANGELICA", "ANGELINA", "ANGELINE", "ANGELIQUE", "ANGELITA", "ANGELO", "ANGIE", "ANITA", "ANN", "ANNA", "ANNABELLE", "ANNE", "ANNETTE", "ANNIE", "ANNMARIE", "ANTHONY", "ANTOINETTE", "ANTONIA", "ANTONIO", "APRIL", "ARACELI", "ARLENE", "ARLINE", "ARMANDO", "ARNOLD", "ARTHUR", "ARTHUR", "ARTURO", "ASHLEE", "ASHLEY", "AUDRA", "AUDREY", "AUGUSTA", "AURELIA", "AURORA", "AUSTIN", "AUTUMN", "AVA", "AVIS",
            "BARBARA", "BARBRA", "BARRY", "BEATRICE", "BEATRIZ", "BECKY", "BELINDA", "BEN", "BENITA", "BENJAMIN", "BERNADETTE", "BERNADINE", "BERNARD", "BERNICE", "BERTA", "BERTHA", "BERTIE", "BERYL", "BESSIE", "BETH", "BETHANY", "BETSY", "BETTE", "BETTIE", "BETTY", "BETTYE", "BEULAH", "BEVERLEY", "BEVERLY", "BIANCA", "BILL", "BILLIE", "BILLY", "BLANCA", "BLANCHE", "BOB", "BOBBI", "BOBBIE", "BOBBY", "BONITA", "BONNIE", "BRAD", "BRADLEY", "BRANDI", "BRANDIE", "BRANDON", "BRANDY", "BRENDA", "BRENT", "BRETT", "BRIAN", "BRIANA", "BRIANNA", "BRIDGET", "BRIDGETT", "BRIDGETTE", "BRIGITTE", "BRITNEY", "BRITTANY", "BRITTNEY", "BROOKE", "BRUCE", "BRYAN", "BYRON",
            "CAITLIN", "CALLIE", "CALVIN", "CAMILLE", "CANDACE", "CANDICE", "CANDY", "CARA", "CAREY", "CARISSA", "CARL", "CARLA", "CARLENE", "CARLOS", "CARLY", "CARMELA", "CARMELLA", "CARMEN", "CAROL", "CAROLE", "CAROLINA", "CAROLINE", "CAROLYN", "CARRIE", "CASANDRA", "CASEY", "CASEY", "CASSANDRA", "CASSIE", "CATALINA", "CATHERINE", "CATHLEEN", "CATHRYN", "CATHY", "CECELIA", "CECIL", "CECILE", "CECILIA", "CELESTE", "CELIA", "CELINA", "CHAD", "CHANDRA", "CHARITY", "CHARLENE", "CHARLES", "CHARLIE", "CHARLOTTE", "CHARMAINE", "CHASITY", "CHELSEA", "CHERI", "CHERIE", "CHERRY", "CHERYL", "CHESTER", "CHRIS", "CHRIS", "CHRISTA", "CHRISTI", "CHRISTIAN", "CHRISTIAN", "CHRISTIE", "CHRISTINA", "CHRISTINE", "CHRISTOPHER", "CHRISTY", "CHRYSTAL", "CINDY", "CLAIRE", "CLARA", "CLARE", "CLARENCE", "CLARICE", "CLARISSA", "CLAUDE", "CLAUDETTE", "CLAUDIA", "CLAUDINE", "CLAYTON", "CLEO", "CLIFFORD", "CLIFTON", "CLINTON", "CLYDE", "CODY", "COLEEN", "COLETTE", "COLLEEN", "CONCEPCION", "CONCETTA", "CONNIE", "CONSTANCE", "CONSUELO", "CORA", "COREY", "CORINA", "CORINE", "CORINNE", "CORNELIA", "CORRINE", "CORY", "COURTNEY", "CRAIG", "CRISTINA", "CRYSTAL", "CURTIS", "CYNTHIA",
            "DAISY", "DALE", "DALE", "DAN", "DANA", "DANA", "DANIEL", "DANIELLE", "DANNY", "DAPHNE", "DARCY", "DARLA", "DARLENE", "DARRELL", "DARREN", "DARRYL", "DARYL", "DAVE", "DAVID", "DAWN", "DEAN", "DEANA", "DEANN", "DEANNA", "DEANNE", "DEBBIE", "DEBORA", "DEBORAH", "DEBRA", "DEE", "DEENA", "DEIDRE", "DEIRDRE", "DELIA", "DELLA", "DELORES", "DELORIS", "DENA", "DENISE", "DENNIS", "DEREK", "DERRICK", "DESIREE", "DIANA", "DIANE", "DIANN", "DIANNA", "DIANNE", "DINA", "DIONNE", "DIXIE", "DOLLIE", "DOLLY", "DOLORES", "DOMINIQUE", "DON", "DONA", "DONALD", "DONNA", "DONNIE", "DORA", "DOREEN", "DORIS", "DOROTHEA", "DOROTHY", "DORTHY", "DOUG", "DOUGLAS", "DUANE", "DUSTIN", "DWAYNE", "DWIGHT",
            "EARL", "EARLENE", "EARLINE", "EARNESTINE", "EBONY", "EDDIE", "EDDIE", "EDGAR", "EDITH", "EDNA", "EDUARDO", "EDWARD", "EDWIN", "EDWINA", "EFFIE", "EILEEN", "ELAINE", "ELBA", "ELEANOR", "ELENA", "ELINOR", "ELISA", "ELISABETH", "ELISE", "ELIZA", "ELIZABETH", "ELLA", "ELLEN", "ELMA", "ELMER", "ELNORA", "ELOISE", "ELSA", "ELSIE", "ELVA", "ELVIA", "ELVIRA", "EMILIA", "EMILY", "EMMA", "ENID", "ENRIQUE", "ERIC", "ERICA", "ERICKA", "ERIK", "ERIKA", "ERIN", "ERMA", "ERNA", "ERNEST", "ERNESTINE", "ESMERALDA", "ESPERANZA", "ESSIE", "ESTELA", "ESTELLA", "ESTELLE", "ESTER", "ESTHER", "ETHEL", "ETTA", "EUGENE", "EUGENIA", "EULA", "EUNICE", "EVA", "EVAN", "EVANGELINA", "EVANGELINE", "EVE", "EVELYN", "EVERETT",
            "FAITH", "FANNIE", "FANNY", "FAY", "FAYE", "FELECIA", "FELICIA", "FELIX", "FERN", "FERNANDO", "FLORA", "FLORENCE", "FLORINE", "FLOSSIE", "FLOYD", "FORD", "FRAN", "FRANCES", "FRANCESCA", "FRANCINE", "FRANCIS", "FRANCIS", "FRANCISCA", "FRANCISCO", "FRANK", "FRANKIE", "FRANKLIN", "FRED", "FREDA", "FREDDIE", "FREDERICK", "FREDRICK", "FREIDA", "FRIEDA",
            "GABRIEL", "GABRIELA", "GABRIELLE", "GAIL", "GALE", "GARY", "GAY", "GAYLE", "GENA", "GENE", "GENEVA", "GENEVIEVE", "GEORGE", "GEORGETTE", "GEORGIA", "GEORGINA", "GERALD", "GERALDINE", "GERARD", "GERTRUDE", "GILBERT", "GILDA", "GINA", "GINGER", "GLADYS", "GLEN", "GLENDA", "GLENN", "GLENNA", "GLORIA", "GOLDIE", "GORDON", "GRACE", "GRACIE", "GRACIELA", "GREG", "GREGORY", "GRETA", "GRETCHEN", "GUADALUPE", "GUY", "GWEN", "GWENDOLYN",
            "HALEY", "HALLIE", "HANNAH", "HAROLD", "HARRIET", "HARRIETT", "HARRY", "HARVEY", "HATTIE", "HAZEL", "HEATHER", "HECTOR", "HEIDI", "HELEN", "HELENA", "HELENE", "HELGA", "HENRIETTA", "HENRY", "HERBERT", "HERMAN", "HERMINIA", "HESTER", "HILARY", "HILDA", "HILLARY", "HOLLIE", "HOLLY", "HOMER", "HOPE", "HOWARD", "HUBERT", "HUGH",
            "IAN", "IDA", "ILA", "ILENE", "IMELDA", "IMOGENE", "INA", "INES", "INEZ", "INGRID", "IRENE", "IRIS", "IRMA", "ISAAC", "ISABEL", "ISABELLA", "ISABELLE", "IVA", "IVAN", "IVY",
            "JACK", "JACKIE", "JACKIE", "JACKLYN", "JACLYN", "JACOB", "JACQUELINE", "JACQUELYN", "JAIME", "JAIME", "ELTATOR", "ELTATOR", "JAMI", "JAMIE", "JAMIE", "JAN", "JANA", "JANE", "JANELL", "JANELLE", "JANET", "JANETTE", "JANICE", "JANIE", "JANINE", "JANIS", "JANNA", "JANNIE", "JARED", "JASMINE", "JASON", "JAVIER", "JAY", "JAYNE", "JEAN", "JEANETTE", "JEANIE", "JEANINE", "JEANNE", "JEANNETTE", "JEANNIE", "JEANNINE", "JEFF", "JEFFERY", "JEFFREY", "JENIFER", "JENNA", "JENNIE", "JENNIFER", "JENNY", "JEREMIAH", "JEREMY", "JERI", "JEROME", "JERRI", "JERRY", "JESSE", "JESSICA", "JESSIE", "JESSIE", "JESUS", "JEWEL", "JEWELL", "JILL", "JILLIAN", "JIM", "JIMMIE", "JIMMIE", "JIMMY", "JO", "JOAN", "JOANN", "JOANNA", "JOANNE", "JOCELYN", "JODI", "JODIE", "JODY", "JOE", "JOEL", "JOEY", "JOHANNA", "JOHN", "JOHN", "JOHNNIE", "JOHNNIE", "JOHNNY", "JOLENE", "JON", "JONATHAN", "JONI", "JORDAN", "JORDAN", "JORGE", "JOSE", "JOSEFA", "JOSEFINA", "JOSEPH", "JOSEPHINE", "JOSHUA", "JOSIE", "JOY", "JOYCE", "JUAN", "JUANA", "JUANITA", "JUDITH", "JUDY", "JULIA", "JULIAN", "JULIANA", "JULIANNE", "JULIE", "JULIET", "JULIETTE", "JULIO", "JULIUS", "JUNE", "JUSTIN", "JUSTINE",
            "KAITLIN", "KARA", "KAREN", "KARI", "KARIN", "KARINA", "KARL", "KARLA", "KARYN", "KASEY", "KATE", "KATELYN", "KATHARINE", "KATHERINE", "KATHERYN", "KATHIE", "KATHLEEN", "KATHRINE", "KATHRYN", "KATHY", "KATIE", "KATINA", "KATRINA", "KATY", "KAY", "KAYE", "KAYLA", "KEISHA", "KEITH", "KELLEY", "KELLI", "KELLIE", "KELLY", "KELLY", "KELSEY", "KEN", "KENDRA", "KENNETH", "KENNY", "KENT", "KENYA", "KERI", "KERRI", "KERRY", "KEVIN", "KIM", "KIMBERLEY", "KIMBERLY", "KIRK", "KIRSTEN", "KITTY", "KRIS", "KRISTA", "KRISTEN", "KRISTI", "KRISTIE", "KRISTIN", "KRISTINA", "KRISTINE", "KRISTY", "KRYSTAL", "KURT", "KYLE",
            "LACEY", "LACY", "LADONNA", "LAKEISHA", "LAKISHA", "LANA", "LANCE", "LARA", "LARRY", "LATASHA", "LATISHA", "LATONYA", "LATOYA", "LAURA", "LAUREL", "LAUREN", "LAURI", "LAURIE", "LAVERNE", "LAVONNE", "LAWANDA", "LAWRENCE", "LEA", "LEAH", "LEANN", "LEANNA", "LEANNE", "LEE", "LEE", "LEIGH", "LEILA", "LELA", "LELIA", "LENA", "LENORA", "LENORE", "LEO", "LEOLA", "LEON", "LEONA", "LEONARD", "LEONOR", "LEROY", "LESA", "LESLEY", "LESLIE", "LESLIE", "LESSIE", "LESTER", "LETA", "LETHA", "LETICIA", "LETITIA", "LEWIS", "LIDIA", "LILA", "LILIA", "LILIAN", "LILIANA", "LILLIAN", "LILLIE", "LILLY", "LILY", "LINA", "LINDA", "LINDSAY", "LINDSEY", "LISA", "LIZ", "LIZA", "LIZZIE", "LLOYD", "LOIS", "LOLA", "LOLITA", "LONNIE", "LORA", "LORAINE", "LORENA", "LORENE", "LORETTA", "LORI", "LORIE", "LORNA", "LORRAINE", "LORRIE", "LOTTIE", "LOU", "LOUELLA", "LOUIS", "LOUISA", "LOUISE", "LOURDES", "LUANN", "LUCIA", "LUCILE", "LUCILLE", "LUCINDA", "LUCY", "LUELLA", "LUIS", "LUISA", "LUKE", "LULA", "LUPE", "LUTHER", "LUZ", "LYDIA", "LYLE", "LYNDA", "LYNETTE", "LYNN", "LYNN", "LYNNE", "LYNNETTE",
            "MABEL", "MABLE", "MADELEINE", "MADELINE", "MADELYN", "MADGE", "MAE", "MAGDALENA", "MAGGIE", "MAI", "MALINDA", "MALLORY", "MAMIE", "MANDY", "MANUEL", "MANUELA", "MARA", "MARC", "MARCELLA", "MARCI", "MARCIA", "MARCIE", "MARCUS", "MARCY", "MARGARET", "MARGARITA", "MARGERY", "MARGIE", "MARGO", "MARGRET", "MARGUERITE", "MARI", "MARIA", "MARIAN", "MARIANA", "MARIANNE", "MARIBEL", "MARICELA", "MARIE", "MARIETTA", "MARILYN", "MARINA", "MARIO", "MARION", "MARION", "MARISA", "MARISOL", "MARISSA", "MARITZA", "MARJORIE", "MARK", "MARLA", "MARLENE", "MARQUITA", "MARSHA", "MARSHALL", "MARTA", "MARTHA", "MARTIN", "MARTINA", "MARVA", "MARVIN", "MARY", "MARYANN", "MARYANNE", "MARYELLEN", "MARYLOU", "MATHEW", "MATILDA", "MATT", "MATTHEW", "MATTIE", "MAUDE", "MAURA", "MAUREEN", "MAURICE", "MAVIS", "MAX", "MAXINE", "MAY", "MAYRA", "MEAGAN", "MEGAN", "MEGHAN", "MELANIE", "MELBA", "MELINDA", "MELISA", "MELISSA", "MELODY", "MELVA", "MELVIN", "MERCEDES", "MEREDITH", "MERLE", "MIA", "MICHAEL", "MICHAEL", "MICHEAL", "MICHELE", "MICHELLE", "MIGUEL", "MIKE", "MILAGROS", "MILDRED", "MILLICENT", "MILLIE", "MILTON", "MINDY", "MINERVA", "MINNIE", "MIRANDA", "MIRIAM", "MISTY", "MITCH", "MITCHELL", "MITZI", "MOLLIE", "MOLLY", "MONA", "MONICA", "MONIQUE", "MORGAN", "MORRIS", "MURIEL", "MYRA", "MYRNA", "MYRTLE",
            "NADIA", "NADINE", "NANCY", "NANETTE", "NANNIE", "NAOMI", "NATALIA", "NATALIE", "NATASHA", "NATHAN", "NATHANIEL", "NEIL", "NELDA", "NELL", "NELLIE", "NELSON", "NETTIE", "NEVA", "NICHOLAS", "NICHOLE", "NICK", "NICOLE", "NIKKI", "NINA", "NITA", "NOELLE", "NOEMI", "NOLA", "NONA", "NORA", "NOREEN", "NORMA", "NORMAN",
            "ODESSA", "OFELIA", "OLA", "OLGA", "OLIVE", "OLIVER", "OLIVIA", "OLLIE", "OPAL", "OPHELIA", "ORA", "ORLANDO", "OSCAR", "OTIS",
            "PAIGE", "PAM", "PAMELA", "PANSY", "PAT", "PATRICA", "PATRICE", "PATRICIA", "PATRICK", "PATSY", "PATTI", "PATTY", "PAUL", "PAULA", "PAULETTE", "PAULINE", "PEARL", "PEARLIE", "PEDRO", "PEGGY", "PENELOPE", "PENNY", "PERRY", "PETER", "PETRA", "PHILIP", "PHILLIP", "PHOEBE", "PHYLLIS", "POLLY", "PRISCILLA",
            "QUEEN",
            "RACHAEL", "RACHEL", "RACHELLE", "RAE", "RAFAEL", "RALPH", "RAMON", "RAMONA", "RANDALL", "RANDI", "RANDY", "RAQUEL", "RAUL", "RAY", "RAYMOND", "REBA", "REBECCA", "REBEKAH", "REGINA", "REGINALD", "RENA", "RENE", "RENE", "RENEE", "REVA", "REYNA", "RHEA", "RHODA", "RHONDA", "RICARDO", "RICHARD", "RICK", "RICKY", "RITA", "ROBBIE", "ROBERT", "ROBERT", "ROBERTA", "ROBERTO", "ROBIN", "ROBYN", "ROCHELLE", "RODNEY", "ROGER", "ROLAND", "RON", "RONALD", "RONDA", "RONNIE", "ROSA", "ROSALIE", "ROSALIND", "ROSALINDA", "ROSALYN", "ROSANNA", "ROSANNE", "ROSARIO", "ROSE", "ROSEANN", "ROSELLA", "ROSEMARIE", "ROSEMARY", "ROSETTA", "ROSIE", "ROSLYN", "ROSS", "ROWENA", "ROXANNE", "ROXIE", "ROY", "RUBEN", "RUBY", "RUSSELL", "RUTH", "RUTHIE", "RYAN",
            "SABRINA", "SADIE", "SALLIE", "SALLY", "SALVADOR", "SAM", "SAMANTHA", "SAMUEL", "SANDRA", "SANDY", "SARA", "SARAH", "SASHA", "SAUNDRA", "SAVANNAH", "SCOTT", "SEAN", "SELENA", "SELMA", "SERENA", "SERGIO", "SETH", "SHANA", "SHANE", "SHANNA", "SHANNON", "SHANNON", "SHARI", "SHARLENE", "SHARON", "SHARRON", "SHAUN", "SHAUNA", "SHAWN", "SHAWN", "SHAWNA", "SHEENA", "SHEILA", "SHELBY", "SHELIA", "SHELLEY", "SHELLY", "SHEREE", "SHERI", "SHERRI", "SHERRIE", "SHERRY", "SHERYL", "SHIRLEY", "SIDNEY", "SILVIA", "SIMONE", "SOCORRO", "SOFIA", "SONDRA", "SONIA", "SONJA", "SONYA", "SOPHIA", "SOPHIE", "STACEY", "STACI", "STACIE", "STACY", "STANLEY", "STEFANIE", "STELLA", "STEPHANIE", "STEPHEN", "STEVE", "STEVEN", "STUART", "SUE", "SUMMER", "SUSAN", "SUSANA", "SUSANNA", "SUSANNE", "SUSIE", "SUZANNE", "SUZETTE", "SYBIL", "SYLVIA",
            "TABATHA", "TABITHA", "TAMARA", "TAMEKA", "TAMERA", "TAMI", "TAMIKA", "TAMMI", "TAMMIE", "TAMMY", "TAMRA", "TANIA", "TANISHA", "TANYA", "TARA", "TASHA", "TAYLOR", "TED", "TERESA", "TERI", "TERRA", "TERRANCE", "TERRENCE", "TERRI", "TERRIE", "TERRY", "TERRY", "TESSA", "THELMA", "THEODORE", "THERESA", "THERESE", "THOMAS", "TIA", "TIFFANY", "TIM", "TIMOTHY", "TINA", "TISHA", "TODD", "TOM", "TOMMIE", "TOMMY", "TONI", "TONIA", "TONY", "TONYA", "TRACEY", "TRACI", "TRACIE", "TRACY", "TRACY", "TRAVIS", "TREVOR", "TRICIA", "TRINA", "TRISHA", "TROY", "TRUDY", "TWILA", "TYLER", "TYRONE",
            "URSULA",
            "VALARIE", "VALERIA", "VALERIE", "VANESSA", "VELMA", "VERA", "VERNA", "VERNON", "VERONICA", "VICKI", "VICKIE", "VICKY", "VICTOR", "VICTORIA", "VILMA", "VINCENT", "VIOLA", "VIOLET", "VIRGIE", "VIRGIL", "VIRGINIA", "VIVIAN", "VONDA",
            "WADE", "WALLACE", "WALTER", "WANDA", "WARREN", "WAYNE", "WENDELL", "WENDI", "WENDY", "WESLEY", "WHITNEY", "WILDA", "WILLA", "WILLARD", "WILLIAM", "WILLIE", "WILLIE", "WILMA", "WINIFRED", "WINNIE",
            "YESENIA", "YOLANDA", "YOUNG", "YVETTE", "YVONNE", "ZACHARY", "ZAPHOD", "ZELMA"})
        Me.arNameList.Location = New System.Drawing.Point(807, 148)
        Me.arNameList.Name = "arNameList"
        Me.arNameList.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.arNameList.Size = New System.Drawing.Size(177, 18)
        Me.arNameList.TabIndex = 23
        Me.arNameList.TabStop = False
        Me.arNameList.Visible = False
        '
        'timerBrainwave
        '
        Me.timerBrainwave.Interval = 2
        '
        '_Label1_4
        '
        Me._Label1_4.BackColor = System.Drawing.Color.Transparent
        Me._Label1_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_4.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_4.ForeColor = System.Drawing.SystemColors.InactiveCaptionText
        Me._Label1_4.Location = New System.Drawing.Point(17, 357)
        Me._Label1_4.Name = "_Label1_4"
        Me._Label1_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_4.Size = New System.Drawing.Size(89, 17)
        Me._Label1_4.TabIndex = 15
        Me._Label1_4.Text = "Preview"
        '
        'lblSCHelp
        '
        Me.lblSCHelp.BackColor = System.Drawing.Color.Transparent
        Me.lblSCHelp.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSCHelp.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSCHelp.ForeColor = System.Drawing.Color.Yellow
        Me.lblSCHelp.Location = New System.Drawing.Point(75, 5)
        Me.lblSCHelp.Name = "lblSCHelp"
        Me.lblSCHelp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSCHelp.Size = New System.Drawing.Size(625, 17)
        Me.lblSCHelp.TabIndex = 12
        Me.lblSCHelp.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_Label1_0
        '
        Me._Label1_0.BackColor = System.Drawing.Color.Transparent
        Me._Label1_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_0.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_0.ForeColor = System.Drawing.SystemColors.InactiveCaptionText
        Me._Label1_0.Location = New System.Drawing.Point(3, 4)
        Me._Label1_0.Name = "_Label1_0"
        Me._Label1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_0.Size = New System.Drawing.Size(97, 17)
        Me._Label1_0.TabIndex = 6
        Me._Label1_0.Text = "Step 1"
        '
        'ContextMenu1
        '
        Me.ContextMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.TrayRestore, Me.TrayAbout})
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
        'NotifyIcon1
        '
        Me.NotifyIcon1.Text = "NotifyIcon1"
        Me.NotifyIcon1.Visible = True
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.Panel1)
        Me.Panel2.Controls.Add(Me.chbRemoveAllStarLines)
        Me.Panel2.Controls.Add(Me.chbRemoveAllUnderscores)
        Me.Panel2.Controls.Add(Me.chbDeBiblify)
        Me.Panel2.Controls.Add(Me.chbTranslateChaptering)
        Me.Panel2.Controls.Add(Me.chbDoubleLineBreaks)
        Me.Panel2.Controls.Add(Me.chbFixCapitalization)
        Me.Panel2.Controls.Add(Me.chbMaintainFormatting)
        Me.Panel2.Controls.Add(Me.tbComment)
        Me.Panel2.Controls.Add(Me.cmbFontSize)
        Me.Panel2.Controls.Add(Me._tbParticulars_1)
        Me.Panel2.Controls.Add(Me._tbParticulars_0)
        Me.Panel2.Controls.Add(Me._Label2_3)
        Me.Panel2.Controls.Add(Me._Label2_2)
        Me.Panel2.Controls.Add(Me._Label2_1)
        Me.Panel2.Controls.Add(Me._Label2_0)
        Me.Panel2.Controls.Add(Me._Label1_1)
        Me.Panel2.Location = New System.Drawing.Point(12, 84)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(768, 269)
        Me.Panel2.TabIndex = 32
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me._cmdCreateBook_0)
        Me.Panel1.Controls.Add(Me._cmdCreateBook_1)
        Me.Panel1.Controls.Add(Me._Label1_5)
        Me.Panel1.Controls.Add(Me._Label1_2)
        Me.Panel1.Location = New System.Drawing.Point(1, 221)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(369, 45)
        Me.Panel1.TabIndex = 48
        '
        '_Label1_5
        '
        Me._Label1_5.BackColor = System.Drawing.Color.Transparent
        Me._Label1_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_5.Font = New System.Drawing.Font("Arial", 9.6!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_5.ForeColor = System.Drawing.SystemColors.InactiveCaptionText
        Me._Label1_5.Location = New System.Drawing.Point(219, 17)
        Me._Label1_5.Name = "_Label1_5"
        Me._Label1_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_5.Size = New System.Drawing.Size(25, 17)
        Me._Label1_5.TabIndex = 27
        Me._Label1_5.Text = "or"
        '
        '_Label1_2
        '
        Me._Label1_2.BackColor = System.Drawing.Color.Transparent
        Me._Label1_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_2.ForeColor = System.Drawing.SystemColors.InactiveCaptionText
        Me._Label1_2.Location = New System.Drawing.Point(11, 6)
        Me._Label1_2.Name = "_Label1_2"
        Me._Label1_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_2.Size = New System.Drawing.Size(57, 17)
        Me._Label1_2.TabIndex = 26
        Me._Label1_2.Text = "Step 3"
        '
        '_Label2_3
        '
        Me._Label2_3.BackColor = System.Drawing.Color.Transparent
        Me._Label2_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label2_3.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label2_3.ForeColor = System.Drawing.SystemColors.InactiveCaptionText
        Me._Label2_3.Location = New System.Drawing.Point(405, 1)
        Me._Label2_3.Name = "_Label2_3"
        Me._Label2_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label2_3.Size = New System.Drawing.Size(74, 20)
        Me._Label2_3.TabIndex = 40
        Me._Label2_3.Text = "Comment"
        '
        '_Label2_2
        '
        Me._Label2_2.BackColor = System.Drawing.Color.Transparent
        Me._Label2_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label2_2.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label2_2.ForeColor = System.Drawing.SystemColors.InactiveCaptionText
        Me._Label2_2.Location = New System.Drawing.Point(8, 77)
        Me._Label2_2.Name = "_Label2_2"
        Me._Label2_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label2_2.Size = New System.Drawing.Size(57, 17)
        Me._Label2_2.TabIndex = 39
        Me._Label2_2.Text = "Font Size"
        '
        '_Label2_1
        '
        Me._Label2_1.BackColor = System.Drawing.Color.Transparent
        Me._Label2_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label2_1.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label2_1.ForeColor = System.Drawing.SystemColors.InactiveCaptionText
        Me._Label2_1.Location = New System.Drawing.Point(8, 50)
        Me._Label2_1.Name = "_Label2_1"
        Me._Label2_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label2_1.Size = New System.Drawing.Size(49, 17)
        Me._Label2_1.TabIndex = 38
        Me._Label2_1.Text = "Author"
        '
        '_Label2_0
        '
        Me._Label2_0.BackColor = System.Drawing.Color.Transparent
        Me._Label2_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label2_0.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label2_0.ForeColor = System.Drawing.SystemColors.InactiveCaptionText
        Me._Label2_0.Location = New System.Drawing.Point(8, 24)
        Me._Label2_0.Name = "_Label2_0"
        Me._Label2_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label2_0.Size = New System.Drawing.Size(33, 17)
        Me._Label2_0.TabIndex = 37
        Me._Label2_0.Text = "Title"
        '
        '_Label1_1
        '
        Me._Label1_1.BackColor = System.Drawing.Color.Transparent
        Me._Label1_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_1.ForeColor = System.Drawing.SystemColors.InactiveCaptionText
        Me._Label1_1.Location = New System.Drawing.Point(0, 0)
        Me._Label1_1.Name = "_Label1_1"
        Me._Label1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_1.Size = New System.Drawing.Size(65, 17)
        Me._Label1_1.TabIndex = 36
        Me._Label1_1.Text = "Step 2"
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.tbPathToTextFile)
        Me.Panel3.Controls.Add(Me.cmdLocateTextFile)
        Me.Panel3.Controls.Add(Me._Label1_0)
        Me.Panel3.Location = New System.Drawing.Point(12, 25)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(768, 58)
        Me.Panel3.TabIndex = 33
        '
        'frmCreateNewDorberex
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(794, 576)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.arNameList)
        Me.Controls.Add(Me.cmdPreEdit)
        Me.Controls.Add(Me.tbPreview)
        Me.Controls.Add(Me._Label1_4)
        Me.Controls.Add(Me.lblSCHelp)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(4, 20)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCreateNewDorberex"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Create a new Retro Reader Library book"
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

End Sub
    Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenu
    Friend WithEvents TrayRestore As System.Windows.Forms.MenuItem
    Friend WithEvents TrayAbout As System.Windows.Forms.MenuItem
    Friend WithEvents NotifyIcon1 As System.Windows.Forms.NotifyIcon
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Public WithEvents _cmdCreateBook_0 As System.Windows.Forms.Button
    Public WithEvents _cmdCreateBook_1 As System.Windows.Forms.Button
    Public WithEvents _Label1_5 As System.Windows.Forms.Label
    Public WithEvents _Label1_2 As System.Windows.Forms.Label
    Public WithEvents chbRemoveAllStarLines As System.Windows.Forms.CheckBox
    Public WithEvents chbRemoveAllUnderscores As System.Windows.Forms.CheckBox
    Public WithEvents chbDeBiblify As System.Windows.Forms.CheckBox
    Public WithEvents chbTranslateChaptering As System.Windows.Forms.CheckBox
    Public WithEvents chbDoubleLineBreaks As System.Windows.Forms.CheckBox
    Public WithEvents chbFixCapitalization As System.Windows.Forms.CheckBox
    Public WithEvents chbMaintainFormatting As System.Windows.Forms.CheckBox
    Public WithEvents tbComment As System.Windows.Forms.TextBox
    Public WithEvents cmbFontSize As System.Windows.Forms.ComboBox
    Public WithEvents _tbParticulars_1 As System.Windows.Forms.TextBox
    Public WithEvents _tbParticulars_0 As System.Windows.Forms.TextBox
    Public WithEvents _Label2_3 As System.Windows.Forms.Label
    Public WithEvents _Label2_2 As System.Windows.Forms.Label
    Public WithEvents _Label2_1 As System.Windows.Forms.Label
    Public WithEvents _Label2_0 As System.Windows.Forms.Label
    Public WithEvents _Label1_1 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Public WithEvents tbPathToTextFile As System.Windows.Forms.TextBox
#End Region
End Class
