<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmChapters
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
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
	Public WithEvents tbEditChap As System.Windows.Forms.TextBox
	Public WithEvents lblEditFrame As System.Windows.Forms.Label
	Public WithEvents Image1 As System.Windows.Forms.PictureBox
	Public WithEvents fraSetNewChapterMark As System.Windows.Forms.Panel
	Public WithEvents lstbxChapters As System.Windows.Forms.ListBox
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmChapters))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.cmdChapters_Delete = New System.Windows.Forms.Button
		Me.cmdChapters_Edit = New System.Windows.Forms.Button
		Me.cmdChapters_AutoCreate = New System.Windows.Forms.Button
		Me.cmdChapters_SetNew = New System.Windows.Forms.Button
		Me.cmdChapters_Close = New System.Windows.Forms.Button
		Me.cmdChapters_GoTo = New System.Windows.Forms.Button
		Me.fraSetNewChapterMark = New System.Windows.Forms.Panel
		Me.cmdEditChap_Cancel = New System.Windows.Forms.Button
		Me.cmdEditChap_Okay = New System.Windows.Forms.Button
		Me.tbEditChap = New System.Windows.Forms.TextBox
		Me.lblEditFrame = New System.Windows.Forms.Label
		Me.Image1 = New System.Windows.Forms.PictureBox
		Me.lstbxChapters = New System.Windows.Forms.ListBox
		Me.fraSetNewChapterMark.SuspendLayout()
		CType(Me.Image1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'cmdChapters_Delete
		'
		Me.cmdChapters_Delete.BackColor = System.Drawing.SystemColors.ActiveCaption
		Me.cmdChapters_Delete.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdChapters_Delete.FlatAppearance.BorderColor = System.Drawing.SystemColors.InactiveCaptionText
		Me.cmdChapters_Delete.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.ControlDarkDark
		Me.cmdChapters_Delete.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.InactiveCaption
		Me.cmdChapters_Delete.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdChapters_Delete.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
		Me.cmdChapters_Delete.Location = New System.Drawing.Point(264, 273)
		Me.cmdChapters_Delete.Name = "cmdChapters_Delete"
		Me.cmdChapters_Delete.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdChapters_Delete.Size = New System.Drawing.Size(125, 25)
		Me.cmdChapters_Delete.TabIndex = 6
		Me.cmdChapters_Delete.Text = "Delete Current"
		Me.ToolTip1.SetToolTip(Me.cmdChapters_Delete, "Delete the currently highlighted Chapter Mark")
		Me.cmdChapters_Delete.UseVisualStyleBackColor = False
		'
		'cmdChapters_Edit
		'
		Me.cmdChapters_Edit.BackColor = System.Drawing.SystemColors.ActiveCaption
		Me.cmdChapters_Edit.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdChapters_Edit.FlatAppearance.BorderColor = System.Drawing.SystemColors.InactiveCaptionText
		Me.cmdChapters_Edit.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.ControlDarkDark
		Me.cmdChapters_Edit.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.InactiveCaption
		Me.cmdChapters_Edit.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdChapters_Edit.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
		Me.cmdChapters_Edit.Location = New System.Drawing.Point(128, 273)
		Me.cmdChapters_Edit.Name = "cmdChapters_Edit"
		Me.cmdChapters_Edit.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdChapters_Edit.Size = New System.Drawing.Size(133, 25)
		Me.cmdChapters_Edit.TabIndex = 5
		Me.cmdChapters_Edit.Text = "Edit Current"
		Me.ToolTip1.SetToolTip(Me.cmdChapters_Edit, "Alter the Chapter Title manually")
		Me.cmdChapters_Edit.UseVisualStyleBackColor = False
		'
		'cmdChapters_AutoCreate
		'
		Me.cmdChapters_AutoCreate.BackColor = System.Drawing.SystemColors.ActiveCaption
		Me.cmdChapters_AutoCreate.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdChapters_AutoCreate.FlatAppearance.BorderColor = System.Drawing.SystemColors.InactiveCaptionText
		Me.cmdChapters_AutoCreate.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.ControlDarkDark
		Me.cmdChapters_AutoCreate.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.InactiveCaption
		Me.cmdChapters_AutoCreate.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdChapters_AutoCreate.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
		Me.cmdChapters_AutoCreate.Location = New System.Drawing.Point(24, 305)
		Me.cmdChapters_AutoCreate.Name = "cmdChapters_AutoCreate"
		Me.cmdChapters_AutoCreate.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdChapters_AutoCreate.Size = New System.Drawing.Size(133, 25)
		Me.cmdChapters_AutoCreate.TabIndex = 3
		Me.cmdChapters_AutoCreate.Text = "Auto Chapterize"
		Me.ToolTip1.SetToolTip(Me.cmdChapters_AutoCreate, "Attempt to automatically generate Chapter Marks for this book")
		Me.cmdChapters_AutoCreate.UseVisualStyleBackColor = False
		'
		'cmdChapters_SetNew
		'
		Me.cmdChapters_SetNew.BackColor = System.Drawing.SystemColors.ActiveCaption
		Me.cmdChapters_SetNew.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdChapters_SetNew.FlatAppearance.BorderColor = System.Drawing.SystemColors.InactiveCaptionText
		Me.cmdChapters_SetNew.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.ControlDarkDark
		Me.cmdChapters_SetNew.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.InactiveCaption
		Me.cmdChapters_SetNew.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdChapters_SetNew.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
		Me.cmdChapters_SetNew.Location = New System.Drawing.Point(24, 273)
		Me.cmdChapters_SetNew.Name = "cmdChapters_SetNew"
		Me.cmdChapters_SetNew.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdChapters_SetNew.Size = New System.Drawing.Size(101, 25)
		Me.cmdChapters_SetNew.TabIndex = 4
		Me.cmdChapters_SetNew.Text = "Set New"
		Me.ToolTip1.SetToolTip(Me.cmdChapters_SetNew, "When creating a new Chapter Mark by hand, the program will automatically suggest t" & _
				"he last highlighted text for the Chapter Title")
		Me.cmdChapters_SetNew.UseVisualStyleBackColor = False
		'
		'cmdChapters_Close
		'
		Me.cmdChapters_Close.BackColor = System.Drawing.SystemColors.ActiveCaption
		Me.cmdChapters_Close.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdChapters_Close.FlatAppearance.BorderColor = System.Drawing.SystemColors.InactiveCaptionText
		Me.cmdChapters_Close.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.ControlDarkDark
		Me.cmdChapters_Close.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.InactiveCaption
		Me.cmdChapters_Close.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdChapters_Close.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
		Me.cmdChapters_Close.Location = New System.Drawing.Point(513, 293)
		Me.cmdChapters_Close.Name = "cmdChapters_Close"
		Me.cmdChapters_Close.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdChapters_Close.Size = New System.Drawing.Size(89, 25)
		Me.cmdChapters_Close.TabIndex = 2
		Me.cmdChapters_Close.Text = "Close"
		Me.ToolTip1.SetToolTip(Me.cmdChapters_Close, "Close the Chapter screen")
		Me.cmdChapters_Close.UseVisualStyleBackColor = False
		'
		'cmdChapters_GoTo
		'
		Me.cmdChapters_GoTo.BackColor = System.Drawing.SystemColors.ActiveCaption
		Me.cmdChapters_GoTo.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdChapters_GoTo.FlatAppearance.BorderColor = System.Drawing.SystemColors.InactiveCaptionText
		Me.cmdChapters_GoTo.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.ControlDarkDark
		Me.cmdChapters_GoTo.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.InactiveCaption
		Me.cmdChapters_GoTo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdChapters_GoTo.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
		Me.cmdChapters_GoTo.Location = New System.Drawing.Point(417, 293)
		Me.cmdChapters_GoTo.Name = "cmdChapters_GoTo"
		Me.cmdChapters_GoTo.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdChapters_GoTo.Size = New System.Drawing.Size(89, 25)
		Me.cmdChapters_GoTo.TabIndex = 1
		Me.cmdChapters_GoTo.Text = "Go to"
		Me.ToolTip1.SetToolTip(Me.cmdChapters_GoTo, "Go to the currently highlighted Chapter Mark in the book")
		Me.cmdChapters_GoTo.UseVisualStyleBackColor = False
		'
		'fraSetNewChapterMark
		'
		Me.fraSetNewChapterMark.BackColor = System.Drawing.SystemColors.Window
		Me.fraSetNewChapterMark.Controls.Add(Me.cmdEditChap_Cancel)
		Me.fraSetNewChapterMark.Controls.Add(Me.cmdEditChap_Okay)
		Me.fraSetNewChapterMark.Controls.Add(Me.tbEditChap)
		Me.fraSetNewChapterMark.Controls.Add(Me.lblEditFrame)
		Me.fraSetNewChapterMark.Controls.Add(Me.Image1)
		Me.fraSetNewChapterMark.Cursor = System.Windows.Forms.Cursors.Default
		Me.fraSetNewChapterMark.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraSetNewChapterMark.ForeColor = System.Drawing.SystemColors.WindowText
		Me.fraSetNewChapterMark.Location = New System.Drawing.Point(24, 12)
		Me.fraSetNewChapterMark.Name = "fraSetNewChapterMark"
		Me.fraSetNewChapterMark.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraSetNewChapterMark.Size = New System.Drawing.Size(593, 337)
		Me.fraSetNewChapterMark.TabIndex = 7
		Me.fraSetNewChapterMark.Visible = False
		'
		'cmdEditChap_Cancel
		'
		Me.cmdEditChap_Cancel.BackColor = System.Drawing.SystemColors.ActiveCaption
		Me.cmdEditChap_Cancel.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdEditChap_Cancel.FlatAppearance.BorderColor = System.Drawing.SystemColors.InactiveCaptionText
		Me.cmdEditChap_Cancel.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.ControlDarkDark
		Me.cmdEditChap_Cancel.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.InactiveCaption
		Me.cmdEditChap_Cancel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdEditChap_Cancel.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
		Me.cmdEditChap_Cancel.Location = New System.Drawing.Point(479, 126)
		Me.cmdEditChap_Cancel.Name = "cmdEditChap_Cancel"
		Me.cmdEditChap_Cancel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdEditChap_Cancel.Size = New System.Drawing.Size(89, 25)
		Me.cmdEditChap_Cancel.TabIndex = 9
		Me.cmdEditChap_Cancel.Text = "Cancel"
		Me.cmdEditChap_Cancel.UseVisualStyleBackColor = False
		'
		'cmdEditChap_Okay
		'
		Me.cmdEditChap_Okay.BackColor = System.Drawing.SystemColors.ActiveCaption
		Me.cmdEditChap_Okay.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdEditChap_Okay.FlatAppearance.BorderColor = System.Drawing.SystemColors.InactiveCaptionText
		Me.cmdEditChap_Okay.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.ControlDarkDark
		Me.cmdEditChap_Okay.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.InactiveCaption
		Me.cmdEditChap_Okay.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdEditChap_Okay.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
		Me.cmdEditChap_Okay.Location = New System.Drawing.Point(367, 126)
		Me.cmdEditChap_Okay.Name = "cmdEditChap_Okay"
		Me.cmdEditChap_Okay.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdEditChap_Okay.Size = New System.Drawing.Size(89, 25)
		Me.cmdEditChap_Okay.TabIndex = 8
		Me.cmdEditChap_Okay.Text = "Okay"
		Me.cmdEditChap_Okay.UseVisualStyleBackColor = False
		'
		'tbEditChap
		'
		Me.tbEditChap.AcceptsReturn = True
		Me.tbEditChap.BackColor = System.Drawing.SystemColors.Window
		Me.tbEditChap.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.tbEditChap.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.tbEditChap.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.tbEditChap.ForeColor = System.Drawing.SystemColors.WindowText
		Me.tbEditChap.Location = New System.Drawing.Point(4, 64)
		Me.tbEditChap.MaxLength = 0
		Me.tbEditChap.Multiline = True
		Me.tbEditChap.Name = "tbEditChap"
		Me.tbEditChap.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.tbEditChap.Size = New System.Drawing.Size(569, 43)
		Me.tbEditChap.TabIndex = 7
		'
		'lblEditFrame
		'
		Me.lblEditFrame.BackColor = System.Drawing.SystemColors.InactiveCaption
		Me.lblEditFrame.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblEditFrame.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblEditFrame.ForeColor = System.Drawing.SystemColors.InactiveCaptionText
		Me.lblEditFrame.Location = New System.Drawing.Point(8, 40)
		Me.lblEditFrame.Name = "lblEditFrame"
		Me.lblEditFrame.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblEditFrame.Size = New System.Drawing.Size(257, 17)
		Me.lblEditFrame.TabIndex = 11
		Me.lblEditFrame.Text = "Chapter title"
		'
		'Image1
		'
		Me.Image1.BackColor = System.Drawing.SystemColors.InactiveCaption
		Me.Image1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Image1.Location = New System.Drawing.Point(0, -3)
		Me.Image1.Name = "Image1"
		Me.Image1.Size = New System.Drawing.Size(593, 340)
		Me.Image1.TabIndex = 12
		Me.Image1.TabStop = False
		'
		'lstbxChapters
		'
		Me.lstbxChapters.BackColor = System.Drawing.SystemColors.Window
		Me.lstbxChapters.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lstbxChapters.Cursor = System.Windows.Forms.Cursors.Default
		Me.lstbxChapters.Font = New System.Drawing.Font("Arial Unicode MS", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lstbxChapters.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lstbxChapters.ItemHeight = 15
		Me.lstbxChapters.Location = New System.Drawing.Point(24, 16)
		Me.lstbxChapters.Name = "lstbxChapters"
		Me.lstbxChapters.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lstbxChapters.Size = New System.Drawing.Size(577, 242)
		Me.lstbxChapters.TabIndex = 0
		'
		'frmChapters
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.InactiveCaption
		Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
		Me.ClientSize = New System.Drawing.Size(629, 351)
		Me.Controls.Add(Me.fraSetNewChapterMark)
		Me.Controls.Add(Me.lstbxChapters)
		Me.Controls.Add(Me.cmdChapters_Delete)
		Me.Controls.Add(Me.cmdChapters_Edit)
		Me.Controls.Add(Me.cmdChapters_AutoCreate)
		Me.Controls.Add(Me.cmdChapters_SetNew)
		Me.Controls.Add(Me.cmdChapters_Close)
		Me.Controls.Add(Me.cmdChapters_GoTo)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(3, 21)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmChapters"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Chapters in"
		Me.fraSetNewChapterMark.ResumeLayout(False)
		Me.fraSetNewChapterMark.PerformLayout()
		CType(Me.Image1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
	Public WithEvents cmdEditChap_Cancel As System.Windows.Forms.Button
	Public WithEvents cmdEditChap_Okay As System.Windows.Forms.Button
	Public WithEvents cmdChapters_Delete As System.Windows.Forms.Button
	Public WithEvents cmdChapters_Edit As System.Windows.Forms.Button
	Public WithEvents cmdChapters_AutoCreate As System.Windows.Forms.Button
	Public WithEvents cmdChapters_SetNew As System.Windows.Forms.Button
	Public WithEvents cmdChapters_Close As System.Windows.Forms.Button
	Public WithEvents cmdChapters_GoTo As System.Windows.Forms.Button
#End Region
End Class
