<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmOrganize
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
	Public WithEvents timerCategory As System.Windows.Forms.Timer
	Public WithEvents _cmdCategoryMaintenance_1 As System.Windows.Forms.Button
	Public WithEvents _cmdCategoryMaintenance_0 As System.Windows.Forms.Button
	Public WithEvents tbCategoryMaintenance As System.Windows.Forms.TextBox
	Public WithEvents _Label1_1 As System.Windows.Forms.Label
	Public WithEvents lblCategoryMaintenance As System.Windows.Forms.Label
	Public WithEvents fraCategoryMaintenance As System.Windows.Forms.Panel
	Public WithEvents _cmdOrganize_4 As System.Windows.Forms.Button
	Public WithEvents _cmdOrganize_3 As System.Windows.Forms.Button
	Public WithEvents _cmdOrganize_2 As System.Windows.Forms.Button
	Public WithEvents _cmdOrganize_1 As System.Windows.Forms.Button
	Public WithEvents cbAvailableCategories As System.Windows.Forms.ComboBox
	Public WithEvents _cmdOrganize_0 As System.Windows.Forms.Button
	Public WithEvents lstbxBooks As System.Windows.Forms.ListBox
	Public WithEvents _cmdOrganize_5 As System.Windows.Forms.Button
	Public WithEvents lstbxAssignedCategories As System.Windows.Forms.ListBox
	Public WithEvents _Label1_4 As System.Windows.Forms.Label
	Public WithEvents _Label1_3 As System.Windows.Forms.Label
	Public WithEvents _Label1_2 As System.Windows.Forms.Label
	Public WithEvents _Image1_1 As System.Windows.Forms.PictureBox
	Public WithEvents _Image1_0 As System.Windows.Forms.PictureBox
	Public WithEvents _Label1_0 As System.Windows.Forms.Label
	Public WithEvents lblOrganize As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOrganize))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me._cmdCategoryMaintenance_0 = New System.Windows.Forms.Button
        Me._cmdOrganize_4 = New System.Windows.Forms.Button
        Me._cmdOrganize_3 = New System.Windows.Forms.Button
        Me._cmdOrganize_2 = New System.Windows.Forms.Button
        Me._cmdOrganize_1 = New System.Windows.Forms.Button
        Me._cmdOrganize_0 = New System.Windows.Forms.Button
        Me.lstbxBooks = New System.Windows.Forms.ListBox
        Me._cmdOrganize_5 = New System.Windows.Forms.Button
        Me.timerCategory = New System.Windows.Forms.Timer(Me.components)
        Me.fraCategoryMaintenance = New System.Windows.Forms.Panel
        Me._cmdCategoryMaintenance_1 = New System.Windows.Forms.Button
        Me.tbCategoryMaintenance = New System.Windows.Forms.TextBox
        Me._Label1_1 = New System.Windows.Forms.Label
        Me.lblCategoryMaintenance = New System.Windows.Forms.Label
        Me.cbAvailableCategories = New System.Windows.Forms.ComboBox
        Me.lstbxAssignedCategories = New System.Windows.Forms.ListBox
        Me._Label1_4 = New System.Windows.Forms.Label
        Me._Label1_3 = New System.Windows.Forms.Label
        Me._Label1_2 = New System.Windows.Forms.Label
        Me._Image1_1 = New System.Windows.Forms.PictureBox
        Me._Image1_0 = New System.Windows.Forms.PictureBox
        Me._Label1_0 = New System.Windows.Forms.Label
        Me.lblOrganize = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.fraCategoryMaintenance.SuspendLayout()
        CType(Me._Image1_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._Image1_0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        '_cmdCategoryMaintenance_0
        '
        Me._cmdCategoryMaintenance_0.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me._cmdCategoryMaintenance_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdCategoryMaintenance_0.FlatAppearance.BorderColor = System.Drawing.SystemColors.InactiveCaptionText
        Me._cmdCategoryMaintenance_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdCategoryMaintenance_0.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me._cmdCategoryMaintenance_0.Location = New System.Drawing.Point(160, 96)
        Me._cmdCategoryMaintenance_0.Name = "_cmdCategoryMaintenance_0"
        Me._cmdCategoryMaintenance_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdCategoryMaintenance_0.Size = New System.Drawing.Size(81, 25)
        Me._cmdCategoryMaintenance_0.TabIndex = 12
        Me._cmdCategoryMaintenance_0.Text = "Okay"
        Me.ToolTip1.SetToolTip(Me._cmdCategoryMaintenance_0, "Click to save your changes")
        Me._cmdCategoryMaintenance_0.UseVisualStyleBackColor = False
        '
        '_cmdOrganize_4
        '
        Me._cmdOrganize_4.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me._cmdOrganize_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdOrganize_4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdOrganize_4.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me._cmdOrganize_4.Location = New System.Drawing.Point(688, 304)
        Me._cmdOrganize_4.Name = "_cmdOrganize_4"
        Me._cmdOrganize_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdOrganize_4.Size = New System.Drawing.Size(89, 25)
        Me._cmdOrganize_4.TabIndex = 8
        Me._cmdOrganize_4.Text = "Close"
        Me.ToolTip1.SetToolTip(Me._cmdOrganize_4, "Closes Categories window and returns to the library")
        Me._cmdOrganize_4.UseVisualStyleBackColor = False
        '
        '_cmdOrganize_3
        '
        Me._cmdOrganize_3.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me._cmdOrganize_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdOrganize_3.FlatAppearance.BorderColor = System.Drawing.SystemColors.InactiveCaptionText
        Me._cmdOrganize_3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdOrganize_3.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me._cmdOrganize_3.Location = New System.Drawing.Point(198, 20)
        Me._cmdOrganize_3.Name = "_cmdOrganize_3"
        Me._cmdOrganize_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdOrganize_3.Size = New System.Drawing.Size(87, 25)
        Me._cmdOrganize_3.TabIndex = 5
        Me._cmdOrganize_3.Text = "Delete"
        Me.ToolTip1.SetToolTip(Me._cmdOrganize_3, "Delete the Current Category. Books currently in that category will revert to the G" & _
                "eneral category.")
        Me._cmdOrganize_3.UseVisualStyleBackColor = False
        '
        '_cmdOrganize_2
        '
        Me._cmdOrganize_2.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me._cmdOrganize_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdOrganize_2.FlatAppearance.BorderColor = System.Drawing.SystemColors.InactiveCaptionText
        Me._cmdOrganize_2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdOrganize_2.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me._cmdOrganize_2.Location = New System.Drawing.Point(104, 20)
        Me._cmdOrganize_2.Name = "_cmdOrganize_2"
        Me._cmdOrganize_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdOrganize_2.Size = New System.Drawing.Size(88, 25)
        Me._cmdOrganize_2.TabIndex = 4
        Me._cmdOrganize_2.Text = "Edit"
        Me.ToolTip1.SetToolTip(Me._cmdOrganize_2, "Edit the Current Category")
        Me._cmdOrganize_2.UseVisualStyleBackColor = False
        '
        '_cmdOrganize_1
        '
        Me._cmdOrganize_1.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me._cmdOrganize_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdOrganize_1.FlatAppearance.BorderColor = System.Drawing.SystemColors.InactiveCaptionText
        Me._cmdOrganize_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdOrganize_1.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me._cmdOrganize_1.Location = New System.Drawing.Point(11, 20)
        Me._cmdOrganize_1.Name = "_cmdOrganize_1"
        Me._cmdOrganize_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdOrganize_1.Size = New System.Drawing.Size(81, 25)
        Me._cmdOrganize_1.TabIndex = 3
        Me._cmdOrganize_1.Text = "New"
        Me.ToolTip1.SetToolTip(Me._cmdOrganize_1, "Create a New category")
        Me._cmdOrganize_1.UseVisualStyleBackColor = False
        '
        '_cmdOrganize_0
        '
        Me._cmdOrganize_0.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me._cmdOrganize_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdOrganize_0.FlatAppearance.BorderColor = System.Drawing.SystemColors.InactiveCaptionText
        Me._cmdOrganize_0.Font = New System.Drawing.Font("Arial", 13.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdOrganize_0.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me._cmdOrganize_0.Location = New System.Drawing.Point(368, 192)
        Me._cmdOrganize_0.Name = "_cmdOrganize_0"
        Me._cmdOrganize_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdOrganize_0.Size = New System.Drawing.Size(25, 29)
        Me._cmdOrganize_0.TabIndex = 1
        Me._cmdOrganize_0.Text = ">"
        Me._cmdOrganize_0.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._cmdOrganize_0, "Click to assign the category on the left to the Current Book")
        Me._cmdOrganize_0.UseVisualStyleBackColor = False
        '
        'lstbxBooks
        '
        Me.lstbxBooks.BackColor = System.Drawing.SystemColors.Window
        Me.lstbxBooks.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstbxBooks.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstbxBooks.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstbxBooks.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstbxBooks.IntegralHeight = False
        Me.lstbxBooks.ItemHeight = 14
        Me.lstbxBooks.Location = New System.Drawing.Point(8, 0)
        Me.lstbxBooks.Name = "lstbxBooks"
        Me.lstbxBooks.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstbxBooks.Size = New System.Drawing.Size(385, 183)
        Me.lstbxBooks.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.lstbxBooks, "The list of books currently in your library")
        '
        '_cmdOrganize_5
        '
        Me._cmdOrganize_5.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me._cmdOrganize_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdOrganize_5.FlatAppearance.BorderColor = System.Drawing.SystemColors.InactiveCaptionText
        Me._cmdOrganize_5.Font = New System.Drawing.Font("Arial", 13.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdOrganize_5.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me._cmdOrganize_5.Location = New System.Drawing.Point(368, 224)
        Me._cmdOrganize_5.Name = "_cmdOrganize_5"
        Me._cmdOrganize_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdOrganize_5.Size = New System.Drawing.Size(25, 29)
        Me._cmdOrganize_5.TabIndex = 18
        Me._cmdOrganize_5.Text = "<"
        Me._cmdOrganize_5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._cmdOrganize_5, "Click to remove the highlighted assigned category from the Current Book")
        Me._cmdOrganize_5.UseVisualStyleBackColor = False
        '
        'timerCategory
        '
        Me.timerCategory.Interval = 2000
        '
        'fraCategoryMaintenance
        '
        Me.fraCategoryMaintenance.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.fraCategoryMaintenance.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.fraCategoryMaintenance.Controls.Add(Me._cmdCategoryMaintenance_1)
        Me.fraCategoryMaintenance.Controls.Add(Me._cmdCategoryMaintenance_0)
        Me.fraCategoryMaintenance.Controls.Add(Me.tbCategoryMaintenance)
        Me.fraCategoryMaintenance.Controls.Add(Me._Label1_1)
        Me.fraCategoryMaintenance.Controls.Add(Me.lblCategoryMaintenance)
        Me.fraCategoryMaintenance.Cursor = System.Windows.Forms.Cursors.Default
        Me.fraCategoryMaintenance.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraCategoryMaintenance.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.fraCategoryMaintenance.Location = New System.Drawing.Point(8, 184)
        Me.fraCategoryMaintenance.Name = "fraCategoryMaintenance"
        Me.fraCategoryMaintenance.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraCategoryMaintenance.Size = New System.Drawing.Size(385, 145)
        Me.fraCategoryMaintenance.TabIndex = 9
        Me.fraCategoryMaintenance.Visible = False
        '
        '_cmdCategoryMaintenance_1
        '
        Me._cmdCategoryMaintenance_1.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me._cmdCategoryMaintenance_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdCategoryMaintenance_1.FlatAppearance.BorderColor = System.Drawing.SystemColors.InactiveCaptionText
        Me._cmdCategoryMaintenance_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdCategoryMaintenance_1.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me._cmdCategoryMaintenance_1.Location = New System.Drawing.Point(272, 96)
        Me._cmdCategoryMaintenance_1.Name = "_cmdCategoryMaintenance_1"
        Me._cmdCategoryMaintenance_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdCategoryMaintenance_1.Size = New System.Drawing.Size(81, 25)
        Me._cmdCategoryMaintenance_1.TabIndex = 13
        Me._cmdCategoryMaintenance_1.Text = "Cancel"
        Me._cmdCategoryMaintenance_1.UseVisualStyleBackColor = False
        '
        'tbCategoryMaintenance
        '
        Me.tbCategoryMaintenance.AcceptsReturn = True
        Me.tbCategoryMaintenance.BackColor = System.Drawing.SystemColors.Window
        Me.tbCategoryMaintenance.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbCategoryMaintenance.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.tbCategoryMaintenance.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbCategoryMaintenance.ForeColor = System.Drawing.SystemColors.WindowText
        Me.tbCategoryMaintenance.Location = New System.Drawing.Point(16, 64)
        Me.tbCategoryMaintenance.MaxLength = 0
        Me.tbCategoryMaintenance.Name = "tbCategoryMaintenance"
        Me.tbCategoryMaintenance.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tbCategoryMaintenance.Size = New System.Drawing.Size(345, 20)
        Me.tbCategoryMaintenance.TabIndex = 10
        '
        '_Label1_1
        '
        Me._Label1_1.BackColor = System.Drawing.Color.Transparent
        Me._Label1_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_1.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_1.ForeColor = System.Drawing.SystemColors.InactiveCaptionText
        Me._Label1_1.Location = New System.Drawing.Point(3, 3)
        Me._Label1_1.Name = "_Label1_1"
        Me._Label1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_1.Size = New System.Drawing.Size(137, 17)
        Me._Label1_1.TabIndex = 14
        Me._Label1_1.Text = "Category Maintenance"
        '
        'lblCategoryMaintenance
        '
        Me.lblCategoryMaintenance.BackColor = System.Drawing.Color.Transparent
        Me.lblCategoryMaintenance.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCategoryMaintenance.Font = New System.Drawing.Font("Arial", 9.6!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCategoryMaintenance.ForeColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.lblCategoryMaintenance.Location = New System.Drawing.Point(16, 40)
        Me.lblCategoryMaintenance.Name = "lblCategoryMaintenance"
        Me.lblCategoryMaintenance.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCategoryMaintenance.Size = New System.Drawing.Size(337, 25)
        Me.lblCategoryMaintenance.TabIndex = 11
        Me.lblCategoryMaintenance.Text = "Enter a name for your new category"
        '
        'cbAvailableCategories
        '
        Me.cbAvailableCategories.BackColor = System.Drawing.SystemColors.Window
        Me.cbAvailableCategories.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbAvailableCategories.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbAvailableCategories.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cbAvailableCategories.Items.AddRange(New Object() {"General"})
        Me.cbAvailableCategories.Location = New System.Drawing.Point(96, 208)
        Me.cbAvailableCategories.Name = "cbAvailableCategories"
        Me.cbAvailableCategories.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cbAvailableCategories.Size = New System.Drawing.Size(249, 22)
        Me.cbAvailableCategories.TabIndex = 2
        '
        'lstbxAssignedCategories
        '
        Me.lstbxAssignedCategories.BackColor = System.Drawing.SystemColors.Window
        Me.lstbxAssignedCategories.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstbxAssignedCategories.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.lstbxAssignedCategories.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstbxAssignedCategories.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstbxAssignedCategories.ItemHeight = 14
        Me.lstbxAssignedCategories.Location = New System.Drawing.Point(416, 184)
        Me.lstbxAssignedCategories.Name = "lstbxAssignedCategories"
        Me.lstbxAssignedCategories.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstbxAssignedCategories.Size = New System.Drawing.Size(361, 100)
        Me.lstbxAssignedCategories.TabIndex = 19
        '
        '_Label1_4
        '
        Me._Label1_4.BackColor = System.Drawing.Color.Transparent
        Me._Label1_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_4.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_4.ForeColor = System.Drawing.SystemColors.InactiveCaptionText
        Me._Label1_4.Location = New System.Drawing.Point(88, 192)
        Me._Label1_4.Name = "_Label1_4"
        Me._Label1_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_4.Size = New System.Drawing.Size(185, 17)
        Me._Label1_4.TabIndex = 20
        Me._Label1_4.Text = "Available Categories"
        '
        '_Label1_3
        '
        Me._Label1_3.BackColor = System.Drawing.Color.Transparent
        Me._Label1_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_3.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_3.ForeColor = System.Drawing.SystemColors.InactiveCaptionText
        Me._Label1_3.Location = New System.Drawing.Point(11, 3)
        Me._Label1_3.Name = "_Label1_3"
        Me._Label1_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_3.Size = New System.Drawing.Size(289, 17)
        Me._Label1_3.TabIndex = 17
        Me._Label1_3.Text = "Category Maintenance"
        '
        '_Label1_2
        '
        Me._Label1_2.BackColor = System.Drawing.Color.Transparent
        Me._Label1_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_2.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_2.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me._Label1_2.Location = New System.Drawing.Point(408, 168)
        Me._Label1_2.Name = "_Label1_2"
        Me._Label1_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_2.Size = New System.Drawing.Size(249, 17)
        Me._Label1_2.TabIndex = 16
        Me._Label1_2.Text = "Assigned Categories"
        '
        '_Image1_1
        '
        Me._Image1_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Image1_1.Image = CType(resources.GetObject("_Image1_1.Image"), System.Drawing.Image)
        Me._Image1_1.Location = New System.Drawing.Point(416, 8)
        Me._Image1_1.Name = "_Image1_1"
        Me._Image1_1.Size = New System.Drawing.Size(350, 120)
        Me._Image1_1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._Image1_1.TabIndex = 21
        Me._Image1_1.TabStop = False
        '
        '_Image1_0
        '
        Me._Image1_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Image1_0.Image = CType(resources.GetObject("_Image1_0.Image"), System.Drawing.Image)
        Me._Image1_0.Location = New System.Drawing.Point(416, 8)
        Me._Image1_0.Name = "_Image1_0"
        Me._Image1_0.Size = New System.Drawing.Size(350, 120)
        Me._Image1_0.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._Image1_0.TabIndex = 23
        Me._Image1_0.TabStop = False
        '
        '_Label1_0
        '
        Me._Label1_0.BackColor = System.Drawing.Color.Transparent
        Me._Label1_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_0.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_0.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me._Label1_0.Location = New System.Drawing.Point(408, 128)
        Me._Label1_0.Name = "_Label1_0"
        Me._Label1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_0.Size = New System.Drawing.Size(289, 17)
        Me._Label1_0.TabIndex = 7
        Me._Label1_0.Text = "Current Book"
        '
        'lblOrganize
        '
        Me.lblOrganize.BackColor = System.Drawing.SystemColors.Window
        Me.lblOrganize.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblOrganize.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOrganize.ForeColor = System.Drawing.Color.Black
        Me.lblOrganize.Location = New System.Drawing.Point(416, 145)
        Me.lblOrganize.Name = "lblOrganize"
        Me.lblOrganize.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblOrganize.Size = New System.Drawing.Size(361, 16)
        Me.lblOrganize.TabIndex = 6
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me._Label1_3)
        Me.Panel1.Controls.Add(Me._cmdOrganize_1)
        Me.Panel1.Controls.Add(Me._cmdOrganize_2)
        Me.Panel1.Controls.Add(Me._cmdOrganize_3)
        Me.Panel1.Location = New System.Drawing.Point(40, 249)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(305, 57)
        Me.Panel1.TabIndex = 24
        '
        'frmOrganize
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(798, 333)
        Me.Controls.Add(Me.fraCategoryMaintenance)
        Me.Controls.Add(Me._cmdOrganize_4)
        Me.Controls.Add(Me.cbAvailableCategories)
        Me.Controls.Add(Me._cmdOrganize_0)
        Me.Controls.Add(Me.lstbxBooks)
        Me.Controls.Add(Me._cmdOrganize_5)
        Me.Controls.Add(Me.lstbxAssignedCategories)
        Me.Controls.Add(Me._Label1_4)
        Me.Controls.Add(Me._Label1_2)
        Me.Controls.Add(Me._Image1_1)
        Me.Controls.Add(Me._Image1_0)
        Me.Controls.Add(Me._Label1_0)
        Me.Controls.Add(Me.lblOrganize)
        Me.Controls.Add(Me.Panel1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(4, 24)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOrganize"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Retro Reader Categories"
        Me.fraCategoryMaintenance.ResumeLayout(False)
        Me.fraCategoryMaintenance.PerformLayout()
        CType(Me._Image1_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._Image1_0, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
#End Region
End Class
