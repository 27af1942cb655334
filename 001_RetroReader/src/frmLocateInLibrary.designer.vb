<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmLocateInLibrary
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
	Public WithEvents List1 As System.Windows.Forms.ListBox
	Public WithEvents chkMatchCase As System.Windows.Forms.CheckBox
	Public WithEvents _optSearchType_4 As System.Windows.Forms.RadioButton
	Public WithEvents lstvwResults As System.Windows.Forms.ListView
	Public WithEvents _cmdSearch_2 As System.Windows.Forms.Button
	Public WithEvents _cmdSearch_1 As System.Windows.Forms.Button
	Public WithEvents _cmdSearch_3 As System.Windows.Forms.Button
	Public WithEvents Timer1 As System.Windows.Forms.Timer
	Public WithEvents _optSearchType_3 As System.Windows.Forms.RadioButton
	Public WithEvents _optSearchType_2 As System.Windows.Forms.RadioButton
	Public WithEvents _optSearchType_1 As System.Windows.Forms.RadioButton
	Public WithEvents _optSearchType_0 As System.Windows.Forms.RadioButton
	Public WithEvents _cmdSearch_0 As System.Windows.Forms.Button
	Public WithEvents tbCriteria As System.Windows.Forms.TextBox
	Public WithEvents _Label1_1 As System.Windows.Forms.Label
	Public WithEvents _Label1_0 As System.Windows.Forms.Label
	Public WithEvents lblResults As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLocateInLibrary))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.List1 = New System.Windows.Forms.ListBox
        Me.chkMatchCase = New System.Windows.Forms.CheckBox
        Me._optSearchType_4 = New System.Windows.Forms.RadioButton
        Me.lstvwResults = New System.Windows.Forms.ListView
        Me._cmdSearch_2 = New System.Windows.Forms.Button
        Me._cmdSearch_1 = New System.Windows.Forms.Button
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me._optSearchType_3 = New System.Windows.Forms.RadioButton
        Me._optSearchType_2 = New System.Windows.Forms.RadioButton
        Me._optSearchType_1 = New System.Windows.Forms.RadioButton
        Me._optSearchType_0 = New System.Windows.Forms.RadioButton
        Me._cmdSearch_0 = New System.Windows.Forms.Button
        Me.tbCriteria = New System.Windows.Forms.TextBox
        Me._Label1_1 = New System.Windows.Forms.Label
        Me._Label1_0 = New System.Windows.Forms.Label
        Me.lblResults = New System.Windows.Forms.Label
        Me._cmdSearch_3 = New System.Windows.Forms.Button
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.progbarContentSearch = New System.Windows.Forms.ProgressBar
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'List1
        '
        Me.List1.BackColor = System.Drawing.SystemColors.Window
        Me.List1.Cursor = System.Windows.Forms.Cursors.Default
        Me.List1.Font = New System.Drawing.Font("Arial Unicode MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.List1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.List1.Items.AddRange(New Object() {"All fields", "Original Publisher", "Original Publish Year", "Copyright Year", "ISBN Code", "Country of Original Publication", "Original Language", "Dedication", "Back Cover Text", "Jacket Text", "Source Organization", "Digitizer's Name", "Proof Reader's Name", "Date Added"})
        Me.List1.Location = New System.Drawing.Point(18, 99)
        Me.List1.Name = "List1"
        Me.List1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.List1.Size = New System.Drawing.Size(257, 4)
        Me.List1.TabIndex = 15
        Me.List1.TabStop = False
        Me.List1.Visible = False
        '
        'chkMatchCase
        '
        Me.chkMatchCase.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.chkMatchCase.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkMatchCase.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkMatchCase.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.chkMatchCase.Location = New System.Drawing.Point(26, 75)
        Me.chkMatchCase.Name = "chkMatchCase"
        Me.chkMatchCase.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkMatchCase.Size = New System.Drawing.Size(129, 17)
        Me.chkMatchCase.TabIndex = 1
        Me.chkMatchCase.Text = "Match Case"
        Me.chkMatchCase.UseVisualStyleBackColor = False
        '
        '_optSearchType_4
        '
        Me._optSearchType_4.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me._optSearchType_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._optSearchType_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optSearchType_4.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me._optSearchType_4.Location = New System.Drawing.Point(41, 97)
        Me._optSearchType_4.Name = "_optSearchType_4"
        Me._optSearchType_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optSearchType_4.Size = New System.Drawing.Size(121, 17)
        Me._optSearchType_4.TabIndex = 10
        Me._optSearchType_4.Text = "Meta Data"
        Me._optSearchType_4.UseVisualStyleBackColor = False
        '
        'lstvwResults
        '
        Me.lstvwResults.BackColor = System.Drawing.SystemColors.Info
        Me.lstvwResults.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstvwResults.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstvwResults.ForeColor = System.Drawing.SystemColors.InfoText
        Me.lstvwResults.FullRowSelect = True
        Me.lstvwResults.GridLines = True
        Me.lstvwResults.LabelEdit = True
        Me.lstvwResults.Location = New System.Drawing.Point(8, 168)
        Me.lstvwResults.Name = "lstvwResults"
        Me.lstvwResults.Size = New System.Drawing.Size(753, 361)
        Me.lstvwResults.TabIndex = 3
        Me.lstvwResults.UseCompatibleStateImageBehavior = False
        '
        '_cmdSearch_2
        '
        Me._cmdSearch_2.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me._cmdSearch_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdSearch_2.FlatAppearance.BorderColor = System.Drawing.SystemColors.InactiveCaptionText
        Me._cmdSearch_2.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._cmdSearch_2.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.InactiveCaption
        Me._cmdSearch_2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdSearch_2.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me._cmdSearch_2.Location = New System.Drawing.Point(461, 81)
        Me._cmdSearch_2.Name = "_cmdSearch_2"
        Me._cmdSearch_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdSearch_2.Size = New System.Drawing.Size(71, 33)
        Me._cmdSearch_2.TabIndex = 5
        Me._cmdSearch_2.Text = "Close"
        Me._cmdSearch_2.UseVisualStyleBackColor = False
        '
        '_cmdSearch_1
        '
        Me._cmdSearch_1.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me._cmdSearch_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdSearch_1.FlatAppearance.BorderColor = System.Drawing.SystemColors.InactiveCaptionText
        Me._cmdSearch_1.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._cmdSearch_1.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.InactiveCaption
        Me._cmdSearch_1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdSearch_1.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me._cmdSearch_1.Location = New System.Drawing.Point(384, 9)
        Me._cmdSearch_1.Name = "_cmdSearch_1"
        Me._cmdSearch_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdSearch_1.Size = New System.Drawing.Size(71, 33)
        Me._cmdSearch_1.TabIndex = 4
        Me._cmdSearch_1.Text = "Clear"
        Me._cmdSearch_1.UseVisualStyleBackColor = False
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 5
        '
        '_optSearchType_3
        '
        Me._optSearchType_3.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me._optSearchType_3.Checked = True
        Me._optSearchType_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._optSearchType_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optSearchType_3.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me._optSearchType_3.Location = New System.Drawing.Point(41, 81)
        Me._optSearchType_3.Name = "_optSearchType_3"
        Me._optSearchType_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optSearchType_3.Size = New System.Drawing.Size(121, 17)
        Me._optSearchType_3.TabIndex = 9
        Me._optSearchType_3.TabStop = True
        Me._optSearchType_3.Text = "Content"
        Me._optSearchType_3.UseVisualStyleBackColor = False
        '
        '_optSearchType_2
        '
        Me._optSearchType_2.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me._optSearchType_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._optSearchType_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optSearchType_2.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me._optSearchType_2.Location = New System.Drawing.Point(41, 65)
        Me._optSearchType_2.Name = "_optSearchType_2"
        Me._optSearchType_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optSearchType_2.Size = New System.Drawing.Size(121, 17)
        Me._optSearchType_2.TabIndex = 8
        Me._optSearchType_2.TabStop = True
        Me._optSearchType_2.Text = "Comments"
        Me._optSearchType_2.UseVisualStyleBackColor = False
        '
        '_optSearchType_1
        '
        Me._optSearchType_1.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me._optSearchType_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._optSearchType_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optSearchType_1.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me._optSearchType_1.Location = New System.Drawing.Point(41, 49)
        Me._optSearchType_1.Name = "_optSearchType_1"
        Me._optSearchType_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optSearchType_1.Size = New System.Drawing.Size(121, 17)
        Me._optSearchType_1.TabIndex = 7
        Me._optSearchType_1.TabStop = True
        Me._optSearchType_1.Text = "Author"
        Me._optSearchType_1.UseVisualStyleBackColor = False
        '
        '_optSearchType_0
        '
        Me._optSearchType_0.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me._optSearchType_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._optSearchType_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optSearchType_0.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me._optSearchType_0.Location = New System.Drawing.Point(41, 33)
        Me._optSearchType_0.Name = "_optSearchType_0"
        Me._optSearchType_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optSearchType_0.Size = New System.Drawing.Size(121, 17)
        Me._optSearchType_0.TabIndex = 6
        Me._optSearchType_0.TabStop = True
        Me._optSearchType_0.Text = "Title"
        Me._optSearchType_0.UseVisualStyleBackColor = False
        '
        '_cmdSearch_0
        '
        Me._cmdSearch_0.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me._cmdSearch_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdSearch_0.FlatAppearance.BorderColor = System.Drawing.SystemColors.InactiveCaptionText
        Me._cmdSearch_0.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._cmdSearch_0.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.InactiveCaption
        Me._cmdSearch_0.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdSearch_0.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me._cmdSearch_0.Location = New System.Drawing.Point(461, 9)
        Me._cmdSearch_0.Name = "_cmdSearch_0"
        Me._cmdSearch_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdSearch_0.Size = New System.Drawing.Size(71, 33)
        Me._cmdSearch_0.TabIndex = 2
        Me._cmdSearch_0.Text = "Search"
        Me._cmdSearch_0.UseVisualStyleBackColor = False
        '
        'tbCriteria
        '
        Me.tbCriteria.AcceptsReturn = True
        Me.tbCriteria.BackColor = System.Drawing.SystemColors.Window
        Me.tbCriteria.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbCriteria.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.tbCriteria.Font = New System.Drawing.Font("Arial Unicode MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbCriteria.ForeColor = System.Drawing.SystemColors.WindowText
        Me.tbCriteria.Location = New System.Drawing.Point(18, 43)
        Me.tbCriteria.MaxLength = 0
        Me.tbCriteria.Name = "tbCriteria"
        Me.tbCriteria.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tbCriteria.Size = New System.Drawing.Size(297, 20)
        Me.tbCriteria.TabIndex = 0
        '
        '_Label1_1
        '
        Me._Label1_1.BackColor = System.Drawing.Color.Transparent
        Me._Label1_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_1.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me._Label1_1.Location = New System.Drawing.Point(6, 19)
        Me._Label1_1.Name = "_Label1_1"
        Me._Label1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_1.Size = New System.Drawing.Size(161, 17)
        Me._Label1_1.TabIndex = 13
        Me._Label1_1.Text = "Search Criteria"
        '
        '_Label1_0
        '
        Me._Label1_0.BackColor = System.Drawing.Color.Transparent
        Me._Label1_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_0.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me._Label1_0.Location = New System.Drawing.Point(17, 9)
        Me._Label1_0.Name = "_Label1_0"
        Me._Label1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_0.Size = New System.Drawing.Size(145, 17)
        Me._Label1_0.TabIndex = 11
        Me._Label1_0.Text = "Search Type"
        '
        'lblResults
        '
        Me.lblResults.BackColor = System.Drawing.SystemColors.Highlight
        Me.lblResults.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblResults.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResults.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.lblResults.Location = New System.Drawing.Point(12, 143)
        Me.lblResults.Name = "lblResults"
        Me.lblResults.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblResults.Size = New System.Drawing.Size(749, 22)
        Me.lblResults.TabIndex = 14
        Me.lblResults.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblResults.Visible = False
        '
        '_cmdSearch_3
        '
        Me._cmdSearch_3.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me._cmdSearch_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdSearch_3.FlatAppearance.BorderColor = System.Drawing.SystemColors.InactiveCaptionText
        Me._cmdSearch_3.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._cmdSearch_3.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.InactiveCaption
        Me._cmdSearch_3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdSearch_3.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me._cmdSearch_3.Location = New System.Drawing.Point(384, 45)
        Me._cmdSearch_3.Name = "_cmdSearch_3"
        Me._cmdSearch_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdSearch_3.Size = New System.Drawing.Size(148, 33)
        Me._cmdSearch_3.TabIndex = 17
        Me._cmdSearch_3.Text = "Open Book"
        Me._cmdSearch_3.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me._Label1_0)
        Me.Panel1.Controls.Add(Me._optSearchType_0)
        Me.Panel1.Controls.Add(Me._optSearchType_1)
        Me.Panel1.Controls.Add(Me._optSearchType_2)
        Me.Panel1.Controls.Add(Me._optSearchType_3)
        Me.Panel1.Controls.Add(Me._optSearchType_4)
        Me.Panel1.Location = New System.Drawing.Point(8, 16)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Padding = New System.Windows.Forms.Padding(3)
        Me.Panel1.Size = New System.Drawing.Size(192, 121)
        Me.Panel1.TabIndex = 18
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.List1)
        Me.Panel2.Controls.Add(Me.chkMatchCase)
        Me.Panel2.Controls.Add(Me._cmdSearch_3)
        Me.Panel2.Controls.Add(Me.tbCriteria)
        Me.Panel2.Controls.Add(Me._Label1_1)
        Me.Panel2.Controls.Add(Me._cmdSearch_1)
        Me.Panel2.Controls.Add(Me._cmdSearch_2)
        Me.Panel2.Controls.Add(Me._cmdSearch_0)
        Me.Panel2.Location = New System.Drawing.Point(216, 16)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(543, 121)
        Me.Panel2.TabIndex = 19
        '
        'progbarContentSearch
        '
        Me.progbarContentSearch.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.progbarContentSearch.Location = New System.Drawing.Point(8, 143)
        Me.progbarContentSearch.Name = "progbarContentSearch"
        Me.progbarContentSearch.Size = New System.Drawing.Size(753, 19)
        Me.progbarContentSearch.TabIndex = 20
        Me.progbarContentSearch.Visible = False
        '
        'frmLocateInLibrary
        '
        Me.AcceptButton = Me._cmdSearch_0
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(771, 537)
        Me.Controls.Add(Me.progbarContentSearch)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.lstvwResults)
        Me.Controls.Add(Me.lblResults)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(4, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLocateInLibrary"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Retro Reader Library - Locate in current library"
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
	Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents progbarContentSearch As System.Windows.Forms.ProgressBar
#End Region
End Class
