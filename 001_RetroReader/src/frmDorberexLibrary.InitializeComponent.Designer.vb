Partial Class frmDorberexLibrary
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDorberexLibrary))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.pbOriginalFileExists = New System.Windows.Forms.PictureBox
        Me.cmdEditMetaCategories = New System.Windows.Forms.Button
        Me._LibraryUILabels_0 = New System.Windows.Forms.Label
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuCreate = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuOpenLibraryFile = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSaveALibrary = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuCreateNewLibrary = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHyphen1 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuExit = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuBook = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuOpen = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHyphen7 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuEdit = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuDetails = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEditMetadata = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuOpenOriginalSource = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuHyphen3 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuImport = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuImportABook = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuImportFolderOfBooks = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuImportAFolderOfTextFilestxtIntoThisLibrary = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHyphen2 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuExport = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuExportPDFForDevice = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuExportImagesForDevice = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAudioBook = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuExportABook = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuExportAllBooks = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuSaveAsText = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSaveAllAsText = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuDelete = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuRecreate = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuView = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuMinimize = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHyphen9a = New System.Windows.Forms.ToolStripSeparator
        Me.mnuViewPreview = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuViewMetaData = New System.Windows.Forms.ToolStripMenuItem
        Me.ToggleCommentToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuUtilities = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuLocateInLibrary = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuLocateInGutenberg = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuOrganize = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuCompact = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHyphen9 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuSettings = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuMore = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHelpForm = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAbout = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHyphen6 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuGoToRenvirio = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuGoToGutenberg = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuGoToInternetArchive = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuGutenbergUtility = New System.Windows.Forms.ToolStripMenuItem
        Me.lstbxCategories = New System.Windows.Forms.ListBox
        Me.fraMetaData = New System.Windows.Forms.Panel
        Me.Picture2 = New System.Windows.Forms.Panel
        Me._tbMetaData_25 = New System.Windows.Forms.TextBox
        Me._lblMetaData_25 = New System.Windows.Forms.Label
        Me._tbMetaData_10 = New System.Windows.Forms.TextBox
        Me.grbMetaCategories = New System.Windows.Forms.GroupBox
        Me.tbMetaCategories = New System.Windows.Forms.TextBox
        Me._lblMetaData_5 = New System.Windows.Forms.Label
        Me._tbMetaData_24 = New System.Windows.Forms.TextBox
        Me._lblMetaData_24 = New System.Windows.Forms.Label
        Me._lblMetaData_23 = New System.Windows.Forms.Label
        Me._tbMetaData_23 = New System.Windows.Forms.TextBox
        Me.chbEditedFromOriginal = New System.Windows.Forms.CheckBox
        Me._tbMetaData_0 = New System.Windows.Forms.TextBox
        Me._lblMetaData_0 = New System.Windows.Forms.Label
        Me._cmdEditMeta_1 = New System.Windows.Forms.Button
        Me._cmdEditMeta_0 = New System.Windows.Forms.Button
        Me._lblMetaData_1 = New System.Windows.Forms.Label
        Me._tbMetaData_22 = New System.Windows.Forms.TextBox
        Me._lblMetaData_2 = New System.Windows.Forms.Label
        Me._tbMetaData_21 = New System.Windows.Forms.TextBox
        Me._pbToggle_3 = New System.Windows.Forms.PictureBox
        Me._tbMetaData_20 = New System.Windows.Forms.TextBox
        Me._tbMetaData_3 = New System.Windows.Forms.TextBox
        Me._tbMetaData_19 = New System.Windows.Forms.TextBox
        Me._lblMetaData_3 = New System.Windows.Forms.Label
        Me._tbMetaData_18 = New System.Windows.Forms.TextBox
        Me._lblMetaData_4 = New System.Windows.Forms.Label
        Me._tbMetaData_17 = New System.Windows.Forms.TextBox
        Me._tbMetaData_16 = New System.Windows.Forms.TextBox
        Me._tbMetaData_4 = New System.Windows.Forms.TextBox
        Me._tbMetaData_15 = New System.Windows.Forms.TextBox
        Me._lblMetaData_6 = New System.Windows.Forms.Label
        Me._tbMetaData_14 = New System.Windows.Forms.TextBox
        Me._lblMetaData_7 = New System.Windows.Forms.Label
        Me._tbMetaData_13 = New System.Windows.Forms.TextBox
        Me._lblMetaData_8 = New System.Windows.Forms.Label
        Me._tbMetaData_12 = New System.Windows.Forms.TextBox
        Me._lblMetaData_9 = New System.Windows.Forms.Label
        Me._tbMetaData_11 = New System.Windows.Forms.TextBox
        Me._lblMetaData_10 = New System.Windows.Forms.Label
        Me._lblMetaData_11 = New System.Windows.Forms.Label
        Me._tbMetaData_9 = New System.Windows.Forms.TextBox
        Me._lblMetaData_12 = New System.Windows.Forms.Label
        Me._tbMetaData_8 = New System.Windows.Forms.TextBox
        Me._lblMetaData_13 = New System.Windows.Forms.Label
        Me._tbMetaData_7 = New System.Windows.Forms.TextBox
        Me._tbMetaData_6 = New System.Windows.Forms.TextBox
        Me._tbMetaData_2 = New System.Windows.Forms.TextBox
        Me._lblMetaData_14 = New System.Windows.Forms.Label
        Me._tbMetaData_1 = New System.Windows.Forms.TextBox
        Me._lblMetaData_15 = New System.Windows.Forms.Label
        Me._lblMetaData_16 = New System.Windows.Forms.Label
        Me._lblMetaData_17 = New System.Windows.Forms.Label
        Me._lblMetaData_18 = New System.Windows.Forms.Label
        Me._lblMetaData_19 = New System.Windows.Forms.Label
        Me._lblMetaData_20 = New System.Windows.Forms.Label
        Me._lblMetaData_21 = New System.Windows.Forms.Label
        Me._lblMetaData_22 = New System.Windows.Forms.Label
        Me._tbMetaData_5 = New System.Windows.Forms.TextBox
        Me.tbPreview = New System.Windows.Forms.TextBox
        Me._pbToggle_1 = New System.Windows.Forms.PictureBox
        Me.comdiagLibrariesOpen = New System.Windows.Forms.OpenFileDialog
        Me.comdiagLibrariesSave = New System.Windows.Forms.SaveFileDialog
        Me._pbToggle_2 = New System.Windows.Forms.PictureBox
        Me.timerImporter = New System.Windows.Forms.Timer(Me.components)
        Me.comdiagImporttBookOpen = New System.Windows.Forms.OpenFileDialog
        Me.fraOrganizer = New System.Windows.Forms.Panel
        Me._cmdCategory_0 = New System.Windows.Forms.Button
        Me.Picture3 = New System.Windows.Forms.Panel
        Me.cmdCatAutToggle = New System.Windows.Forms.Button
        Me.cbAuthorPicker = New System.Windows.Forms.ComboBox
        Me.cbCategoryPicker = New System.Windows.Forms.ComboBox
        Me._cmdCategory_1 = New System.Windows.Forms.Button
        Me.cmdOrganize = New System.Windows.Forms.Button
        Me.timerKiller = New System.Windows.Forms.Timer(Me.components)
        Me.cmdCreateBook = New System.Windows.Forms.Button
        Me.cmdOpenBook = New System.Windows.Forms.Button
        Me.lstbxBooks = New System.Windows.Forms.ListBox
        Me.fraCommentContainer = New System.Windows.Forms.Panel
        Me.fraEditComment = New System.Windows.Forms.Panel
        Me.tbEditComment = New System.Windows.Forms.TextBox
        Me._cmdEditDetails_0 = New System.Windows.Forms.Button
        Me._cmdEditDetails_1 = New System.Windows.Forms.Button
        Me.tbBookComment = New System.Windows.Forms.TextBox
        Me.Picture1 = New System.Windows.Forms.PictureBox
        Me._Image2_1 = New System.Windows.Forms.PictureBox
        Me._Image2_0 = New System.Windows.Forms.PictureBox
        Me.comdiagTextExportsSave = New System.Windows.Forms.SaveFileDialog
        Me._pbToggle_0 = New System.Windows.Forms.PictureBox
        Me._pbToggle_5 = New System.Windows.Forms.PictureBox
        Me._Image1_1 = New System.Windows.Forms.PictureBox
        Me.lblTaskbarPrompt = New System.Windows.Forms.Label
        Me._LibraryUILabels_2 = New System.Windows.Forms.Label
        Me._LibraryUILabels_1 = New System.Windows.Forms.Label
        Me._Image1_0 = New System.Windows.Forms.PictureBox
        Me._pbToggle_4 = New System.Windows.Forms.PictureBox
        Me.Picture4 = New System.Windows.Forms.Panel
        Me._LibraryUILabels_3 = New System.Windows.Forms.Label
        Me.fraPreview = New System.Windows.Forms.Panel
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.PopupMenu = New System.Windows.Forms.ContextMenu
        Me.mnuPUOpen = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.mnuPUViewPreview = New System.Windows.Forms.MenuItem
        Me.mnuPUViewMetaData = New System.Windows.Forms.MenuItem
        Me.mnuPUViewComment = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.mnuPUAudioBook = New System.Windows.Forms.MenuItem
        Me.mnuPUExport = New System.Windows.Forms.MenuItem
        Me.mnuPUExportABook = New System.Windows.Forms.MenuItem
        Me.mnuPUExportPDFForDevice = New System.Windows.Forms.MenuItem
        Me.mnuPUExportImagesForDevice = New System.Windows.Forms.MenuItem
        Me.mnuPUSaveAsText = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.mnuPUDelete = New System.Windows.Forms.MenuItem
        Me.ContextMenu1 = New System.Windows.Forms.ContextMenu
        Me.TrayRestore = New System.Windows.Forms.MenuItem
        Me.TrayAbout = New System.Windows.Forms.MenuItem
        Me.TrayExit = New System.Windows.Forms.MenuItem
        Me.iuc_CreatePDF = New RetroReader.PDFMaker
        Me.iuc_CreateImageBook = New RetroReader.Imagifier
        CType(Me.pbOriginalFileExists, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainMenu1.SuspendLayout()
        Me.fraMetaData.SuspendLayout()
        Me.Picture2.SuspendLayout()
        Me.grbMetaCategories.SuspendLayout()
        CType(Me._pbToggle_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pbToggle_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pbToggle_2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraOrganizer.SuspendLayout()
        Me.Picture3.SuspendLayout()
        Me.fraCommentContainer.SuspendLayout()
        Me.fraEditComment.SuspendLayout()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._Image2_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._Image2_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pbToggle_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pbToggle_5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._Image1_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._Image1_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pbToggle_4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture4.SuspendLayout()
        Me.fraPreview.SuspendLayout()
        Me.SuspendLayout()
        'pbOriginalFileExists
        Me.pbOriginalFileExists.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.pbOriginalFileExists.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbOriginalFileExists.Cursor = System.Windows.Forms.Cursors.Default
        Me.pbOriginalFileExists.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pbOriginalFileExists.ForeColor = System.Drawing.SystemColors.WindowText
        Me.pbOriginalFileExists.Location = New System.Drawing.Point(278, 182)
        Me.pbOriginalFileExists.Name = "pbOriginalFileExists"
        Me.pbOriginalFileExists.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.pbOriginalFileExists.Size = New System.Drawing.Size(12, 12)
        Me.pbOriginalFileExists.TabIndex = 92
        Me.pbOriginalFileExists.TabStop = False
        Me.pbOriginalFileExists.Tag = ""
        Me.ToolTip1.SetToolTip(Me.pbOriginalFileExists, "Click to open original text file in your Text Editor")
        'cmdEditMetaCategories
        Me.cmdEditMetaCategories.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.cmdEditMetaCategories.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdEditMetaCategories.FlatAppearance.BorderColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.cmdEditMetaCategories.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.cmdEditMetaCategories.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdEditMetaCategories.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.cmdEditMetaCategories.Location = New System.Drawing.Point(137, 133)
        Me.cmdEditMetaCategories.Name = "cmdEditMetaCategories"
        Me.cmdEditMetaCategories.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdEditMetaCategories.Size = New System.Drawing.Size(76, 25)
        Me.cmdEditMetaCategories.TabIndex = 88
        Me.cmdEditMetaCategories.Tag = "Edit the categories this book is associated with"
        Me.cmdEditMetaCategories.Text = "Edit"
        Me.cmdEditMetaCategories.UseVisualStyleBackColor = False
        '_LibraryUILabels_0
        Me._LibraryUILabels_0.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me._LibraryUILabels_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._LibraryUILabels_0.Font = New System.Drawing.Font("Arial Unicode MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LibraryUILabels_0.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me._LibraryUILabels_0.Location = New System.Drawing.Point(0, 0)
        Me._LibraryUILabels_0.Name = "_LibraryUILabels_0"
        Me._LibraryUILabels_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LibraryUILabels_0.Size = New System.Drawing.Size(775, 17)
        Me._LibraryUILabels_0.TabIndex = 54
        Me._LibraryUILabels_0.Text = "Meta data"
        'MainMenu1
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuBook, Me.mnuView, Me.mnuUtilities, Me.mnuMore})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(794, 24)
        Me.MainMenu1.TabIndex = 97
        'mnuFile
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCreate, Me.ToolStripSeparator7, Me.mnuOpenLibraryFile, Me.mnuSaveALibrary, Me.mnuCreateNewLibrary, Me.mnuHyphen1, Me.mnuExit})
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Size = New System.Drawing.Size(35, 20)
        Me.mnuFile.Text = "&File"
        'mnuCreate
        Me.mnuCreate.Name = "mnuCreate"
        Me.mnuCreate.Size = New System.Drawing.Size(251, 22)
        Me.mnuCreate.Text = "Create a &New book from a text file"
        'ToolStripSeparator7
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(248, 6)
        'mnuOpenLibraryFile
        Me.mnuOpenLibraryFile.Name = "mnuOpenLibraryFile"
        Me.mnuOpenLibraryFile.Size = New System.Drawing.Size(251, 22)
        Me.mnuOpenLibraryFile.Text = "Open a different &Library file (.rrl)"
        'mnuSaveALibrary
        Me.mnuSaveALibrary.Name = "mnuSaveALibrary"
        Me.mnuSaveALibrary.Size = New System.Drawing.Size(251, 22)
        Me.mnuSaveALibrary.Text = "&Save this Library to a file (.rrl)"
        'mnuCreateNewLibrary
        Me.mnuCreateNewLibrary.Name = "mnuCreateNewLibrary"
        Me.mnuCreateNewLibrary.Size = New System.Drawing.Size(251, 22)
        Me.mnuCreateNewLibrary.Text = "Create a &New Library file (.rrl)"
        'mnuHyphen1
        Me.mnuHyphen1.Name = "mnuHyphen1"
        Me.mnuHyphen1.Size = New System.Drawing.Size(248, 6)
        'mnuExit
        Me.mnuExit.Name = "mnuExit"
        Me.mnuExit.Size = New System.Drawing.Size(251, 22)
        Me.mnuExit.Text = "E&xit Program"
        'mnuBook
        Me.mnuBook.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuOpen, Me.mnuHyphen7, Me.mnuEdit, Me.mnuHyphen3, Me.mnuImport, Me.mnuHyphen2, Me.mnuExport, Me.ToolStripSeparator3, Me.mnuDelete, Me.mnuRecreate})
        Me.mnuBook.Name = "mnuBook"
        Me.mnuBook.Size = New System.Drawing.Size(42, 20)
        Me.mnuBook.Text = "&Book"
        'mnuOpen
        Me.mnuOpen.Name = "mnuOpen"
        Me.mnuOpen.Size = New System.Drawing.Size(349, 22)
        Me.mnuOpen.Text = "&Open current book"
        'mnuHyphen7
        Me.mnuHyphen7.Name = "mnuHyphen7"
        Me.mnuHyphen7.Size = New System.Drawing.Size(346, 6)
        'mnuEdit
        Me.mnuEdit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuDetails, Me.mnuEditMetadata, Me.ToolStripSeparator8, Me.mnuOpenOriginalSource, Me.ToolStripSeparator9})
        Me.mnuEdit.Name = "mnuEdit"
        Me.mnuEdit.Size = New System.Drawing.Size(349, 22)
        Me.mnuEdit.Text = "Edit"
        'mnuDetails
        Me.mnuDetails.Name = "mnuDetails"
        Me.mnuDetails.Size = New System.Drawing.Size(286, 22)
        Me.mnuDetails.Text = "Edit current book's Comment"
        'mnuEditMetadata
        Me.mnuEditMetadata.Name = "mnuEditMetadata"
        Me.mnuEditMetadata.Size = New System.Drawing.Size(286, 22)
        Me.mnuEditMetadata.Text = "Edit current book's Metadata"
        'ToolStripSeparator8
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(283, 6)
        'mnuOpenOriginalSource
        Me.mnuOpenOriginalSource.Name = "mnuOpenOriginalSource"
        Me.mnuOpenOriginalSource.Size = New System.Drawing.Size(286, 22)
        Me.mnuOpenOriginalSource.Text = "Edit current book's original source text file"
        'ToolStripSeparator9
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(283, 6)
        'mnuHyphen3
        Me.mnuHyphen3.Name = "mnuHyphen3"
        Me.mnuHyphen3.Size = New System.Drawing.Size(346, 6)
        'mnuImport
        Me.mnuImport.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuImportABook, Me.mnuImportFolderOfBooks, Me.mnuImportAFolderOfTextFilestxtIntoThisLibrary})
        Me.mnuImport.Name = "mnuImport"
        Me.mnuImport.Size = New System.Drawing.Size(349, 22)
        Me.mnuImport.Text = "Import"
        'mnuImportABook
        Me.mnuImportABook.Name = "mnuImportABook"
        Me.mnuImportABook.Size = New System.Drawing.Size(321, 22)
        Me.mnuImportABook.Text = "Import a book (.rre)  into this Library"
        'mnuImportFolderOfBooks
        Me.mnuImportFolderOfBooks.Name = "mnuImportFolderOfBooks"
        Me.mnuImportFolderOfBooks.Size = New System.Drawing.Size(321, 22)
        Me.mnuImportFolderOfBooks.Text = "Import a folder of books (.rre)  into this Library"
        'mnuImportAFolderOfTextFilestxtIntoThisLibrary
        Me.mnuImportAFolderOfTextFilestxtIntoThisLibrary.Name = "mnuImportAFolderOfTextFilestxtIntoThisLibrary"
        Me.mnuImportAFolderOfTextFilestxtIntoThisLibrary.Size = New System.Drawing.Size(321, 22)
        Me.mnuImportAFolderOfTextFilestxtIntoThisLibrary.Text = "Import a folder of text files (.txt) into this Library"
        'mnuHyphen2
        Me.mnuHyphen2.Name = "mnuHyphen2"
        Me.mnuHyphen2.Size = New System.Drawing.Size(346, 6)
        'mnuExport
        Me.mnuExport.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuExportPDFForDevice, Me.mnuExportImagesForDevice, Me.mnuAudioBook, Me.ToolStripSeparator1, Me.mnuExportABook, Me.mnuExportAllBooks, Me.ToolStripSeparator2, Me.mnuSaveAsText, Me.mnuSaveAllAsText})
        Me.mnuExport.Name = "mnuExport"
        Me.mnuExport.Size = New System.Drawing.Size(349, 22)
        Me.mnuExport.Text = "Export"
        'mnuExportPDFForDevice
        Me.mnuExportPDFForDevice.Name = "mnuExportPDFForDevice"
        Me.mnuExportPDFForDevice.Size = New System.Drawing.Size(358, 22)
        Me.mnuExportPDFForDevice.Text = "Export current book as PDF for my Mobile Device"
        'mnuExportImagesForDevice
        Me.mnuExportImagesForDevice.Name = "mnuExportImagesForDevice"
        Me.mnuExportImagesForDevice.Size = New System.Drawing.Size(358, 22)
        Me.mnuExportImagesForDevice.Text = "Export current book as image set for my Mobile Device"
        'mnuAudioBook
        Me.mnuAudioBook.Name = "mnuAudioBook"
        Me.mnuAudioBook.Size = New System.Drawing.Size(358, 22)
        Me.mnuAudioBook.Text = "Export an audio version of current book ..."
        'ToolStripSeparator1
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(355, 6)
        'mnuExportABook
        Me.mnuExportABook.Name = "mnuExportABook"
        Me.mnuExportABook.Size = New System.Drawing.Size(358, 22)
        Me.mnuExportABook.Text = "Export current book to a Retro Reader Export file  (.rre) "
        'mnuExportAllBooks
        Me.mnuExportAllBooks.Name = "mnuExportAllBooks"
        Me.mnuExportAllBooks.Size = New System.Drawing.Size(358, 22)
        Me.mnuExportAllBooks.Text = "Export all books to Retro Reader Export files  (.rre) "
        'ToolStripSeparator2
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(355, 6)
        'mnuSaveAsText
        Me.mnuSaveAsText.Name = "mnuSaveAsText"
        Me.mnuSaveAsText.Size = New System.Drawing.Size(358, 22)
        Me.mnuSaveAsText.Text = "Export current book to a text file  (.txt)"
        'mnuSaveAllAsText
        Me.mnuSaveAllAsText.Name = "mnuSaveAllAsText"
        Me.mnuSaveAllAsText.Size = New System.Drawing.Size(358, 22)
        Me.mnuSaveAllAsText.Text = "Export all books to text files  (.txt)"
        'ToolStripSeparator3
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(346, 6)
        'mnuDelete
        Me.mnuDelete.Name = "mnuDelete"
        Me.mnuDelete.Size = New System.Drawing.Size(349, 22)
        Me.mnuDelete.Text = "&Delete currently highlighted book"
        'mnuRecreate
        Me.mnuRecreate.Name = "mnuRecreate"
        Me.mnuRecreate.Size = New System.Drawing.Size(349, 22)
        Me.mnuRecreate.Text = "Re-create current book from original source text file ..."
        'mnuView
        Me.mnuView.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuMinimize, Me.mnuHyphen9a, Me.mnuViewPreview, Me.mnuViewMetaData, Me.ToggleCommentToolStripMenuItem})
        Me.mnuView.Name = "mnuView"
        Me.mnuView.Size = New System.Drawing.Size(41, 20)
        Me.mnuView.Text = "&View"
        'mnuMinimize
        Me.mnuMinimize.Name = "mnuMinimize"
        Me.mnuMinimize.Size = New System.Drawing.Size(170, 22)
        Me.mnuMinimize.Text = "&Minimize"
        'mnuHyphen9a
        Me.mnuHyphen9a.Name = "mnuHyphen9a"
        Me.mnuHyphen9a.Size = New System.Drawing.Size(167, 6)
        'mnuViewPreview
        Me.mnuViewPreview.Name = "mnuViewPreview"
        Me.mnuViewPreview.Size = New System.Drawing.Size(170, 22)
        Me.mnuViewPreview.Text = "Toggle Preview"
        'mnuViewMetaData
        Me.mnuViewMetaData.Name = "mnuViewMetaData"
        Me.mnuViewMetaData.Size = New System.Drawing.Size(170, 22)
        Me.mnuViewMetaData.Text = "Toggle Meta Data"
        'ToggleCommentToolStripMenuItem
        Me.ToggleCommentToolStripMenuItem.Name = "ToggleCommentToolStripMenuItem"
        Me.ToggleCommentToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.ToggleCommentToolStripMenuItem.Text = "Toggle Comment"
        'mnuUtilities
        Me.mnuUtilities.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuLocateInLibrary, Me.mnuLocateInGutenberg, Me.ToolStripSeparator4, Me.mnuOrganize, Me.mnuCompact, Me.mnuHyphen9, Me.mnuSettings})
        Me.mnuUtilities.Name = "mnuUtilities"
        Me.mnuUtilities.Size = New System.Drawing.Size(53, 20)
        Me.mnuUtilities.Text = "&Utilities"
        'mnuLocateInLibrary
        Me.mnuLocateInLibrary.Name = "mnuLocateInLibrary"
        Me.mnuLocateInLibrary.Size = New System.Drawing.Size(238, 22)
        Me.mnuLocateInLibrary.Text = "Locate in current Library"
        'mnuLocateInGutenberg
        Me.mnuLocateInGutenberg.Name = "mnuLocateInGutenberg"
        Me.mnuLocateInGutenberg.Size = New System.Drawing.Size(238, 22)
        Me.mnuLocateInGutenberg.Text = "Locate in Gutenberg catalog"
        'ToolStripSeparator4
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(235, 6)
        'mnuOrganize
        Me.mnuOrganize.Name = "mnuOrganize"
        Me.mnuOrganize.Size = New System.Drawing.Size(238, 22)
        Me.mnuOrganize.Text = "Organize this Library"
        'mnuCompact
        Me.mnuCompact.Name = "mnuCompact"
        Me.mnuCompact.Size = New System.Drawing.Size(238, 22)
        Me.mnuCompact.Text = "Compact and &Repair this Library"
        'mnuHyphen9
        Me.mnuHyphen9.Name = "mnuHyphen9"
        Me.mnuHyphen9.Size = New System.Drawing.Size(235, 6)
        'mnuSettings
        Me.mnuSettings.Name = "mnuSettings"
        Me.mnuSettings.Size = New System.Drawing.Size(238, 22)
        Me.mnuSettings.Text = "Program &Settings ... "
        'mnuMore
        Me.mnuMore.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHelpForm, Me.mnuAbout, Me.mnuHyphen6, Me.mnuGoToRenvirio, Me.ToolStripSeparator6, Me.mnuGoToGutenberg, Me.mnuGoToInternetArchive, Me.ToolStripSeparator5, Me.mnuGutenbergUtility})
        Me.mnuMore.Name = "mnuMore"
        Me.mnuMore.Size = New System.Drawing.Size(43, 20)
        Me.mnuMore.Text = "More"
        'mnuHelpForm
        Me.mnuHelpForm.Name = "mnuHelpForm"
        Me.mnuHelpForm.Size = New System.Drawing.Size(309, 22)
        Me.mnuHelpForm.Text = "Help File"
        'mnuAbout
        Me.mnuAbout.Name = "mnuAbout"
        Me.mnuAbout.Size = New System.Drawing.Size(309, 22)
        Me.mnuAbout.Text = "About Retro Reader Library"
        'mnuHyphen6
        Me.mnuHyphen6.Name = "mnuHyphen6"
        Me.mnuHyphen6.Size = New System.Drawing.Size(306, 6)
        'mnuGoToRenvirio
        Me.mnuGoToRenvirio.Name = "mnuGoToRenvirio"
        Me.mnuGoToRenvirio.Size = New System.Drawing.Size(309, 22)
        Me.mnuGoToRenvirio.Text = "Download books from bookshelf.example"
        'ToolStripSeparator6
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(306, 6)
        'mnuGoToGutenberg
        Me.mnuGoToGutenberg.Name = "mnuGoToGutenberg"
        Me.mnuGoToGutenberg.Size = New System.Drawing.Size(309, 22)
        Me.mnuGoToGutenberg.Text = "Visit Gutenberg.org"
        'mnuGoToInternetArchive
        Me.mnuGoToInternetArchive.Name = "mnuGoToInternetArchive"
        Me.mnuGoToInternetArchive.Size = New System.Drawing.Size(309, 22)
        Me.mnuGoToInternetArchive.Text = "Visit InternetArchive.org"
        'ToolStripSeparator5
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(306, 6)
        'mnuGutenbergUtility
        Me.mnuGutenbergUtility.Name = "mnuGutenbergUtility"
        Me.mnuGutenbergUtility.Size = New System.Drawing.Size(309, 22)
        Me.mnuGutenbergUtility.Text = "Gutenberg Catalog Utility"
        'lstbxCategories
        Me.lstbxCategories.BackColor = System.Drawing.SystemColors.Window
        Me.lstbxCategories.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstbxCategories.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstbxCategories.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstbxCategories.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstbxCategories.ItemHeight = 14
        Me.lstbxCategories.Location = New System.Drawing.Point(406, 609)
        Me.lstbxCategories.Name = "lstbxCategories"
        Me.lstbxCategories.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstbxCategories.Size = New System.Drawing.Size(185, 16)
        Me.lstbxCategories.TabIndex = 84
        Me.lstbxCategories.TabStop = False
        Me.lstbxCategories.Visible = False
        'fraMetaData
        Me.fraMetaData.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.fraMetaData.Controls.Add(Me.Picture2)
        Me.fraMetaData.Cursor = System.Windows.Forms.Cursors.Default
        Me.fraMetaData.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraMetaData.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraMetaData.Location = New System.Drawing.Point(3, 28)
        Me.fraMetaData.Name = "fraMetaData"
        Me.fraMetaData.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraMetaData.Size = New System.Drawing.Size(777, 521)
        Me.fraMetaData.TabIndex = 20
        Me.fraMetaData.Visible = False
        'Picture2
        Me.Picture2.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.Picture2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Picture2.Controls.Add(Me.pbOriginalFileExists)
        Me.Picture2.Controls.Add(Me._tbMetaData_25)
        Me.Picture2.Controls.Add(Me._lblMetaData_25)
        Me.Picture2.Controls.Add(Me._tbMetaData_10)
        Me.Picture2.Controls.Add(Me.grbMetaCategories)
        Me.Picture2.Controls.Add(Me._tbMetaData_24)
        Me.Picture2.Controls.Add(Me._lblMetaData_24)
        Me.Picture2.Controls.Add(Me._lblMetaData_23)
        Me.Picture2.Controls.Add(Me._tbMetaData_23)
        Me.Picture2.Controls.Add(Me.chbEditedFromOriginal)
        Me.Picture2.Controls.Add(Me._tbMetaData_0)
        Me.Picture2.Controls.Add(Me._lblMetaData_0)
        Me.Picture2.Controls.Add(Me._cmdEditMeta_1)
        Me.Picture2.Controls.Add(Me._cmdEditMeta_0)
        Me.Picture2.Controls.Add(Me._lblMetaData_1)
        Me.Picture2.Controls.Add(Me._tbMetaData_22)
        Me.Picture2.Controls.Add(Me._lblMetaData_2)
        Me.Picture2.Controls.Add(Me._tbMetaData_21)
        Me.Picture2.Controls.Add(Me._pbToggle_3)
        Me.Picture2.Controls.Add(Me._tbMetaData_20)
        Me.Picture2.Controls.Add(Me._tbMetaData_3)
        Me.Picture2.Controls.Add(Me._tbMetaData_19)
        Me.Picture2.Controls.Add(Me._lblMetaData_3)
        Me.Picture2.Controls.Add(Me._tbMetaData_18)
        Me.Picture2.Controls.Add(Me._lblMetaData_4)
        Me.Picture2.Controls.Add(Me._tbMetaData_17)
        Me.Picture2.Controls.Add(Me._tbMetaData_16)
        Me.Picture2.Controls.Add(Me._tbMetaData_4)
        Me.Picture2.Controls.Add(Me._tbMetaData_15)
        Me.Picture2.Controls.Add(Me._lblMetaData_6)
        Me.Picture2.Controls.Add(Me._tbMetaData_14)
        Me.Picture2.Controls.Add(Me._lblMetaData_7)
        Me.Picture2.Controls.Add(Me._tbMetaData_13)
        Me.Picture2.Controls.Add(Me._lblMetaData_8)
        Me.Picture2.Controls.Add(Me._tbMetaData_12)
        Me.Picture2.Controls.Add(Me._lblMetaData_9)
        Me.Picture2.Controls.Add(Me._tbMetaData_11)
        Me.Picture2.Controls.Add(Me._lblMetaData_10)
        Me.Picture2.Controls.Add(Me._lblMetaData_11)
        Me.Picture2.Controls.Add(Me._tbMetaData_9)
        Me.Picture2.Controls.Add(Me._lblMetaData_12)
        Me.Picture2.Controls.Add(Me._tbMetaData_8)
        Me.Picture2.Controls.Add(Me._lblMetaData_13)
        Me.Picture2.Controls.Add(Me._tbMetaData_7)
        Me.Picture2.Controls.Add(Me._tbMetaData_6)
        Me.Picture2.Controls.Add(Me._tbMetaData_2)
        Me.Picture2.Controls.Add(Me._lblMetaData_14)
        Me.Picture2.Controls.Add(Me._tbMetaData_1)
        Me.Picture2.Controls.Add(Me._lblMetaData_15)
        Me.Picture2.Controls.Add(Me._lblMetaData_16)
        Me.Picture2.Controls.Add(Me._lblMetaData_17)
        Me.Picture2.Controls.Add(Me._lblMetaData_18)
        Me.Picture2.Controls.Add(Me._lblMetaData_19)
        Me.Picture2.Controls.Add(Me._lblMetaData_20)
        Me.Picture2.Controls.Add(Me._lblMetaData_21)
        Me.Picture2.Controls.Add(Me._lblMetaData_22)
        Me.Picture2.Controls.Add(Me._LibraryUILabels_0)
        Me.Picture2.Controls.Add(Me._tbMetaData_5)
        Me.Picture2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Picture2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture2.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Picture2.Location = New System.Drawing.Point(0, 0)
        Me.Picture2.Name = "Picture2"
        Me.Picture2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture2.Size = New System.Drawing.Size(776, 521)
        Me.Picture2.TabIndex = 53
        Me.Picture2.TabStop = True
        '_tbMetaData_25
        Me._tbMetaData_25.AcceptsReturn = True
        Me._tbMetaData_25.BackColor = System.Drawing.SystemColors.Window
        Me._tbMetaData_25.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me._tbMetaData_25.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._tbMetaData_25.Enabled = False
        Me._tbMetaData_25.Font = New System.Drawing.Font("Arial Unicode MS", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._tbMetaData_25.ForeColor = System.Drawing.SystemColors.WindowText
        Me._tbMetaData_25.Location = New System.Drawing.Point(-1, 485)
        Me._tbMetaData_25.MaxLength = 0
        Me._tbMetaData_25.Name = "_tbMetaData_25"
        Me._tbMetaData_25.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._tbMetaData_25.Size = New System.Drawing.Size(41, 13)
        Me._tbMetaData_25.TabIndex = 91
        Me._tbMetaData_25.TabStop = False
        Me._tbMetaData_25.Tag = "BookOriginalTextFileLocation"
        Me._tbMetaData_25.Visible = False
        '_lblMetaData_25
        Me._lblMetaData_25.BackColor = System.Drawing.Color.Transparent
        Me._lblMetaData_25.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblMetaData_25.Font = New System.Drawing.Font("Arial Unicode MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblMetaData_25.ForeColor = System.Drawing.SystemColors.InactiveCaptionText
        Me._lblMetaData_25.Location = New System.Drawing.Point(180, 180)
        Me._lblMetaData_25.Name = "_lblMetaData_25"
        Me._lblMetaData_25.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblMetaData_25.Size = New System.Drawing.Size(104, 13)
        Me._lblMetaData_25.TabIndex = 90
        Me._lblMetaData_25.Tag = "BookOriginalTextFileLocation"
        Me._lblMetaData_25.Text = "Original Available"
        '_tbMetaData_10
        Me._tbMetaData_10.AcceptsReturn = True
        Me._tbMetaData_10.BackColor = System.Drawing.SystemColors.Window
        Me._tbMetaData_10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._tbMetaData_10.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._tbMetaData_10.Font = New System.Drawing.Font("Arial Unicode MS", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._tbMetaData_10.ForeColor = System.Drawing.SystemColors.WindowText
        Me._tbMetaData_10.Location = New System.Drawing.Point(544, 325)
        Me._tbMetaData_10.MaxLength = 0
        Me._tbMetaData_10.Multiline = True
        Me._tbMetaData_10.Name = "_tbMetaData_10"
        Me._tbMetaData_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._tbMetaData_10.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me._tbMetaData_10.Size = New System.Drawing.Size(221, 60)
        Me._tbMetaData_10.TabIndex = 42
        Me._tbMetaData_10.Tag = "BookExtendedRightsDeclaration"
        'grbMetaCategories
        Me.grbMetaCategories.Controls.Add(Me.cmdEditMetaCategories)
        Me.grbMetaCategories.Controls.Add(Me.tbMetaCategories)
        Me.grbMetaCategories.Controls.Add(Me._lblMetaData_5)
        Me.grbMetaCategories.Location = New System.Drawing.Point(544, 142)
        Me.grbMetaCategories.Name = "grbMetaCategories"
        Me.grbMetaCategories.Size = New System.Drawing.Size(222, 164)
        Me.grbMetaCategories.TabIndex = 89
        Me.grbMetaCategories.TabStop = False
        'tbMetaCategories
        Me.tbMetaCategories.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbMetaCategories.Font = New System.Drawing.Font("Arial Unicode MS", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbMetaCategories.Location = New System.Drawing.Point(8, 27)
        Me.tbMetaCategories.Multiline = True
        Me.tbMetaCategories.Name = "tbMetaCategories"
        Me.tbMetaCategories.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.tbMetaCategories.Size = New System.Drawing.Size(205, 104)
        Me.tbMetaCategories.TabIndex = 87
        Me.tbMetaCategories.TabStop = False
        '_lblMetaData_5
        Me._lblMetaData_5.BackColor = System.Drawing.Color.Transparent
        Me._lblMetaData_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblMetaData_5.Font = New System.Drawing.Font("Arial Unicode MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblMetaData_5.ForeColor = System.Drawing.SystemColors.InactiveCaptionText
        Me._lblMetaData_5.Location = New System.Drawing.Point(5, 11)
        Me._lblMetaData_5.Name = "_lblMetaData_5"
        Me._lblMetaData_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblMetaData_5.Size = New System.Drawing.Size(62, 23)
        Me._lblMetaData_5.TabIndex = 72
        Me._lblMetaData_5.Tag = "BookCategory"
        Me._lblMetaData_5.Text = "Categories"
        '_tbMetaData_24
        Me._tbMetaData_24.AcceptsReturn = True
        Me._tbMetaData_24.BackColor = System.Drawing.SystemColors.Window
        Me._tbMetaData_24.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._tbMetaData_24.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._tbMetaData_24.Font = New System.Drawing.Font("Arial Unicode MS", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._tbMetaData_24.ForeColor = System.Drawing.SystemColors.WindowText
        Me._tbMetaData_24.Location = New System.Drawing.Point(685, 100)
        Me._tbMetaData_24.Margin = New System.Windows.Forms.Padding(0)
        Me._tbMetaData_24.MaxLength = 0
        Me._tbMetaData_24.Name = "_tbMetaData_24"
        Me._tbMetaData_24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._tbMetaData_24.Size = New System.Drawing.Size(81, 20)
        Me._tbMetaData_24.TabIndex = 29
        Me._tbMetaData_24.Tag = "BookISBN13Code"
        Me._tbMetaData_24.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '_lblMetaData_24
        Me._lblMetaData_24.BackColor = System.Drawing.Color.Transparent
        Me._lblMetaData_24.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblMetaData_24.Font = New System.Drawing.Font("Arial Unicode MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblMetaData_24.ForeColor = System.Drawing.SystemColors.InactiveCaptionText
        Me._lblMetaData_24.Location = New System.Drawing.Point(587, 100)
        Me._lblMetaData_24.Name = "_lblMetaData_24"
        Me._lblMetaData_24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblMetaData_24.Size = New System.Drawing.Size(95, 13)
        Me._lblMetaData_24.TabIndex = 86
        Me._lblMetaData_24.Tag = "BookISBN13Code"
        Me._lblMetaData_24.Text = "ISBN 13 Number"
        '_lblMetaData_23
        Me._lblMetaData_23.BackColor = System.Drawing.Color.Transparent
        Me._lblMetaData_23.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblMetaData_23.Font = New System.Drawing.Font("Arial Unicode MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblMetaData_23.ForeColor = System.Drawing.SystemColors.InactiveCaptionText
        Me._lblMetaData_23.Location = New System.Drawing.Point(312, 181)
        Me._lblMetaData_23.Name = "_lblMetaData_23"
        Me._lblMetaData_23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblMetaData_23.Size = New System.Drawing.Size(79, 13)
        Me._lblMetaData_23.TabIndex = 85
        Me._lblMetaData_23.Tag = "BookCreationDate"
        Me._lblMetaData_23.Text = "Created on"
        '_tbMetaData_23
        Me._tbMetaData_23.AcceptsReturn = True
        Me._tbMetaData_23.BackColor = System.Drawing.SystemColors.Window
        Me._tbMetaData_23.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._tbMetaData_23.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._tbMetaData_23.Enabled = False
        Me._tbMetaData_23.Font = New System.Drawing.Font("Arial Unicode MS", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._tbMetaData_23.ForeColor = System.Drawing.SystemColors.WindowText
        Me._tbMetaData_23.Location = New System.Drawing.Point(396, 180)
        Me._tbMetaData_23.Margin = New System.Windows.Forms.Padding(0)
        Me._tbMetaData_23.MaxLength = 0
        Me._tbMetaData_23.Name = "_tbMetaData_23"
        Me._tbMetaData_23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._tbMetaData_23.Size = New System.Drawing.Size(87, 20)
        Me._tbMetaData_23.TabIndex = 35
        Me._tbMetaData_23.TabStop = False
        Me._tbMetaData_23.Tag = "BookCreationDate"
        Me._tbMetaData_23.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'chbEditedFromOriginal
        Me.chbEditedFromOriginal.AutoSize = True
        Me.chbEditedFromOriginal.Location = New System.Drawing.Point(159, 182)
        Me.chbEditedFromOriginal.Name = "chbEditedFromOriginal"
        Me.chbEditedFromOriginal.Size = New System.Drawing.Size(15, 14)
        Me.chbEditedFromOriginal.TabIndex = 34
        Me.chbEditedFromOriginal.UseVisualStyleBackColor = True
        '_tbMetaData_0
        Me._tbMetaData_0.AcceptsReturn = True
        Me._tbMetaData_0.BackColor = System.Drawing.SystemColors.Window
        Me._tbMetaData_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._tbMetaData_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._tbMetaData_0.Enabled = False
        Me._tbMetaData_0.Font = New System.Drawing.Font("Arial Unicode MS", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._tbMetaData_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._tbMetaData_0.Location = New System.Drawing.Point(-37, 506)
        Me._tbMetaData_0.MaxLength = 0
        Me._tbMetaData_0.Name = "_tbMetaData_0"
        Me._tbMetaData_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._tbMetaData_0.Size = New System.Drawing.Size(81, 20)
        Me._tbMetaData_0.TabIndex = 21
        Me._tbMetaData_0.TabStop = False
        Me._tbMetaData_0.Tag = "BookID"
        Me._tbMetaData_0.Visible = False
        '_lblMetaData_0
        Me._lblMetaData_0.BackColor = System.Drawing.Color.Transparent
        Me._lblMetaData_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblMetaData_0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._lblMetaData_0.Location = New System.Drawing.Point(72, 495)
        Me._lblMetaData_0.Name = "_lblMetaData_0"
        Me._lblMetaData_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblMetaData_0.Size = New System.Drawing.Size(33, 13)
        Me._lblMetaData_0.TabIndex = 22
        Me._lblMetaData_0.Tag = "BookID"
        Me._lblMetaData_0.Text = "BookId"
        Me._lblMetaData_0.Visible = False
        '_cmdEditMeta_1
        Me._cmdEditMeta_1.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me._cmdEditMeta_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdEditMeta_1.FlatAppearance.BorderColor = System.Drawing.SystemColors.InactiveCaptionText
        Me._cmdEditMeta_1.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._cmdEditMeta_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdEditMeta_1.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me._cmdEditMeta_1.Location = New System.Drawing.Point(615, 491)
        Me._cmdEditMeta_1.Name = "_cmdEditMeta_1"
        Me._cmdEditMeta_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdEditMeta_1.Size = New System.Drawing.Size(126, 25)
        Me._cmdEditMeta_1.TabIndex = 44
        Me._cmdEditMeta_1.Tag = "Click to close the Meta data screen without saving your changes"
        Me._cmdEditMeta_1.Text = "Close"
        Me._cmdEditMeta_1.UseVisualStyleBackColor = False
        '_cmdEditMeta_0
        Me._cmdEditMeta_0.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me._cmdEditMeta_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdEditMeta_0.Enabled = False
        Me._cmdEditMeta_0.FlatAppearance.BorderColor = System.Drawing.SystemColors.InactiveCaptionText
        Me._cmdEditMeta_0.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._cmdEditMeta_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdEditMeta_0.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me._cmdEditMeta_0.Location = New System.Drawing.Point(479, 491)
        Me._cmdEditMeta_0.Name = "_cmdEditMeta_0"
        Me._cmdEditMeta_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdEditMeta_0.Size = New System.Drawing.Size(122, 25)
        Me._cmdEditMeta_0.TabIndex = 43
        Me._cmdEditMeta_0.Tag = "Click to save your changes"
        Me._cmdEditMeta_0.Text = "Save Changes"
        Me._cmdEditMeta_0.UseVisualStyleBackColor = False
        '_lblMetaData_1
        Me._lblMetaData_1.BackColor = System.Drawing.Color.Transparent
        Me._lblMetaData_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblMetaData_1.Font = New System.Drawing.Font("Arial Unicode MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblMetaData_1.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._lblMetaData_1.Location = New System.Drawing.Point(17, 29)
        Me._lblMetaData_1.Name = "_lblMetaData_1"
        Me._lblMetaData_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblMetaData_1.Size = New System.Drawing.Size(141, 13)
        Me._lblMetaData_1.TabIndex = 76
        Me._lblMetaData_1.Tag = "BookFullTitle"
        Me._lblMetaData_1.Text = "Title"
        '_tbMetaData_22
        Me._tbMetaData_22.AcceptsReturn = True
        Me._tbMetaData_22.BackColor = System.Drawing.SystemColors.Window
        Me._tbMetaData_22.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me._tbMetaData_22.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._tbMetaData_22.Enabled = False
        Me._tbMetaData_22.Font = New System.Drawing.Font("Arial Unicode MS", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._tbMetaData_22.ForeColor = System.Drawing.SystemColors.WindowText
        Me._tbMetaData_22.Location = New System.Drawing.Point(19, 497)
        Me._tbMetaData_22.MaxLength = 0
        Me._tbMetaData_22.Name = "_tbMetaData_22"
        Me._tbMetaData_22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._tbMetaData_22.Size = New System.Drawing.Size(41, 13)
        Me._tbMetaData_22.TabIndex = 43
        Me._tbMetaData_22.TabStop = False
        Me._tbMetaData_22.Tag = "BookEditedFromOriginal"
        Me._tbMetaData_22.Visible = False
        '_lblMetaData_2
        Me._lblMetaData_2.BackColor = System.Drawing.Color.Transparent
        Me._lblMetaData_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblMetaData_2.Font = New System.Drawing.Font("Arial Unicode MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblMetaData_2.ForeColor = System.Drawing.SystemColors.InactiveCaptionText
        Me._lblMetaData_2.Location = New System.Drawing.Point(17, 60)
        Me._lblMetaData_2.Name = "_lblMetaData_2"
        Me._lblMetaData_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblMetaData_2.Size = New System.Drawing.Size(141, 13)
        Me._lblMetaData_2.TabIndex = 75
        Me._lblMetaData_2.Tag = "BookFullAuthor"
        Me._lblMetaData_2.Text = "Author"
        '_tbMetaData_21
        Me._tbMetaData_21.AcceptsReturn = True
        Me._tbMetaData_21.BackColor = System.Drawing.SystemColors.Window
        Me._tbMetaData_21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._tbMetaData_21.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._tbMetaData_21.Font = New System.Drawing.Font("Arial Unicode MS", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._tbMetaData_21.ForeColor = System.Drawing.SystemColors.WindowText
        Me._tbMetaData_21.Location = New System.Drawing.Point(159, 220)
        Me._tbMetaData_21.MaxLength = 255
        Me._tbMetaData_21.Multiline = True
        Me._tbMetaData_21.Name = "_tbMetaData_21"
        Me._tbMetaData_21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._tbMetaData_21.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me._tbMetaData_21.Size = New System.Drawing.Size(261, 31)
        Me._tbMetaData_21.TabIndex = 37
        Me._tbMetaData_21.Tag = "BookProofReaderName"
        '_pbToggle_3
        Me._pbToggle_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._pbToggle_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._pbToggle_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._pbToggle_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._pbToggle_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me._pbToggle_3.Location = New System.Drawing.Point(732, 2)
        Me._pbToggle_3.Name = "_pbToggle_3"
        Me._pbToggle_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._pbToggle_3.Size = New System.Drawing.Size(18, 9)
        Me._pbToggle_3.TabIndex = 49
        Me._pbToggle_3.TabStop = False
        Me._pbToggle_3.Tag = "Hide Meta Data panel"
        '_tbMetaData_20
        Me._tbMetaData_20.AcceptsReturn = True
        Me._tbMetaData_20.BackColor = System.Drawing.SystemColors.Window
        Me._tbMetaData_20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._tbMetaData_20.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._tbMetaData_20.Font = New System.Drawing.Font("Arial Unicode MS", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._tbMetaData_20.ForeColor = System.Drawing.SystemColors.WindowText
        Me._tbMetaData_20.Location = New System.Drawing.Point(159, 200)
        Me._tbMetaData_20.MaxLength = 100
        Me._tbMetaData_20.Name = "_tbMetaData_20"
        Me._tbMetaData_20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._tbMetaData_20.Size = New System.Drawing.Size(324, 20)
        Me._tbMetaData_20.TabIndex = 36
        Me._tbMetaData_20.Tag = "BookDigitizersName"
        '_tbMetaData_3
        Me._tbMetaData_3.AcceptsReturn = True
        Me._tbMetaData_3.BackColor = System.Drawing.SystemColors.Window
        Me._tbMetaData_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._tbMetaData_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._tbMetaData_3.Enabled = False
        Me._tbMetaData_3.Font = New System.Drawing.Font("Arial Unicode MS", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._tbMetaData_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me._tbMetaData_3.Location = New System.Drawing.Point(476, 80)
        Me._tbMetaData_3.MaxLength = 0
        Me._tbMetaData_3.Name = "_tbMetaData_3"
        Me._tbMetaData_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._tbMetaData_3.Size = New System.Drawing.Size(25, 20)
        Me._tbMetaData_3.TabIndex = 42
        Me._tbMetaData_3.TabStop = False
        Me._tbMetaData_3.Tag = "BookFontSize"
        Me._tbMetaData_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '_tbMetaData_19
        Me._tbMetaData_19.AcceptsReturn = True
        Me._tbMetaData_19.BackColor = System.Drawing.SystemColors.Window
        Me._tbMetaData_19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._tbMetaData_19.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._tbMetaData_19.Font = New System.Drawing.Font("Arial Unicode MS", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._tbMetaData_19.ForeColor = System.Drawing.SystemColors.WindowText
        Me._tbMetaData_19.Location = New System.Drawing.Point(159, 160)
        Me._tbMetaData_19.MaxLength = 255
        Me._tbMetaData_19.Name = "_tbMetaData_19"
        Me._tbMetaData_19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._tbMetaData_19.Size = New System.Drawing.Size(324, 20)
        Me._tbMetaData_19.TabIndex = 33
        Me._tbMetaData_19.Tag = "BookSourceOrganization"
        '_lblMetaData_3
        Me._lblMetaData_3.BackColor = System.Drawing.Color.Transparent
        Me._lblMetaData_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblMetaData_3.Font = New System.Drawing.Font("Arial Unicode MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblMetaData_3.ForeColor = System.Drawing.SystemColors.InactiveCaptionText
        Me._lblMetaData_3.Location = New System.Drawing.Point(423, 79)
        Me._lblMetaData_3.Name = "_lblMetaData_3"
        Me._lblMetaData_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblMetaData_3.Size = New System.Drawing.Size(40, 13)
        Me._lblMetaData_3.TabIndex = 74
        Me._lblMetaData_3.Tag = "BookFontSize"
        Me._lblMetaData_3.Text = "Font Size"
        '_tbMetaData_18
        Me._tbMetaData_18.AcceptsReturn = True
        Me._tbMetaData_18.BackColor = System.Drawing.SystemColors.Window
        Me._tbMetaData_18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._tbMetaData_18.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._tbMetaData_18.Font = New System.Drawing.Font("Arial Unicode MS", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._tbMetaData_18.ForeColor = System.Drawing.SystemColors.WindowText
        Me._tbMetaData_18.Location = New System.Drawing.Point(159, 327)
        Me._tbMetaData_18.MaxLength = 0
        Me._tbMetaData_18.Multiline = True
        Me._tbMetaData_18.Name = "_tbMetaData_18"
        Me._tbMetaData_18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._tbMetaData_18.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me._tbMetaData_18.Size = New System.Drawing.Size(261, 81)
        Me._tbMetaData_18.TabIndex = 40
        Me._tbMetaData_18.Tag = "BookJacketText"
        '_lblMetaData_4
        Me._lblMetaData_4.BackColor = System.Drawing.Color.Transparent
        Me._lblMetaData_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblMetaData_4.Font = New System.Drawing.Font("Arial Unicode MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblMetaData_4.ForeColor = System.Drawing.SystemColors.InactiveCaptionText
        Me._lblMetaData_4.Location = New System.Drawing.Point(646, 79)
        Me._lblMetaData_4.Name = "_lblMetaData_4"
        Me._lblMetaData_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblMetaData_4.Size = New System.Drawing.Size(89, 13)
        Me._lblMetaData_4.TabIndex = 73
        Me._lblMetaData_4.Tag = "BookMarkedAt"
        Me._lblMetaData_4.Text = "Bookmarked at"
        '_tbMetaData_17
        Me._tbMetaData_17.AcceptsReturn = True
        Me._tbMetaData_17.BackColor = System.Drawing.SystemColors.Window
        Me._tbMetaData_17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._tbMetaData_17.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._tbMetaData_17.Font = New System.Drawing.Font("Arial Unicode MS", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._tbMetaData_17.ForeColor = System.Drawing.SystemColors.WindowText
        Me._tbMetaData_17.Location = New System.Drawing.Point(159, 414)
        Me._tbMetaData_17.MaxLength = 0
        Me._tbMetaData_17.Multiline = True
        Me._tbMetaData_17.Name = "_tbMetaData_17"
        Me._tbMetaData_17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._tbMetaData_17.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me._tbMetaData_17.Size = New System.Drawing.Size(261, 102)
        Me._tbMetaData_17.TabIndex = 41
        Me._tbMetaData_17.Tag = "BookBackCoverText"
        '_tbMetaData_16
        Me._tbMetaData_16.AcceptsReturn = True
        Me._tbMetaData_16.BackColor = System.Drawing.SystemColors.Window
        Me._tbMetaData_16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._tbMetaData_16.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._tbMetaData_16.Font = New System.Drawing.Font("Arial Unicode MS", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._tbMetaData_16.ForeColor = System.Drawing.SystemColors.WindowText
        Me._tbMetaData_16.Location = New System.Drawing.Point(159, 257)
        Me._tbMetaData_16.MaxLength = 0
        Me._tbMetaData_16.Multiline = True
        Me._tbMetaData_16.Name = "_tbMetaData_16"
        Me._tbMetaData_16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._tbMetaData_16.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me._tbMetaData_16.Size = New System.Drawing.Size(261, 29)
        Me._tbMetaData_16.TabIndex = 38
        Me._tbMetaData_16.Tag = "BookDedication"
        '_tbMetaData_4
        Me._tbMetaData_4.AcceptsReturn = True
        Me._tbMetaData_4.BackColor = System.Drawing.SystemColors.Window
        Me._tbMetaData_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._tbMetaData_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._tbMetaData_4.Enabled = False
        Me._tbMetaData_4.Font = New System.Drawing.Font("Arial Unicode MS", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._tbMetaData_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me._tbMetaData_4.Location = New System.Drawing.Point(741, 80)
        Me._tbMetaData_4.MaxLength = 0
        Me._tbMetaData_4.Name = "_tbMetaData_4"
        Me._tbMetaData_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._tbMetaData_4.Size = New System.Drawing.Size(25, 20)
        Me._tbMetaData_4.TabIndex = 41
        Me._tbMetaData_4.TabStop = False
        Me._tbMetaData_4.Tag = "BookMarkedAt"
        Me._tbMetaData_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '_tbMetaData_15
        Me._tbMetaData_15.AcceptsReturn = True
        Me._tbMetaData_15.BackColor = System.Drawing.SystemColors.Window
        Me._tbMetaData_15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._tbMetaData_15.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._tbMetaData_15.Font = New System.Drawing.Font("Arial Unicode MS", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._tbMetaData_15.ForeColor = System.Drawing.SystemColors.WindowText
        Me._tbMetaData_15.Location = New System.Drawing.Point(724, 120)
        Me._tbMetaData_15.MaxLength = 0
        Me._tbMetaData_15.Name = "_tbMetaData_15"
        Me._tbMetaData_15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._tbMetaData_15.Size = New System.Drawing.Size(42, 20)
        Me._tbMetaData_15.TabIndex = 31
        Me._tbMetaData_15.Tag = "BookOriginalLanguage"
        Me._tbMetaData_15.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '_lblMetaData_6
        Me._lblMetaData_6.BackColor = System.Drawing.Color.Transparent
        Me._lblMetaData_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblMetaData_6.Font = New System.Drawing.Font("Arial Unicode MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblMetaData_6.ForeColor = System.Drawing.SystemColors.InactiveCaptionText
        Me._lblMetaData_6.Location = New System.Drawing.Point(514, 79)
        Me._lblMetaData_6.Name = "_lblMetaData_6"
        Me._lblMetaData_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblMetaData_6.Size = New System.Drawing.Size(67, 19)
        Me._lblMetaData_6.TabIndex = 71
        Me._lblMetaData_6.Tag = "BookPageCount"
        Me._lblMetaData_6.Text = "PageCount"
        '_tbMetaData_14
        Me._tbMetaData_14.AcceptsReturn = True
        Me._tbMetaData_14.BackColor = System.Drawing.SystemColors.Window
        Me._tbMetaData_14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._tbMetaData_14.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._tbMetaData_14.Font = New System.Drawing.Font("Arial Unicode MS", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._tbMetaData_14.ForeColor = System.Drawing.SystemColors.WindowText
        Me._tbMetaData_14.Location = New System.Drawing.Point(159, 120)
        Me._tbMetaData_14.MaxLength = 50
        Me._tbMetaData_14.Name = "_tbMetaData_14"
        Me._tbMetaData_14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._tbMetaData_14.Size = New System.Drawing.Size(202, 20)
        Me._tbMetaData_14.TabIndex = 30
        Me._tbMetaData_14.Tag = "BookCountryOfOriginalPublishing"
        '_lblMetaData_7
        Me._lblMetaData_7.BackColor = System.Drawing.Color.Transparent
        Me._lblMetaData_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblMetaData_7.Font = New System.Drawing.Font("Arial Unicode MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblMetaData_7.ForeColor = System.Drawing.SystemColors.InactiveCaptionText
        Me._lblMetaData_7.Location = New System.Drawing.Point(17, 79)
        Me._lblMetaData_7.Name = "_lblMetaData_7"
        Me._lblMetaData_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblMetaData_7.Size = New System.Drawing.Size(141, 19)
        Me._lblMetaData_7.TabIndex = 70
        Me._lblMetaData_7.Tag = "BookOriginalPublisher"
        Me._lblMetaData_7.Text = "Original Publisher"
        '_tbMetaData_13
        Me._tbMetaData_13.AcceptsReturn = True
        Me._tbMetaData_13.BackColor = System.Drawing.SystemColors.Window
        Me._tbMetaData_13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._tbMetaData_13.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._tbMetaData_13.Font = New System.Drawing.Font("Arial Unicode MS", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._tbMetaData_13.ForeColor = System.Drawing.SystemColors.WindowText
        Me._tbMetaData_13.Location = New System.Drawing.Point(159, 140)
        Me._tbMetaData_13.MaxLength = 103
        Me._tbMetaData_13.Name = "_tbMetaData_13"
        Me._tbMetaData_13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._tbMetaData_13.Size = New System.Drawing.Size(324, 20)
        Me._tbMetaData_13.TabIndex = 32
        Me._tbMetaData_13.Tag = "BookNormalizedTitle"
        '_lblMetaData_8
        Me._lblMetaData_8.BackColor = System.Drawing.Color.Transparent
        Me._lblMetaData_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblMetaData_8.Font = New System.Drawing.Font("Arial Unicode MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblMetaData_8.ForeColor = System.Drawing.SystemColors.InactiveCaptionText
        Me._lblMetaData_8.Location = New System.Drawing.Point(17, 100)
        Me._lblMetaData_8.Name = "_lblMetaData_8"
        Me._lblMetaData_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblMetaData_8.Size = New System.Drawing.Size(141, 19)
        Me._lblMetaData_8.TabIndex = 69
        Me._lblMetaData_8.Tag = "BookOriginalPublishYear"
        Me._lblMetaData_8.Text = "Original Publish Year"
        '_tbMetaData_12
        Me._tbMetaData_12.AcceptsReturn = True
        Me._tbMetaData_12.BackColor = System.Drawing.SystemColors.Window
        Me._tbMetaData_12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._tbMetaData_12.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._tbMetaData_12.Font = New System.Drawing.Font("Arial Unicode MS", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._tbMetaData_12.ForeColor = System.Drawing.SystemColors.WindowText
        Me._tbMetaData_12.Location = New System.Drawing.Point(500, 100)
        Me._tbMetaData_12.Margin = New System.Windows.Forms.Padding(0)
        Me._tbMetaData_12.MaxLength = 0
        Me._tbMetaData_12.Name = "_tbMetaData_12"
        Me._tbMetaData_12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._tbMetaData_12.Size = New System.Drawing.Size(66, 20)
        Me._tbMetaData_12.TabIndex = 28
        Me._tbMetaData_12.Tag = "BookISBNCode"
        Me._tbMetaData_12.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '_lblMetaData_9
        Me._lblMetaData_9.BackColor = System.Drawing.Color.Transparent
        Me._lblMetaData_9.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblMetaData_9.Font = New System.Drawing.Font("Arial Unicode MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblMetaData_9.ForeColor = System.Drawing.SystemColors.InactiveCaptionText
        Me._lblMetaData_9.Location = New System.Drawing.Point(217, 100)
        Me._lblMetaData_9.Name = "_lblMetaData_9"
        Me._lblMetaData_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblMetaData_9.Size = New System.Drawing.Size(88, 16)
        Me._lblMetaData_9.TabIndex = 68
        Me._lblMetaData_9.Tag = "BookCopyrightYear"
        Me._lblMetaData_9.Text = "Copyright Year"
        '_tbMetaData_11
        Me._tbMetaData_11.AcceptsReturn = True
        Me._tbMetaData_11.BackColor = System.Drawing.SystemColors.Window
        Me._tbMetaData_11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._tbMetaData_11.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._tbMetaData_11.Font = New System.Drawing.Font("Arial Unicode MS", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._tbMetaData_11.ForeColor = System.Drawing.SystemColors.WindowText
        Me._tbMetaData_11.Location = New System.Drawing.Point(159, 292)
        Me._tbMetaData_11.MaxLength = 0
        Me._tbMetaData_11.Multiline = True
        Me._tbMetaData_11.Name = "_tbMetaData_11"
        Me._tbMetaData_11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._tbMetaData_11.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me._tbMetaData_11.Size = New System.Drawing.Size(261, 29)
        Me._tbMetaData_11.TabIndex = 39
        Me._tbMetaData_11.Tag = "BookAcknowledgements"
        '_lblMetaData_10
        Me._lblMetaData_10.BackColor = System.Drawing.Color.Transparent
        Me._lblMetaData_10.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblMetaData_10.Font = New System.Drawing.Font("Arial Unicode MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblMetaData_10.ForeColor = System.Drawing.SystemColors.InactiveCaptionText
        Me._lblMetaData_10.Location = New System.Drawing.Point(541, 309)
        Me._lblMetaData_10.Name = "_lblMetaData_10"
        Me._lblMetaData_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblMetaData_10.Size = New System.Drawing.Size(141, 17)
        Me._lblMetaData_10.TabIndex = 67
        Me._lblMetaData_10.Tag = "BookExtendedRightsDeclaration"
        Me._lblMetaData_10.Text = "Extended Rights Declaration"
        '_lblMetaData_11
        Me._lblMetaData_11.BackColor = System.Drawing.Color.Transparent
        Me._lblMetaData_11.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblMetaData_11.Font = New System.Drawing.Font("Arial Unicode MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblMetaData_11.ForeColor = System.Drawing.SystemColors.InactiveCaptionText
        Me._lblMetaData_11.Location = New System.Drawing.Point(17, 290)
        Me._lblMetaData_11.Name = "_lblMetaData_11"
        Me._lblMetaData_11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblMetaData_11.Size = New System.Drawing.Size(141, 24)
        Me._lblMetaData_11.TabIndex = 66
        Me._lblMetaData_11.Tag = "BookAcknowledgements"
        Me._lblMetaData_11.Text = "Acknowledgments"
        '_tbMetaData_9
        Me._tbMetaData_9.AcceptsReturn = True
        Me._tbMetaData_9.BackColor = System.Drawing.SystemColors.Window
        Me._tbMetaData_9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._tbMetaData_9.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._tbMetaData_9.Font = New System.Drawing.Font("Arial Unicode MS", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._tbMetaData_9.ForeColor = System.Drawing.SystemColors.WindowText
        Me._tbMetaData_9.Location = New System.Drawing.Point(311, 100)
        Me._tbMetaData_9.MaxLength = 4
        Me._tbMetaData_9.Name = "_tbMetaData_9"
        Me._tbMetaData_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._tbMetaData_9.Size = New System.Drawing.Size(49, 20)
        Me._tbMetaData_9.TabIndex = 27
        Me._tbMetaData_9.Tag = "BookCopyrightYear"
        Me._tbMetaData_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '_lblMetaData_12
        Me._lblMetaData_12.BackColor = System.Drawing.Color.Transparent
        Me._lblMetaData_12.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblMetaData_12.Font = New System.Drawing.Font("Arial Unicode MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblMetaData_12.ForeColor = System.Drawing.SystemColors.InactiveCaptionText
        Me._lblMetaData_12.Location = New System.Drawing.Point(424, 100)
        Me._lblMetaData_12.Name = "_lblMetaData_12"
        Me._lblMetaData_12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblMetaData_12.Size = New System.Drawing.Size(75, 13)
        Me._lblMetaData_12.TabIndex = 65
        Me._lblMetaData_12.Tag = "BookISBNCode"
        Me._lblMetaData_12.Text = "ISBN Number"
        '_tbMetaData_8
        Me._tbMetaData_8.AcceptsReturn = True
        Me._tbMetaData_8.BackColor = System.Drawing.SystemColors.Window
        Me._tbMetaData_8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._tbMetaData_8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._tbMetaData_8.Font = New System.Drawing.Font("Arial Unicode MS", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._tbMetaData_8.ForeColor = System.Drawing.SystemColors.WindowText
        Me._tbMetaData_8.Location = New System.Drawing.Point(159, 100)
        Me._tbMetaData_8.MaxLength = 4
        Me._tbMetaData_8.Name = "_tbMetaData_8"
        Me._tbMetaData_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._tbMetaData_8.Size = New System.Drawing.Size(49, 20)
        Me._tbMetaData_8.TabIndex = 26
        Me._tbMetaData_8.Tag = "BookOriginalPublishYear"
        Me._tbMetaData_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '_lblMetaData_13
        Me._lblMetaData_13.BackColor = System.Drawing.Color.Transparent
        Me._lblMetaData_13.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblMetaData_13.Font = New System.Drawing.Font("Arial Unicode MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblMetaData_13.ForeColor = System.Drawing.SystemColors.InactiveCaptionText
        Me._lblMetaData_13.Location = New System.Drawing.Point(16, 141)
        Me._lblMetaData_13.Name = "_lblMetaData_13"
        Me._lblMetaData_13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblMetaData_13.Size = New System.Drawing.Size(141, 13)
        Me._lblMetaData_13.TabIndex = 64
        Me._lblMetaData_13.Tag = "BookNormalizedTitle"
        Me._lblMetaData_13.Text = "Normalized Title"
        '_tbMetaData_7
        Me._tbMetaData_7.AcceptsReturn = True
        Me._tbMetaData_7.BackColor = System.Drawing.SystemColors.Window
        Me._tbMetaData_7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._tbMetaData_7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._tbMetaData_7.Font = New System.Drawing.Font("Arial Unicode MS", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._tbMetaData_7.ForeColor = System.Drawing.SystemColors.WindowText
        Me._tbMetaData_7.Location = New System.Drawing.Point(159, 80)
        Me._tbMetaData_7.MaxLength = 0
        Me._tbMetaData_7.Name = "_tbMetaData_7"
        Me._tbMetaData_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._tbMetaData_7.Size = New System.Drawing.Size(261, 20)
        Me._tbMetaData_7.TabIndex = 25
        Me._tbMetaData_7.Tag = "BookOriginalPublisher"
        '_tbMetaData_6
        Me._tbMetaData_6.AcceptsReturn = True
        Me._tbMetaData_6.BackColor = System.Drawing.SystemColors.Window
        Me._tbMetaData_6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._tbMetaData_6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._tbMetaData_6.Enabled = False
        Me._tbMetaData_6.Font = New System.Drawing.Font("Arial Unicode MS", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._tbMetaData_6.ForeColor = System.Drawing.SystemColors.WindowText
        Me._tbMetaData_6.Location = New System.Drawing.Point(594, 80)
        Me._tbMetaData_6.MaxLength = 0
        Me._tbMetaData_6.Name = "_tbMetaData_6"
        Me._tbMetaData_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._tbMetaData_6.Size = New System.Drawing.Size(28, 20)
        Me._tbMetaData_6.TabIndex = 25
        Me._tbMetaData_6.TabStop = False
        Me._tbMetaData_6.Tag = "BookPageCount"
        Me._tbMetaData_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '_tbMetaData_2
        Me._tbMetaData_2.AcceptsReturn = True
        Me._tbMetaData_2.BackColor = System.Drawing.SystemColors.Window
        Me._tbMetaData_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._tbMetaData_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._tbMetaData_2.Font = New System.Drawing.Font("Arial Unicode MS", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._tbMetaData_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._tbMetaData_2.Location = New System.Drawing.Point(159, 60)
        Me._tbMetaData_2.MaxLength = 0
        Me._tbMetaData_2.Name = "_tbMetaData_2"
        Me._tbMetaData_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._tbMetaData_2.Size = New System.Drawing.Size(607, 20)
        Me._tbMetaData_2.TabIndex = 24
        Me._tbMetaData_2.Tag = "BookFullAuthor"
        '_lblMetaData_14
        Me._lblMetaData_14.BackColor = System.Drawing.Color.Transparent
        Me._lblMetaData_14.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblMetaData_14.Font = New System.Drawing.Font("Arial Unicode MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblMetaData_14.ForeColor = System.Drawing.SystemColors.InactiveCaptionText
        Me._lblMetaData_14.Location = New System.Drawing.Point(17, 119)
        Me._lblMetaData_14.Name = "_lblMetaData_14"
        Me._lblMetaData_14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblMetaData_14.Size = New System.Drawing.Size(141, 19)
        Me._lblMetaData_14.TabIndex = 63
        Me._lblMetaData_14.Tag = "BookCountryOfOriginalPublishing"
        Me._lblMetaData_14.Text = "Country of Orig Publisher"
        '_tbMetaData_1
        Me._tbMetaData_1.AcceptsReturn = True
        Me._tbMetaData_1.BackColor = System.Drawing.SystemColors.Window
        Me._tbMetaData_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._tbMetaData_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._tbMetaData_1.Font = New System.Drawing.Font("Arial Unicode MS", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._tbMetaData_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._tbMetaData_1.Location = New System.Drawing.Point(159, 29)
        Me._tbMetaData_1.MaxLength = 0
        Me._tbMetaData_1.Multiline = True
        Me._tbMetaData_1.Name = "_tbMetaData_1"
        Me._tbMetaData_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._tbMetaData_1.Size = New System.Drawing.Size(607, 25)
        Me._tbMetaData_1.TabIndex = 23
        Me._tbMetaData_1.Tag = "BookFullTitle"
        '_lblMetaData_15
        Me._lblMetaData_15.BackColor = System.Drawing.Color.Transparent
        Me._lblMetaData_15.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblMetaData_15.Font = New System.Drawing.Font("Arial Unicode MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblMetaData_15.ForeColor = System.Drawing.SystemColors.InactiveCaptionText
        Me._lblMetaData_15.Location = New System.Drawing.Point(646, 121)
        Me._lblMetaData_15.Name = "_lblMetaData_15"
        Me._lblMetaData_15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblMetaData_15.Size = New System.Drawing.Size(72, 22)
        Me._lblMetaData_15.TabIndex = 62
        Me._lblMetaData_15.Tag = "BookOriginalLanguage"
        Me._lblMetaData_15.Text = "Language"
        '_lblMetaData_16
        Me._lblMetaData_16.BackColor = System.Drawing.Color.Transparent
        Me._lblMetaData_16.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblMetaData_16.Font = New System.Drawing.Font("Arial Unicode MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblMetaData_16.ForeColor = System.Drawing.SystemColors.InactiveCaptionText
        Me._lblMetaData_16.Location = New System.Drawing.Point(17, 255)
        Me._lblMetaData_16.Name = "_lblMetaData_16"
        Me._lblMetaData_16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblMetaData_16.Size = New System.Drawing.Size(141, 13)
        Me._lblMetaData_16.TabIndex = 61
        Me._lblMetaData_16.Tag = "BookDedication"
        Me._lblMetaData_16.Text = "Author's Dedication"
        '_lblMetaData_17
        Me._lblMetaData_17.BackColor = System.Drawing.Color.Transparent
        Me._lblMetaData_17.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblMetaData_17.Font = New System.Drawing.Font("Arial Unicode MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblMetaData_17.ForeColor = System.Drawing.SystemColors.InactiveCaptionText
        Me._lblMetaData_17.Location = New System.Drawing.Point(17, 412)
        Me._lblMetaData_17.Name = "_lblMetaData_17"
        Me._lblMetaData_17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblMetaData_17.Size = New System.Drawing.Size(141, 13)
        Me._lblMetaData_17.TabIndex = 60
        Me._lblMetaData_17.Tag = "BookBackCoverText"
        Me._lblMetaData_17.Text = "Back cover text"
        '_lblMetaData_18
        Me._lblMetaData_18.BackColor = System.Drawing.Color.Transparent
        Me._lblMetaData_18.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblMetaData_18.Font = New System.Drawing.Font("Arial Unicode MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblMetaData_18.ForeColor = System.Drawing.SystemColors.InactiveCaptionText
        Me._lblMetaData_18.Location = New System.Drawing.Point(17, 325)
        Me._lblMetaData_18.Name = "_lblMetaData_18"
        Me._lblMetaData_18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblMetaData_18.Size = New System.Drawing.Size(141, 13)
        Me._lblMetaData_18.TabIndex = 59
        Me._lblMetaData_18.Tag = "BookJacketText"
        Me._lblMetaData_18.Text = "Jacket text"
        '_lblMetaData_19
        Me._lblMetaData_19.BackColor = System.Drawing.Color.Transparent
        Me._lblMetaData_19.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblMetaData_19.Font = New System.Drawing.Font("Arial Unicode MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblMetaData_19.ForeColor = System.Drawing.SystemColors.InactiveCaptionText
        Me._lblMetaData_19.Location = New System.Drawing.Point(16, 159)
        Me._lblMetaData_19.Name = "_lblMetaData_19"
        Me._lblMetaData_19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblMetaData_19.Size = New System.Drawing.Size(141, 13)
        Me._lblMetaData_19.TabIndex = 58
        Me._lblMetaData_19.Tag = "BookSourceOrganization"
        Me._lblMetaData_19.Text = "Source Organization"
        '_lblMetaData_20
        Me._lblMetaData_20.BackColor = System.Drawing.Color.Transparent
        Me._lblMetaData_20.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblMetaData_20.Font = New System.Drawing.Font("Arial Unicode MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblMetaData_20.ForeColor = System.Drawing.SystemColors.InactiveCaptionText
        Me._lblMetaData_20.Location = New System.Drawing.Point(17, 198)
        Me._lblMetaData_20.Name = "_lblMetaData_20"
        Me._lblMetaData_20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblMetaData_20.Size = New System.Drawing.Size(141, 18)
        Me._lblMetaData_20.TabIndex = 57
        Me._lblMetaData_20.Tag = "BookDigitizersName"
        Me._lblMetaData_20.Text = "Digitizers Credit"
        '_lblMetaData_21
        Me._lblMetaData_21.BackColor = System.Drawing.Color.Transparent
        Me._lblMetaData_21.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblMetaData_21.Font = New System.Drawing.Font("Arial Unicode MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblMetaData_21.ForeColor = System.Drawing.SystemColors.InactiveCaptionText
        Me._lblMetaData_21.Location = New System.Drawing.Point(17, 218)
        Me._lblMetaData_21.Name = "_lblMetaData_21"
        Me._lblMetaData_21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblMetaData_21.Size = New System.Drawing.Size(141, 13)
        Me._lblMetaData_21.TabIndex = 56
        Me._lblMetaData_21.Tag = "BookProofReaderName"
        Me._lblMetaData_21.Text = "Proof Readers Credit"
        '_lblMetaData_22
        Me._lblMetaData_22.BackColor = System.Drawing.Color.Transparent
        Me._lblMetaData_22.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblMetaData_22.Font = New System.Drawing.Font("Arial Unicode MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblMetaData_22.ForeColor = System.Drawing.SystemColors.InactiveCaptionText
        Me._lblMetaData_22.Location = New System.Drawing.Point(16, 179)
        Me._lblMetaData_22.Name = "_lblMetaData_22"
        Me._lblMetaData_22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblMetaData_22.Size = New System.Drawing.Size(137, 17)
        Me._lblMetaData_22.TabIndex = 55
        Me._lblMetaData_22.Tag = "BookEditedFromOriginal"
        Me._lblMetaData_22.Text = "Edited from original source"
        '_tbMetaData_5
        Me._tbMetaData_5.AcceptsReturn = True
        Me._tbMetaData_5.BackColor = System.Drawing.SystemColors.Window
        Me._tbMetaData_5.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me._tbMetaData_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._tbMetaData_5.Font = New System.Drawing.Font("Arial Unicode MS", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._tbMetaData_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me._tbMetaData_5.Location = New System.Drawing.Point(12, 505)
        Me._tbMetaData_5.MaxLength = 0
        Me._tbMetaData_5.Name = "_tbMetaData_5"
        Me._tbMetaData_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._tbMetaData_5.Size = New System.Drawing.Size(137, 13)
        Me._tbMetaData_5.TabIndex = 83
        Me._tbMetaData_5.TabStop = False
        Me._tbMetaData_5.Tag = "BookCategory"
        Me._tbMetaData_5.Visible = False
        'tbPreview
        Me.tbPreview.AcceptsReturn = True
        Me.tbPreview.BackColor = System.Drawing.SystemColors.Window
        Me.tbPreview.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tbPreview.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.tbPreview.Font = New System.Drawing.Font("Arial Unicode MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbPreview.ForeColor = System.Drawing.SystemColors.WindowText
        Me.tbPreview.Location = New System.Drawing.Point(6, 17)
        Me.tbPreview.MaxLength = 0
        Me.tbPreview.Multiline = True
        Me.tbPreview.Name = "tbPreview"
        Me.tbPreview.ReadOnly = True
        Me.tbPreview.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tbPreview.Size = New System.Drawing.Size(369, 505)
        Me.tbPreview.TabIndex = 48
        Me.tbPreview.TabStop = False
        Me.tbPreview.Tag = "1"
        '_pbToggle_1
        Me._pbToggle_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._pbToggle_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._pbToggle_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._pbToggle_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._pbToggle_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._pbToggle_1.Location = New System.Drawing.Point(386, 32)
        Me._pbToggle_1.Name = "_pbToggle_1"
        Me._pbToggle_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._pbToggle_1.Size = New System.Drawing.Size(9, 9)
        Me._pbToggle_1.TabIndex = 19
        Me._pbToggle_1.TabStop = False
        Me._pbToggle_1.Tag = "Locate a book in your library."
        'comdiagLibrariesOpen
        Me.comdiagLibrariesOpen.DefaultExt = "rre"
        Me.comdiagLibrariesOpen.Title = "Export a book from your library"
        'comdiagLibrariesSave
        Me.comdiagLibrariesSave.DefaultExt = "rre"
        Me.comdiagLibrariesSave.Title = "Export a book from your library"
        '_pbToggle_2
        Me._pbToggle_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._pbToggle_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._pbToggle_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._pbToggle_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._pbToggle_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._pbToggle_2.Location = New System.Drawing.Point(386, 343)
        Me._pbToggle_2.Name = "_pbToggle_2"
        Me._pbToggle_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._pbToggle_2.Size = New System.Drawing.Size(9, 9)
        Me._pbToggle_2.TabIndex = 18
        Me._pbToggle_2.TabStop = False
        Me._pbToggle_2.Tag = "Show Comment"
        'timerImporter
        Me.timerImporter.Interval = 1200
        'comdiagImporttBookOpen
        Me.comdiagImporttBookOpen.DefaultExt = "rre"
        Me.comdiagImporttBookOpen.Title = "Export a book from your library"
        'fraOrganizer
        Me.fraOrganizer.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.fraOrganizer.Controls.Add(Me._cmdCategory_0)
        Me.fraOrganizer.Controls.Add(Me.Picture3)
        Me.fraOrganizer.Cursor = System.Windows.Forms.Cursors.Default
        Me.fraOrganizer.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraOrganizer.ForeColor = System.Drawing.SystemColors.WindowText
        Me.fraOrganizer.Location = New System.Drawing.Point(3, 273)
        Me.fraOrganizer.Name = "fraOrganizer"
        Me.fraOrganizer.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraOrganizer.Size = New System.Drawing.Size(396, 29)
        Me.fraOrganizer.TabIndex = 6
        '_cmdCategory_0
        Me._cmdCategory_0.BackColor = System.Drawing.Color.Black
        Me._cmdCategory_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdCategory_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdCategory_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmdCategory_0.Image = CType(resources.GetObject("_cmdCategory_0.Image"), System.Drawing.Image)
        Me._cmdCategory_0.Location = New System.Drawing.Point(144, 37)
        Me._cmdCategory_0.Name = "_cmdCategory_0"
        Me._cmdCategory_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdCategory_0.Size = New System.Drawing.Size(73, 25)
        Me._cmdCategory_0.TabIndex = 9
        Me._cmdCategory_0.TabStop = False
        Me._cmdCategory_0.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._cmdCategory_0.UseVisualStyleBackColor = False
        'Picture3
        Me.Picture3.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.Picture3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Picture3.Controls.Add(Me.cmdCatAutToggle)
        Me.Picture3.Controls.Add(Me.cbAuthorPicker)
        Me.Picture3.Controls.Add(Me.cbCategoryPicker)
        Me.Picture3.Controls.Add(Me._cmdCategory_1)
        Me.Picture3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Picture3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture3.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.Picture3.Location = New System.Drawing.Point(0, 0)
        Me.Picture3.Name = "Picture3"
        Me.Picture3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture3.Size = New System.Drawing.Size(396, 29)
        Me.Picture3.TabIndex = 77
        Me.Picture3.TabStop = True
        'cmdCatAutToggle
        Me.cmdCatAutToggle.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.cmdCatAutToggle.FlatAppearance.BorderColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.cmdCatAutToggle.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.cmdCatAutToggle.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.InactiveCaption
        Me.cmdCatAutToggle.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCatAutToggle.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.cmdCatAutToggle.Location = New System.Drawing.Point(25, 1)
        Me.cmdCatAutToggle.Name = "cmdCatAutToggle"
        Me.cmdCatAutToggle.Size = New System.Drawing.Size(80, 24)
        Me.cmdCatAutToggle.TabIndex = 6
        Me.cmdCatAutToggle.Text = "Category"
        Me.cmdCatAutToggle.UseVisualStyleBackColor = False
        'cbAuthorPicker
        Me.cbAuthorPicker.BackColor = System.Drawing.SystemColors.Window
        Me.cbAuthorPicker.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbAuthorPicker.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbAuthorPicker.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cbAuthorPicker.Items.AddRange(New Object() {"General"})
        Me.cbAuthorPicker.Location = New System.Drawing.Point(108, 2)
        Me.cbAuthorPicker.Name = "cbAuthorPicker"
        Me.cbAuthorPicker.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cbAuthorPicker.Size = New System.Drawing.Size(169, 22)
        Me.cbAuthorPicker.TabIndex = 8
        Me.cbAuthorPicker.Visible = False
        'cbCategoryPicker
        Me.cbCategoryPicker.BackColor = System.Drawing.SystemColors.Window
        Me.cbCategoryPicker.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbCategoryPicker.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbCategoryPicker.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbCategoryPicker.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cbCategoryPicker.Items.AddRange(New Object() {"General"})
        Me.cbCategoryPicker.Location = New System.Drawing.Point(108, 2)
        Me.cbCategoryPicker.Name = "cbCategoryPicker"
        Me.cbCategoryPicker.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cbCategoryPicker.Size = New System.Drawing.Size(169, 22)
        Me.cbCategoryPicker.TabIndex = 7
        '_cmdCategory_1
        Me._cmdCategory_1.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me._cmdCategory_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdCategory_1.Enabled = False
        Me._cmdCategory_1.FlatAppearance.BorderColor = System.Drawing.SystemColors.InactiveCaptionText
        Me._cmdCategory_1.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._cmdCategory_1.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.InactiveCaption
        Me._cmdCategory_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdCategory_1.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me._cmdCategory_1.Location = New System.Drawing.Point(280, 1)
        Me._cmdCategory_1.Name = "_cmdCategory_1"
        Me._cmdCategory_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdCategory_1.Size = New System.Drawing.Size(80, 24)
        Me._cmdCategory_1.TabIndex = 10
        Me._cmdCategory_1.Text = "Show All"
        Me._cmdCategory_1.UseVisualStyleBackColor = False
        'cmdOrganize
        Me.cmdOrganize.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.cmdOrganize.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOrganize.FlatAppearance.BorderColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.cmdOrganize.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.cmdOrganize.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.InactiveCaption
        Me.cmdOrganize.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOrganize.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.cmdOrganize.Location = New System.Drawing.Point(141, 305)
        Me.cmdOrganize.Name = "cmdOrganize"
        Me.cmdOrganize.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOrganize.Size = New System.Drawing.Size(112, 25)
        Me.cmdOrganize.TabIndex = 5
        Me.cmdOrganize.Tag = "Categorize the books in your library"
        Me.cmdOrganize.Text = "Organize"
        Me.cmdOrganize.UseVisualStyleBackColor = False
        'timerKiller
        Me.timerKiller.Interval = 200
        'cmdCreateBook
        Me.cmdCreateBook.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.cmdCreateBook.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCreateBook.FlatAppearance.BorderColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.cmdCreateBook.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.cmdCreateBook.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.InactiveCaption
        Me.cmdCreateBook.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCreateBook.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.cmdCreateBook.Location = New System.Drawing.Point(29, 305)
        Me.cmdCreateBook.Name = "cmdCreateBook"
        Me.cmdCreateBook.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCreateBook.Size = New System.Drawing.Size(112, 25)
        Me.cmdCreateBook.TabIndex = 2
        Me.cmdCreateBook.Tag = "Create a new book by importing a text file into your library"
        Me.cmdCreateBook.Text = "Create New"
        Me.cmdCreateBook.UseVisualStyleBackColor = False
        'cmdOpenBook
        Me.cmdOpenBook.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.cmdOpenBook.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOpenBook.Enabled = False
        Me.cmdOpenBook.FlatAppearance.BorderColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.cmdOpenBook.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.cmdOpenBook.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.InactiveCaption
        Me.cmdOpenBook.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOpenBook.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.cmdOpenBook.Location = New System.Drawing.Point(253, 305)
        Me.cmdOpenBook.Name = "cmdOpenBook"
        Me.cmdOpenBook.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOpenBook.Size = New System.Drawing.Size(112, 25)
        Me.cmdOpenBook.TabIndex = 1
        Me.cmdOpenBook.Tag = "Open the book currently highlighted in the list above"
        Me.cmdOpenBook.Text = "Open Book"
        Me.cmdOpenBook.UseVisualStyleBackColor = False
        'lstbxBooks
        Me.lstbxBooks.BackColor = System.Drawing.Color.White
        Me.lstbxBooks.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstbxBooks.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstbxBooks.Font = New System.Drawing.Font("Arial Unicode MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstbxBooks.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstbxBooks.IntegralHeight = False
        Me.lstbxBooks.ItemHeight = 15
        Me.lstbxBooks.Location = New System.Drawing.Point(3, 44)
        Me.lstbxBooks.Name = "lstbxBooks"
        Me.lstbxBooks.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstbxBooks.Size = New System.Drawing.Size(396, 226)
        Me.lstbxBooks.Sorted = True
        Me.lstbxBooks.TabIndex = 0
        'fraCommentContainer
        Me.fraCommentContainer.BackColor = System.Drawing.SystemColors.Window
        Me.fraCommentContainer.Controls.Add(Me.fraEditComment)
        Me.fraCommentContainer.Controls.Add(Me.tbBookComment)
        Me.fraCommentContainer.Controls.Add(Me.Picture1)
        Me.fraCommentContainer.Cursor = System.Windows.Forms.Cursors.Default
        Me.fraCommentContainer.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraCommentContainer.ForeColor = System.Drawing.SystemColors.WindowText
        Me.fraCommentContainer.Location = New System.Drawing.Point(6, 356)
        Me.fraCommentContainer.Name = "fraCommentContainer"
        Me.fraCommentContainer.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraCommentContainer.Size = New System.Drawing.Size(390, 193)
        Me.fraCommentContainer.TabIndex = 12
        Me.fraCommentContainer.Text = "Frame1"
        'fraEditComment
        Me.fraEditComment.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.fraEditComment.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.fraEditComment.Controls.Add(Me.tbEditComment)
        Me.fraEditComment.Controls.Add(Me._cmdEditDetails_0)
        Me.fraEditComment.Controls.Add(Me._cmdEditDetails_1)
        Me.fraEditComment.Cursor = System.Windows.Forms.Cursors.Default
        Me.fraEditComment.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraEditComment.ForeColor = System.Drawing.SystemColors.WindowText
        Me.fraEditComment.Location = New System.Drawing.Point(-1, -1)
        Me.fraEditComment.Name = "fraEditComment"
        Me.fraEditComment.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraEditComment.Size = New System.Drawing.Size(393, 194)
        Me.fraEditComment.TabIndex = 14
        Me.fraEditComment.Text = "Frame1"
        Me.fraEditComment.Visible = False
        'tbEditComment
        Me.tbEditComment.AcceptsReturn = True
        Me.tbEditComment.BackColor = System.Drawing.Color.White
        Me.tbEditComment.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbEditComment.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.tbEditComment.Font = New System.Drawing.Font("Arial Unicode MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbEditComment.ForeColor = System.Drawing.SystemColors.WindowText
        Me.tbEditComment.Location = New System.Drawing.Point(0, 2)
        Me.tbEditComment.MaxLength = 0
        Me.tbEditComment.Multiline = True
        Me.tbEditComment.Name = "tbEditComment"
        Me.tbEditComment.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tbEditComment.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.tbEditComment.Size = New System.Drawing.Size(390, 145)
        Me.tbEditComment.TabIndex = 17
        '_cmdEditDetails_0
        Me._cmdEditDetails_0.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me._cmdEditDetails_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdEditDetails_0.Enabled = False
        Me._cmdEditDetails_0.FlatAppearance.BorderColor = System.Drawing.SystemColors.InactiveCaptionText
        Me._cmdEditDetails_0.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._cmdEditDetails_0.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.InactiveCaption
        Me._cmdEditDetails_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdEditDetails_0.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me._cmdEditDetails_0.Location = New System.Drawing.Point(48, 152)
        Me._cmdEditDetails_0.Name = "_cmdEditDetails_0"
        Me._cmdEditDetails_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdEditDetails_0.Size = New System.Drawing.Size(135, 25)
        Me._cmdEditDetails_0.TabIndex = 16
        Me._cmdEditDetails_0.Tag = "Save changes you have made to this book's Comments"
        Me._cmdEditDetails_0.Text = "Save Changes"
        Me._cmdEditDetails_0.UseVisualStyleBackColor = False
        '_cmdEditDetails_1
        Me._cmdEditDetails_1.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me._cmdEditDetails_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdEditDetails_1.Enabled = False
        Me._cmdEditDetails_1.FlatAppearance.BorderColor = System.Drawing.SystemColors.InactiveCaptionText
        Me._cmdEditDetails_1.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._cmdEditDetails_1.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.InactiveCaption
        Me._cmdEditDetails_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdEditDetails_1.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me._cmdEditDetails_1.Location = New System.Drawing.Point(200, 152)
        Me._cmdEditDetails_1.Name = "_cmdEditDetails_1"
        Me._cmdEditDetails_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdEditDetails_1.Size = New System.Drawing.Size(135, 25)
        Me._cmdEditDetails_1.TabIndex = 15
        Me._cmdEditDetails_1.Tag = "Discard changes you have made to this book's Comments"
        Me._cmdEditDetails_1.Text = "Discard Changes"
        Me._cmdEditDetails_1.UseVisualStyleBackColor = False
        'tbBookComment
        Me.tbBookComment.AcceptsReturn = True
        Me.tbBookComment.BackColor = System.Drawing.Color.White
        Me.tbBookComment.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.tbBookComment.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbBookComment.ForeColor = System.Drawing.SystemColors.WindowText
        Me.tbBookComment.Location = New System.Drawing.Point(0, 0)
        Me.tbBookComment.MaxLength = 0
        Me.tbBookComment.Multiline = True
        Me.tbBookComment.Name = "tbBookComment"
        Me.tbBookComment.ReadOnly = True
        Me.tbBookComment.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tbBookComment.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.tbBookComment.Size = New System.Drawing.Size(392, 192)
        Me.tbBookComment.TabIndex = 13
        Me.tbBookComment.TabStop = False
        'Picture1
        Me.Picture1.BackColor = System.Drawing.SystemColors.Window
        Me.Picture1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Picture1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Picture1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Picture1.Location = New System.Drawing.Point(0, 0)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture1.Size = New System.Drawing.Size(392, 193)
        Me.Picture1.TabIndex = 52
        Me.Picture1.TabStop = False
        '_Image2_1
        Me._Image2_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Image2_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Image2_1.Image = CType(resources.GetObject("_Image2_1.Image"), System.Drawing.Image)
        Me._Image2_1.Location = New System.Drawing.Point(5, 355)
        Me._Image2_1.Name = "_Image2_1"
        Me._Image2_1.Size = New System.Drawing.Size(392, 194)
        Me._Image2_1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._Image2_1.TabIndex = 92
        Me._Image2_1.TabStop = False
        Me._Image2_1.Visible = False
        '_Image2_0
        Me._Image2_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Image2_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Image2_0.Image = CType(resources.GetObject("_Image2_0.Image"), System.Drawing.Image)
        Me._Image2_0.Location = New System.Drawing.Point(5, 355)
        Me._Image2_0.Name = "_Image2_0"
        Me._Image2_0.Size = New System.Drawing.Size(392, 194)
        Me._Image2_0.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._Image2_0.TabIndex = 94
        Me._Image2_0.TabStop = False
        'comdiagTextExportsSave
        Me.comdiagTextExportsSave.DefaultExt = "rre"
        Me.comdiagTextExportsSave.Title = "Export a book from your library"
        '_pbToggle_0
        Me._pbToggle_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._pbToggle_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._pbToggle_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._pbToggle_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._pbToggle_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._pbToggle_0.Location = New System.Drawing.Point(744, 30)
        Me._pbToggle_0.Name = "_pbToggle_0"
        Me._pbToggle_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._pbToggle_0.Size = New System.Drawing.Size(9, 9)
        Me._pbToggle_0.TabIndex = 81
        Me._pbToggle_0.TabStop = False
        Me._pbToggle_0.Tag = "Show First Page Preview panel"
        '_pbToggle_5
        Me._pbToggle_5.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._pbToggle_5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._pbToggle_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._pbToggle_5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._pbToggle_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me._pbToggle_5.Location = New System.Drawing.Point(736, 30)
        Me._pbToggle_5.Name = "_pbToggle_5"
        Me._pbToggle_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._pbToggle_5.Size = New System.Drawing.Size(9, 9)
        Me._pbToggle_5.TabIndex = 82
        Me._pbToggle_5.TabStop = False
        Me._pbToggle_5.Tag = "Show Meta Data panel"
        '_Image1_1
        Me._Image1_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Image1_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Image1_1.Image = CType(resources.GetObject("_Image1_1.Image"), System.Drawing.Image)
        Me._Image1_1.Location = New System.Drawing.Point(430, 45)
        Me._Image1_1.Name = "_Image1_1"
        Me._Image1_1.Size = New System.Drawing.Size(320, 500)
        Me._Image1_1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._Image1_1.TabIndex = 91
        Me._Image1_1.TabStop = False
        Me._Image1_1.Visible = False
        'lblTaskbarPrompt
        Me.lblTaskbarPrompt.BackColor = System.Drawing.Color.Transparent
        Me.lblTaskbarPrompt.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTaskbarPrompt.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTaskbarPrompt.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTaskbarPrompt.Location = New System.Drawing.Point(0, 554)
        Me.lblTaskbarPrompt.Name = "lblTaskbarPrompt"
        Me.lblTaskbarPrompt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTaskbarPrompt.Size = New System.Drawing.Size(785, 17)
        Me.lblTaskbarPrompt.TabIndex = 11
        Me.lblTaskbarPrompt.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '_LibraryUILabels_2
        Me._LibraryUILabels_2.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me._LibraryUILabels_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._LibraryUILabels_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._LibraryUILabels_2.Font = New System.Drawing.Font("Arial Unicode MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LibraryUILabels_2.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me._LibraryUILabels_2.Location = New System.Drawing.Point(3, 339)
        Me._LibraryUILabels_2.Name = "_LibraryUILabels_2"
        Me._LibraryUILabels_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LibraryUILabels_2.Size = New System.Drawing.Size(395, 17)
        Me._LibraryUILabels_2.TabIndex = 4
        Me._LibraryUILabels_2.Text = "Comment"
        '_LibraryUILabels_1
        Me._LibraryUILabels_1.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me._LibraryUILabels_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._LibraryUILabels_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._LibraryUILabels_1.Font = New System.Drawing.Font("Arial Unicode MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LibraryUILabels_1.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me._LibraryUILabels_1.Location = New System.Drawing.Point(4, 28)
        Me._LibraryUILabels_1.Name = "_LibraryUILabels_1"
        Me._LibraryUILabels_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LibraryUILabels_1.Size = New System.Drawing.Size(395, 17)
        Me._LibraryUILabels_1.TabIndex = 3
        Me._LibraryUILabels_1.Text = "Available Books"
        '_Image1_0
        Me._Image1_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Image1_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Image1_0.Image = CType(resources.GetObject("_Image1_0.Image"), System.Drawing.Image)
        Me._Image1_0.Location = New System.Drawing.Point(430, 45)
        Me._Image1_0.Name = "_Image1_0"
        Me._Image1_0.Size = New System.Drawing.Size(320, 500)
        Me._Image1_0.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._Image1_0.TabIndex = 95
        Me._Image1_0.TabStop = False
        '_pbToggle_4
        Me._pbToggle_4.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._pbToggle_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._pbToggle_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._pbToggle_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._pbToggle_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me._pbToggle_4.Location = New System.Drawing.Point(332, 1)
        Me._pbToggle_4.Name = "_pbToggle_4"
        Me._pbToggle_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._pbToggle_4.Size = New System.Drawing.Size(18, 9)
        Me._pbToggle_4.TabIndex = 50
        Me._pbToggle_4.TabStop = False
        Me._pbToggle_4.Tag = "Hide First Page Preview panel"
        'Picture4
        Me.Picture4.BackColor = System.Drawing.SystemColors.Window
        Me.Picture4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Picture4.Controls.Add(Me._pbToggle_4)
        Me.Picture4.Controls.Add(Me.tbPreview)
        Me.Picture4.Controls.Add(Me._LibraryUILabels_3)
        Me.Picture4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Picture4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Picture4.Location = New System.Drawing.Point(0, 0)
        Me.Picture4.Name = "Picture4"
        Me.Picture4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture4.Size = New System.Drawing.Size(377, 521)
        Me.Picture4.TabIndex = 98
        Me.Picture4.TabStop = True
        '_LibraryUILabels_3
        Me._LibraryUILabels_3.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me._LibraryUILabels_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._LibraryUILabels_3.Font = New System.Drawing.Font("Arial Unicode MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LibraryUILabels_3.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me._LibraryUILabels_3.Location = New System.Drawing.Point(0, 0)
        Me._LibraryUILabels_3.Name = "_LibraryUILabels_3"
        Me._LibraryUILabels_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LibraryUILabels_3.Size = New System.Drawing.Size(377, 17)
        Me._LibraryUILabels_3.TabIndex = 80
        Me._LibraryUILabels_3.Text = "Preview"
        'fraPreview
        Me.fraPreview.BackColor = System.Drawing.SystemColors.Window
        Me.fraPreview.Controls.Add(Me.Picture4)
        Me.fraPreview.Cursor = System.Windows.Forms.Cursors.Default
        Me.fraPreview.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraPreview.ForeColor = System.Drawing.SystemColors.WindowText
        Me.fraPreview.Location = New System.Drawing.Point(402, 28)
        Me.fraPreview.Name = "fraPreview"
        Me.fraPreview.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraPreview.Size = New System.Drawing.Size(377, 521)
        Me.fraPreview.TabIndex = 47
        Me.fraPreview.Text = "Frame1"
        'NotifyIcon1
        Me.NotifyIcon1.Text = "NotifyIcon1"
        Me.NotifyIcon1.Visible = True
        'PopupMenu
        Me.PopupMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuPUOpen, Me.MenuItem2, Me.mnuPUViewPreview, Me.mnuPUViewMetaData, Me.mnuPUViewComment, Me.MenuItem3, Me.mnuPUAudioBook, Me.mnuPUExport, Me.MenuItem4, Me.mnuPUDelete})
        'mnuPUOpen
        Me.mnuPUOpen.Index = 0
        Me.mnuPUOpen.Text = "&Open current book"
        'MenuItem2
        Me.MenuItem2.Index = 1
        Me.MenuItem2.Text = "-"
        'mnuPUViewPreview
        Me.mnuPUViewPreview.Index = 2
        Me.mnuPUViewPreview.Text = "Toggle Preview"
        'mnuPUViewMetaData
        Me.mnuPUViewMetaData.Index = 3
        Me.mnuPUViewMetaData.Text = "Toggle Meta data"
        'mnuPUViewComment
        Me.mnuPUViewComment.Index = 4
        Me.mnuPUViewComment.Text = "Toggle Comment"
        'MenuItem3
        Me.MenuItem3.Index = 5
        Me.MenuItem3.Text = "-"
        'mnuPUAudioBook
        Me.mnuPUAudioBook.Index = 6
        Me.mnuPUAudioBook.Text = "Create an audio version of current book ..."
        'mnuPUExport
        Me.mnuPUExport.Index = 7
        Me.mnuPUExport.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuPUExportABook, Me.mnuPUExportPDFForDevice, Me.mnuPUExportImagesForDevice, Me.mnuPUSaveAsText})
        Me.mnuPUExport.Text = "Export"
        'mnuPUExportABook
        Me.mnuPUExportABook.Index = 0
        Me.mnuPUExportABook.Text = "Export to a Retro Reader Export file (.rre)"
        'mnuPUExportPDFForDevice
        Me.mnuPUExportPDFForDevice.Index = 1
        Me.mnuPUExportPDFForDevice.Text = "Export as a PDF for my Mobile Device"
        'mnuPUExportImagesForDevice
        Me.mnuPUExportImagesForDevice.Index = 2
        Me.mnuPUExportImagesForDevice.Text = "Export as image set for my Mobile Device"
        'mnuPUSaveAsText
        Me.mnuPUSaveAsText.Index = 3
        Me.mnuPUSaveAsText.Text = "Export to a text file (.txt)"
        'MenuItem4
        Me.MenuItem4.Index = 8
        Me.MenuItem4.Text = "-"
        'mnuPUDelete
        Me.mnuPUDelete.Index = 9
        Me.mnuPUDelete.Text = "Delete currently highlighted book"
        'ContextMenu1
        Me.ContextMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.TrayRestore, Me.TrayAbout, Me.TrayExit})
        'TrayRestore
        Me.TrayRestore.Index = 0
        Me.TrayRestore.Text = "Restore"
        'TrayAbout
        Me.TrayAbout.Index = 1
        Me.TrayAbout.Text = "About"
        'TrayExit
        Me.TrayExit.Index = 2
        Me.TrayExit.Text = "Exit"
        'iuc_CreatePDF
        Me.iuc_CreatePDF.Location = New System.Drawing.Point(160, 568)
        Me.iuc_CreatePDF.Name = "iuc_CreatePDF"
        Me.iuc_CreatePDF.Size = New System.Drawing.Size(113, 65)
        Me.iuc_CreatePDF.TabIndex = 86
        Me.iuc_CreatePDF.UCI_BackGround = Nothing
        Me.iuc_CreatePDF.UCI_ExportFolderPath = ""
        Me.iuc_CreatePDF.UCI_FontFileNameAndPath = ""
        Me.iuc_CreatePDF.UCI_FontName = "Arial"
        Me.iuc_CreatePDF.UCI_FontSize = CType(12, Short)
        Me.iuc_CreatePDF.UCI_ForeGround = Nothing
        Me.iuc_CreatePDF.UCI_Height = 240
        Me.iuc_CreatePDF.UCI_InputFileName = ""
        Me.iuc_CreatePDF.UCI_KeepFormatting = "False"
        Me.iuc_CreatePDF.UCI_KeyGuess = ""
        Me.iuc_CreatePDF.UCI_TargetName = ""
        Me.iuc_CreatePDF.UCI_TitleText = ""
        Me.iuc_CreatePDF.UCI_Width = 320
        Me.iuc_CreatePDF.Visible = False
        'iuc_CreateImageBook
        Me.iuc_CreateImageBook.Location = New System.Drawing.Point(16, 568)
        Me.iuc_CreateImageBook.Name = "iuc_CreateImageBook"
        Me.iuc_CreateImageBook.Size = New System.Drawing.Size(89, 17)
        Me.iuc_CreateImageBook.TabIndex = 85
        Me.iuc_CreateImageBook.UCI_BackGround = "AliceBlue"
        Me.iuc_CreateImageBook.UCI_ExportFolderPath = ""
        Me.iuc_CreateImageBook.UCI_Extension = "jpg"
        Me.iuc_CreateImageBook.UCI_FontName = "Arial"
        Me.iuc_CreateImageBook.UCI_FontSize = CType(8, Short)
        Me.iuc_CreateImageBook.UCI_ForeGround = "Black"
        Me.iuc_CreateImageBook.UCI_Format = System.Drawing.Imaging.ImageFormat.Jpeg
        Me.iuc_CreateImageBook.UCI_Height = 240
        Me.iuc_CreateImageBook.UCI_InputFileName = ""
        Me.iuc_CreateImageBook.UCI_KeepFormatting = "False"
        Me.iuc_CreateImageBook.UCI_KeyGuess = ""
        Me.iuc_CreateImageBook.UCI_PageNum = 0
        Me.iuc_CreateImageBook.UCI_TargetName = ""
        Me.iuc_CreateImageBook.UCI_TitleText = ""
        Me.iuc_CreateImageBook.UCI_Width = 320
        Me.iuc_CreateImageBook.Visible = False
        'frmDorberexLibrary
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(794, 574)
        Me.Controls.Add(Me.fraMetaData)
        Me.Controls.Add(Me.iuc_CreatePDF)
        Me.Controls.Add(Me.fraCommentContainer)
        Me.Controls.Add(Me.iuc_CreateImageBook)
        Me.Controls.Add(Me._Image2_1)
        Me.Controls.Add(Me.lstbxCategories)
        Me.Controls.Add(Me._pbToggle_1)
        Me.Controls.Add(Me._pbToggle_2)
        Me.Controls.Add(Me.fraOrganizer)
        Me.Controls.Add(Me.cmdOrganize)
        Me.Controls.Add(Me.cmdCreateBook)
        Me.Controls.Add(Me.cmdOpenBook)
        Me.Controls.Add(Me.lstbxBooks)
        Me.Controls.Add(Me.lblTaskbarPrompt)
        Me.Controls.Add(Me._LibraryUILabels_2)
        Me.Controls.Add(Me._LibraryUILabels_1)
        Me.Controls.Add(Me.MainMenu1)
        Me.Controls.Add(Me.fraPreview)
        Me.Controls.Add(Me._Image1_1)
        Me.Controls.Add(Me._Image1_0)
        Me.Controls.Add(Me._pbToggle_5)
        Me.Controls.Add(Me._pbToggle_0)
        Me.Controls.Add(Me._Image2_0)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(3, 40)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDorberexLibrary"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Retro Reader Library"
        CType(Me.pbOriginalFileExists, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.fraMetaData.ResumeLayout(False)
        Me.Picture2.ResumeLayout(False)
        Me.Picture2.PerformLayout()
        Me.grbMetaCategories.ResumeLayout(False)
        Me.grbMetaCategories.PerformLayout()
        CType(Me._pbToggle_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pbToggle_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pbToggle_2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraOrganizer.ResumeLayout(False)
        Me.Picture3.ResumeLayout(False)
        Me.fraCommentContainer.ResumeLayout(False)
        Me.fraCommentContainer.PerformLayout()
        Me.fraEditComment.ResumeLayout(False)
        Me.fraEditComment.PerformLayout()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._Image2_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._Image2_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pbToggle_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pbToggle_5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._Image1_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._Image1_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pbToggle_4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture4.ResumeLayout(False)
        Me.Picture4.PerformLayout()
        Me.fraPreview.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
