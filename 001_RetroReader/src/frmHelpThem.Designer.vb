<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHelpThem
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
	Public WithEvents _cmdHelp_6 As System.Windows.Forms.Button
	Public WithEvents _cmdHelp_4 As System.Windows.Forms.Button
	Public WithEvents _cmdHelp_3 As System.Windows.Forms.Button
	Public WithEvents _cmdHelp_1 As System.Windows.Forms.Button
	Public WithEvents _cmdHelp_0 As System.Windows.Forms.Button
	Public WithEvents _tbStepByStep_0 As System.Windows.Forms.TextBox
	Public WithEvents _lblHeader_1 As System.Windows.Forms.Label
	Public WithEvents _fraHelp_2 As System.Windows.Forms.Panel
	Public WithEvents tbAboutUs As System.Windows.Forms.TextBox
	Public WithEvents _lblLinkLabels_1 As System.Windows.Forms.Label
	Public WithEvents _lblAboutUs_1 As System.Windows.Forms.Label
	Public WithEvents _lblHeader_0 As System.Windows.Forms.Label
	Public WithEvents _lblAboutUs_0 As System.Windows.Forms.Label
	Public WithEvents _fraHelp_3 As System.Windows.Forms.Panel
	Public WithEvents tbBasicUse As System.Windows.Forms.TextBox
	Public WithEvents _lblHeader_2 As System.Windows.Forms.Label
	Public WithEvents _fraHelp_1 As System.Windows.Forms.Panel
	Public WithEvents _cmdHelp_5 As System.Windows.Forms.Button
	Public WithEvents _cmdHelp_2 As System.Windows.Forms.Button
	Public WithEvents tbIntroduction As System.Windows.Forms.TextBox
	Public WithEvents _lblHeader_3 As System.Windows.Forms.Label
	Public WithEvents _fraHelp_0 As System.Windows.Forms.Panel
	Public WithEvents _tbStepByStep_1 As System.Windows.Forms.TextBox
	Public WithEvents _lblHeader_4 As System.Windows.Forms.Label
	Public WithEvents _fraHelp_4 As System.Windows.Forms.Panel
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmHelpThem))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me._lblAboutUs_1 = New System.Windows.Forms.Label
        Me._lblAboutUs_0 = New System.Windows.Forms.Label
        Me._lblAboutUs_2 = New System.Windows.Forms.Label
        Me._cmdHelp_6 = New System.Windows.Forms.Button
        Me._cmdHelp_4 = New System.Windows.Forms.Button
        Me._cmdHelp_3 = New System.Windows.Forms.Button
        Me._cmdHelp_1 = New System.Windows.Forms.Button
        Me._cmdHelp_0 = New System.Windows.Forms.Button
        Me._fraHelp_2 = New System.Windows.Forms.Panel
        Me._tbStepByStep_0 = New System.Windows.Forms.TextBox
        Me._lblHeader_1 = New System.Windows.Forms.Label
        Me._fraHelp_3 = New System.Windows.Forms.Panel
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.tbAboutUs = New System.Windows.Forms.TextBox
        Me._lblLinkLabels_1 = New System.Windows.Forms.Label
        Me._lblHeader_0 = New System.Windows.Forms.Label
        Me._fraHelp_1 = New System.Windows.Forms.Panel
        Me.tbBasicUse = New System.Windows.Forms.TextBox
        Me._lblHeader_2 = New System.Windows.Forms.Label
        Me._cmdHelp_5 = New System.Windows.Forms.Button
        Me._cmdHelp_2 = New System.Windows.Forms.Button
        Me._fraHelp_0 = New System.Windows.Forms.Panel
        Me.tbIntroduction = New System.Windows.Forms.TextBox
        Me._lblHeader_3 = New System.Windows.Forms.Label
        Me._fraHelp_4 = New System.Windows.Forms.Panel
        Me._tbStepByStep_1 = New System.Windows.Forms.TextBox
        Me._lblHeader_4 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser
        Me._fraHelp_2.SuspendLayout()
        Me._fraHelp_3.SuspendLayout()
        Me._fraHelp_1.SuspendLayout()
        Me._fraHelp_0.SuspendLayout()
        Me._fraHelp_4.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        '_lblAboutUs_1
        '
        Me._lblAboutUs_1.BackColor = System.Drawing.SystemColors.Window
        Me._lblAboutUs_1.Cursor = System.Windows.Forms.Cursors.Hand
        Me._lblAboutUs_1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblAboutUs_1.ForeColor = System.Drawing.Color.Blue
        Me._lblAboutUs_1.Location = New System.Drawing.Point(248, 235)
        Me._lblAboutUs_1.Name = "_lblAboutUs_1"
        Me._lblAboutUs_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblAboutUs_1.Size = New System.Drawing.Size(185, 25)
        Me._lblAboutUs_1.TabIndex = 22
        Me._lblAboutUs_1.Tag = ""
        Me._lblAboutUs_1.Text = "email customer service"
        Me.ToolTip1.SetToolTip(Me._lblAboutUs_1, "Click to email us using your default email program.")
        '
        '_lblAboutUs_0
        '
        Me._lblAboutUs_0.BackColor = System.Drawing.SystemColors.Window
        Me._lblAboutUs_0.Cursor = System.Windows.Forms.Cursors.Hand
        Me._lblAboutUs_0.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblAboutUs_0.ForeColor = System.Drawing.Color.Blue
        Me._lblAboutUs_0.Location = New System.Drawing.Point(146, 168)
        Me._lblAboutUs_0.Name = "_lblAboutUs_0"
        Me._lblAboutUs_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblAboutUs_0.Size = New System.Drawing.Size(268, 25)
        Me._lblAboutUs_0.TabIndex = 10
        Me._lblAboutUs_0.Tag = ""
        Me._lblAboutUs_0.Text = "www.bookshelf.example"
        Me.ToolTip1.SetToolTip(Me._lblAboutUs_0, "Click to visit www.bookshelf.example")
        '
        '_lblAboutUs_2
        '
        Me._lblAboutUs_2.BackColor = System.Drawing.SystemColors.Window
        Me._lblAboutUs_2.Cursor = System.Windows.Forms.Cursors.Hand
        Me._lblAboutUs_2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblAboutUs_2.ForeColor = System.Drawing.Color.Blue
        Me._lblAboutUs_2.Location = New System.Drawing.Point(117, 88)
        Me._lblAboutUs_2.Name = "_lblAboutUs_2"
        Me._lblAboutUs_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblAboutUs_2.Size = New System.Drawing.Size(149, 28)
        Me._lblAboutUs_2.TabIndex = 28
        Me._lblAboutUs_2.Tag = ""
        Me._lblAboutUs_2.Text = "www.publisher.example"
        Me.ToolTip1.SetToolTip(Me._lblAboutUs_2, "Click to visit www.publisher.example")
        '
        '_cmdHelp_6
        '
        Me._cmdHelp_6.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me._cmdHelp_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdHelp_6.FlatAppearance.BorderColor = System.Drawing.SystemColors.InactiveCaptionText
        Me._cmdHelp_6.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._cmdHelp_6.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._cmdHelp_6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._cmdHelp_6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdHelp_6.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me._cmdHelp_6.Location = New System.Drawing.Point(6, 216)
        Me._cmdHelp_6.Name = "_cmdHelp_6"
        Me._cmdHelp_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdHelp_6.Size = New System.Drawing.Size(87, 33)
        Me._cmdHelp_6.TabIndex = 28
        Me._cmdHelp_6.TabStop = False
        Me._cmdHelp_6.Text = "Update"
        Me._cmdHelp_6.UseVisualStyleBackColor = False
        '
        '_cmdHelp_4
        '
        Me._cmdHelp_4.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me._cmdHelp_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdHelp_4.FlatAppearance.BorderColor = System.Drawing.SystemColors.InactiveCaptionText
        Me._cmdHelp_4.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._cmdHelp_4.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._cmdHelp_4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._cmdHelp_4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdHelp_4.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me._cmdHelp_4.Location = New System.Drawing.Point(6, 152)
        Me._cmdHelp_4.Name = "_cmdHelp_4"
        Me._cmdHelp_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdHelp_4.Size = New System.Drawing.Size(87, 41)
        Me._cmdHelp_4.TabIndex = 26
        Me._cmdHelp_4.TabStop = False
        Me._cmdHelp_4.Text = "Distribution Agreement"
        Me._cmdHelp_4.UseVisualStyleBackColor = False
        '
        '_cmdHelp_3
        '
        Me._cmdHelp_3.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me._cmdHelp_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdHelp_3.FlatAppearance.BorderColor = System.Drawing.SystemColors.InactiveCaptionText
        Me._cmdHelp_3.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._cmdHelp_3.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._cmdHelp_3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._cmdHelp_3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdHelp_3.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me._cmdHelp_3.Location = New System.Drawing.Point(6, 272)
        Me._cmdHelp_3.Name = "_cmdHelp_3"
        Me._cmdHelp_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdHelp_3.Size = New System.Drawing.Size(87, 33)
        Me._cmdHelp_3.TabIndex = 21
        Me._cmdHelp_3.TabStop = False
        Me._cmdHelp_3.Text = "About Us"
        Me._cmdHelp_3.UseVisualStyleBackColor = False
        '
        '_cmdHelp_1
        '
        Me._cmdHelp_1.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me._cmdHelp_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdHelp_1.FlatAppearance.BorderColor = System.Drawing.SystemColors.InactiveCaptionText
        Me._cmdHelp_1.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._cmdHelp_1.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._cmdHelp_1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._cmdHelp_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdHelp_1.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me._cmdHelp_1.Location = New System.Drawing.Point(6, 56)
        Me._cmdHelp_1.Name = "_cmdHelp_1"
        Me._cmdHelp_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdHelp_1.Size = New System.Drawing.Size(87, 33)
        Me._cmdHelp_1.TabIndex = 20
        Me._cmdHelp_1.TabStop = False
        Me._cmdHelp_1.Text = "Basic Use"
        Me._cmdHelp_1.UseVisualStyleBackColor = False
        '
        '_cmdHelp_0
        '
        Me._cmdHelp_0.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me._cmdHelp_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdHelp_0.FlatAppearance.BorderColor = System.Drawing.SystemColors.InactiveCaptionText
        Me._cmdHelp_0.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._cmdHelp_0.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._cmdHelp_0.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._cmdHelp_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdHelp_0.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me._cmdHelp_0.Location = New System.Drawing.Point(6, 24)
        Me._cmdHelp_0.Name = "_cmdHelp_0"
        Me._cmdHelp_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdHelp_0.Size = New System.Drawing.Size(87, 33)
        Me._cmdHelp_0.TabIndex = 19
        Me._cmdHelp_0.TabStop = False
        Me._cmdHelp_0.Text = "Introduction"
        Me._cmdHelp_0.UseVisualStyleBackColor = False
        '
        '_fraHelp_2
        '
        Me._fraHelp_2.BackColor = System.Drawing.SystemColors.Window
        Me._fraHelp_2.Controls.Add(Me._tbStepByStep_0)
        Me._fraHelp_2.Controls.Add(Me._lblHeader_1)
        Me._fraHelp_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._fraHelp_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._fraHelp_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._fraHelp_2.Location = New System.Drawing.Point(10, 12)
        Me._fraHelp_2.Name = "_fraHelp_2"
        Me._fraHelp_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._fraHelp_2.Size = New System.Drawing.Size(577, 305)
        Me._fraHelp_2.TabIndex = 16
        Me._fraHelp_2.Text = "Frame1"
        Me._fraHelp_2.Visible = False
        '
        '_tbStepByStep_0
        '
        Me._tbStepByStep_0.AcceptsReturn = True
        Me._tbStepByStep_0.BackColor = System.Drawing.SystemColors.Window
        Me._tbStepByStep_0.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me._tbStepByStep_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._tbStepByStep_0.Font = New System.Drawing.Font("Arial", 9.6!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._tbStepByStep_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._tbStepByStep_0.Location = New System.Drawing.Point(0, 40)
        Me._tbStepByStep_0.MaxLength = 0
        Me._tbStepByStep_0.Multiline = True
        Me._tbStepByStep_0.Name = "_tbStepByStep_0"
        Me._tbStepByStep_0.ReadOnly = True
        Me._tbStepByStep_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._tbStepByStep_0.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me._tbStepByStep_0.Size = New System.Drawing.Size(577, 262)
        Me._tbStepByStep_0.TabIndex = 17
        Me._tbStepByStep_0.TabStop = False
        Me._tbStepByStep_0.Text = resources.GetString("_tbStepByStep_0.Text")
        '
        '_lblHeader_1
        '
        Me._lblHeader_1.BackColor = System.Drawing.Color.Transparent
        Me._lblHeader_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblHeader_1.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblHeader_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._lblHeader_1.Location = New System.Drawing.Point(0, 0)
        Me._lblHeader_1.Name = "_lblHeader_1"
        Me._lblHeader_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblHeader_1.Size = New System.Drawing.Size(480, 25)
        Me._lblHeader_1.TabIndex = 18
        Me._lblHeader_1.Text = "Retro Reader Library Enhanced User License Agreement (EULA)"
        '
        '_fraHelp_3
        '
        Me._fraHelp_3.BackColor = System.Drawing.SystemColors.Window
        Me._fraHelp_3.Controls.Add(Me._lblAboutUs_0)
        Me._fraHelp_3.Controls.Add(Me.TextBox1)
        Me._fraHelp_3.Controls.Add(Me._lblAboutUs_2)
        Me._fraHelp_3.Controls.Add(Me.tbAboutUs)
        Me._fraHelp_3.Controls.Add(Me._lblLinkLabels_1)
        Me._fraHelp_3.Controls.Add(Me._lblAboutUs_1)
        Me._fraHelp_3.Controls.Add(Me._lblHeader_0)
        Me._fraHelp_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._fraHelp_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._fraHelp_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me._fraHelp_3.Location = New System.Drawing.Point(10, 12)
        Me._fraHelp_3.Name = "_fraHelp_3"
        Me._fraHelp_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._fraHelp_3.Size = New System.Drawing.Size(577, 305)
        Me._fraHelp_3.TabIndex = 4
        Me._fraHelp_3.Text = "Frame1"
        Me._fraHelp_3.Visible = False
        '
        'TextBox1
        '
        Me.TextBox1.AcceptsReturn = True
        Me.TextBox1.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextBox1.Font = New System.Drawing.Font("Arial", 9.6!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox1.Location = New System.Drawing.Point(8, 115)
        Me.TextBox1.MaxLength = 0
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextBox1.Size = New System.Drawing.Size(561, 78)
        Me.TextBox1.TabIndex = 29
        Me.TextBox1.Tag = "From here you can also link up with other users to share files you have created."
        Me.TextBox1.Text = resources.GetString("TextBox1.Text")
        '
        'tbAboutUs
        '
        Me.tbAboutUs.AcceptsReturn = True
        Me.tbAboutUs.BackColor = System.Drawing.SystemColors.Window
        Me.tbAboutUs.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tbAboutUs.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.tbAboutUs.Font = New System.Drawing.Font("Arial", 9.6!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbAboutUs.ForeColor = System.Drawing.SystemColors.WindowText
        Me.tbAboutUs.Location = New System.Drawing.Point(8, 32)
        Me.tbAboutUs.MaxLength = 0
        Me.tbAboutUs.Multiline = True
        Me.tbAboutUs.Name = "tbAboutUs"
        Me.tbAboutUs.ReadOnly = True
        Me.tbAboutUs.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tbAboutUs.Size = New System.Drawing.Size(561, 71)
        Me.tbAboutUs.TabIndex = 9
        Me.tbAboutUs.Text = resources.GetString("tbAboutUs.Text")
        '
        '_lblLinkLabels_1
        '
        Me._lblLinkLabels_1.BackColor = System.Drawing.Color.Transparent
        Me._lblLinkLabels_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLinkLabels_1.Font = New System.Drawing.Font("Arial", 9.6!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblLinkLabels_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._lblLinkLabels_1.Location = New System.Drawing.Point(184, 218)
        Me._lblLinkLabels_1.Name = "_lblLinkLabels_1"
        Me._lblLinkLabels_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblLinkLabels_1.Size = New System.Drawing.Size(230, 17)
        Me._lblLinkLabels_1.TabIndex = 27
        Me._lblLinkLabels_1.Text = "Need to contact us?"
        '
        '_lblHeader_0
        '
        Me._lblHeader_0.BackColor = System.Drawing.Color.Transparent
        Me._lblHeader_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblHeader_0.Font = New System.Drawing.Font("Arial", 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblHeader_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._lblHeader_0.Location = New System.Drawing.Point(0, 0)
        Me._lblHeader_0.Name = "_lblHeader_0"
        Me._lblHeader_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblHeader_0.Size = New System.Drawing.Size(97, 25)
        Me._lblHeader_0.TabIndex = 12
        Me._lblHeader_0.Text = "About Us"
        '
        '_fraHelp_1
        '
        Me._fraHelp_1.BackColor = System.Drawing.SystemColors.Window
        Me._fraHelp_1.Controls.Add(Me.tbBasicUse)
        Me._fraHelp_1.Controls.Add(Me._lblHeader_2)
        Me._fraHelp_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._fraHelp_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._fraHelp_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._fraHelp_1.Location = New System.Drawing.Point(10, 12)
        Me._fraHelp_1.Name = "_fraHelp_1"
        Me._fraHelp_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._fraHelp_1.Size = New System.Drawing.Size(577, 305)
        Me._fraHelp_1.TabIndex = 3
        Me._fraHelp_1.Text = "Frame1"
        Me._fraHelp_1.Visible = False
        '
        'tbBasicUse
        '
        Me.tbBasicUse.AcceptsReturn = True
        Me.tbBasicUse.BackColor = System.Drawing.SystemColors.Window
        Me.tbBasicUse.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tbBasicUse.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.tbBasicUse.Font = New System.Drawing.Font("Arial", 9.6!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbBasicUse.ForeColor = System.Drawing.SystemColors.WindowText
        Me.tbBasicUse.Location = New System.Drawing.Point(0, 28)
        Me.tbBasicUse.Margin = New System.Windows.Forms.Padding(5, 3, 20, 3)
        Me.tbBasicUse.MaxLength = 0
        Me.tbBasicUse.Multiline = True
        Me.tbBasicUse.Name = "tbBasicUse"
        Me.tbBasicUse.ReadOnly = True
        Me.tbBasicUse.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tbBasicUse.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.tbBasicUse.Size = New System.Drawing.Size(577, 269)
        Me.tbBasicUse.TabIndex = 15
        Me.tbBasicUse.Text = resources.GetString("tbBasicUse.Text")
        '
        '_lblHeader_2
        '
        Me._lblHeader_2.BackColor = System.Drawing.Color.Transparent
        Me._lblHeader_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblHeader_2.Font = New System.Drawing.Font("Arial", 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblHeader_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._lblHeader_2.Location = New System.Drawing.Point(0, 0)
        Me._lblHeader_2.Name = "_lblHeader_2"
        Me._lblHeader_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblHeader_2.Size = New System.Drawing.Size(105, 25)
        Me._lblHeader_2.TabIndex = 13
        Me._lblHeader_2.Text = "Basic Use"
        '
        '_cmdHelp_5
        '
        Me._cmdHelp_5.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me._cmdHelp_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdHelp_5.FlatAppearance.BorderColor = System.Drawing.SystemColors.InactiveCaptionText
        Me._cmdHelp_5.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._cmdHelp_5.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._cmdHelp_5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._cmdHelp_5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdHelp_5.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me._cmdHelp_5.Location = New System.Drawing.Point(6, 313)
        Me._cmdHelp_5.Name = "_cmdHelp_5"
        Me._cmdHelp_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdHelp_5.Size = New System.Drawing.Size(87, 33)
        Me._cmdHelp_5.TabIndex = 2
        Me._cmdHelp_5.Text = "Close"
        Me._cmdHelp_5.UseVisualStyleBackColor = False
        '
        '_cmdHelp_2
        '
        Me._cmdHelp_2.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me._cmdHelp_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdHelp_2.FlatAppearance.BorderColor = System.Drawing.SystemColors.InactiveCaptionText
        Me._cmdHelp_2.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._cmdHelp_2.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._cmdHelp_2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._cmdHelp_2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdHelp_2.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me._cmdHelp_2.Location = New System.Drawing.Point(6, 120)
        Me._cmdHelp_2.Name = "_cmdHelp_2"
        Me._cmdHelp_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdHelp_2.Size = New System.Drawing.Size(87, 33)
        Me._cmdHelp_2.TabIndex = 0
        Me._cmdHelp_2.TabStop = False
        Me._cmdHelp_2.Text = "EULA"
        Me._cmdHelp_2.UseVisualStyleBackColor = False
        '
        '_fraHelp_0
        '
        Me._fraHelp_0.BackColor = System.Drawing.SystemColors.Window
        Me._fraHelp_0.Controls.Add(Me.tbIntroduction)
        Me._fraHelp_0.Controls.Add(Me._lblHeader_3)
        Me._fraHelp_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._fraHelp_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._fraHelp_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._fraHelp_0.Location = New System.Drawing.Point(10, 12)
        Me._fraHelp_0.Name = "_fraHelp_0"
        Me._fraHelp_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._fraHelp_0.Size = New System.Drawing.Size(577, 305)
        Me._fraHelp_0.TabIndex = 1
        Me._fraHelp_0.Text = "Frame1"
        '
        'tbIntroduction
        '
        Me.tbIntroduction.AcceptsReturn = True
        Me.tbIntroduction.BackColor = System.Drawing.SystemColors.Window
        Me.tbIntroduction.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tbIntroduction.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.tbIntroduction.Font = New System.Drawing.Font("Arial Unicode MS", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbIntroduction.ForeColor = System.Drawing.SystemColors.WindowText
        Me.tbIntroduction.Location = New System.Drawing.Point(0, 28)
        Me.tbIntroduction.MaxLength = 0
        Me.tbIntroduction.Multiline = True
        Me.tbIntroduction.Name = "tbIntroduction"
        Me.tbIntroduction.ReadOnly = True
        Me.tbIntroduction.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tbIntroduction.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.tbIntroduction.Size = New System.Drawing.Size(577, 277)
        Me.tbIntroduction.TabIndex = 5
        '
        '_lblHeader_3
        '
        Me._lblHeader_3.BackColor = System.Drawing.Color.Transparent
        Me._lblHeader_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblHeader_3.Font = New System.Drawing.Font("Arial", 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblHeader_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me._lblHeader_3.Location = New System.Drawing.Point(0, 0)
        Me._lblHeader_3.Name = "_lblHeader_3"
        Me._lblHeader_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblHeader_3.Size = New System.Drawing.Size(145, 25)
        Me._lblHeader_3.TabIndex = 14
        Me._lblHeader_3.Text = "Introduction"
        '
        '_fraHelp_4
        '
        Me._fraHelp_4.BackColor = System.Drawing.SystemColors.Window
        Me._fraHelp_4.Controls.Add(Me._tbStepByStep_1)
        Me._fraHelp_4.Controls.Add(Me._lblHeader_4)
        Me._fraHelp_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._fraHelp_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._fraHelp_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me._fraHelp_4.Location = New System.Drawing.Point(10, 12)
        Me._fraHelp_4.Name = "_fraHelp_4"
        Me._fraHelp_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._fraHelp_4.Size = New System.Drawing.Size(577, 305)
        Me._fraHelp_4.TabIndex = 23
        Me._fraHelp_4.Text = "Frame1"
        Me._fraHelp_4.Visible = False
        '
        '_tbStepByStep_1
        '
        Me._tbStepByStep_1.AcceptsReturn = True
        Me._tbStepByStep_1.BackColor = System.Drawing.SystemColors.Window
        Me._tbStepByStep_1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me._tbStepByStep_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._tbStepByStep_1.Font = New System.Drawing.Font("Arial", 9.6!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._tbStepByStep_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._tbStepByStep_1.Location = New System.Drawing.Point(0, 40)
        Me._tbStepByStep_1.MaxLength = 0
        Me._tbStepByStep_1.Multiline = True
        Me._tbStepByStep_1.Name = "_tbStepByStep_1"
        Me._tbStepByStep_1.ReadOnly = True
        Me._tbStepByStep_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._tbStepByStep_1.Size = New System.Drawing.Size(577, 257)
        Me._tbStepByStep_1.TabIndex = 24
        Me._tbStepByStep_1.TabStop = False
        Me._tbStepByStep_1.Text = resources.GetString("_tbStepByStep_1.Text")
        '
        '_lblHeader_4
        '
        Me._lblHeader_4.BackColor = System.Drawing.Color.Transparent
        Me._lblHeader_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblHeader_4.Font = New System.Drawing.Font("Arial", 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblHeader_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me._lblHeader_4.Location = New System.Drawing.Point(0, 0)
        Me._lblHeader_4.Name = "_lblHeader_4"
        Me._lblHeader_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblHeader_4.Size = New System.Drawing.Size(209, 25)
        Me._lblHeader_4.TabIndex = 25
        Me._lblHeader_4.Text = "Distribution Agreement"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.Window
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me._fraHelp_2)
        Me.Panel1.Controls.Add(Me._fraHelp_3)
        Me.Panel1.Controls.Add(Me._fraHelp_1)
        Me.Panel1.Controls.Add(Me._fraHelp_0)
        Me.Panel1.Controls.Add(Me._fraHelp_4)
        Me.Panel1.Location = New System.Drawing.Point(89, 24)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(588, 322)
        Me.Panel1.TabIndex = 29
        '
        'WebBrowser1
        '
        Me.WebBrowser1.AllowWebBrowserDrop = False
        Me.WebBrowser1.IsWebBrowserContextMenuEnabled = False
        Me.WebBrowser1.Location = New System.Drawing.Point(89, 24)
        Me.WebBrowser1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.ScriptErrorsSuppressed = True
        Me.WebBrowser1.Size = New System.Drawing.Size(588, 321)
        Me.WebBrowser1.TabIndex = 31
        Me.WebBrowser1.Visible = False
        '
        'frmHelpThem
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(689, 351)
        Me.Controls.Add(Me.WebBrowser1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me._cmdHelp_6)
        Me.Controls.Add(Me._cmdHelp_4)
        Me.Controls.Add(Me._cmdHelp_3)
        Me.Controls.Add(Me._cmdHelp_1)
        Me.Controls.Add(Me._cmdHelp_0)
        Me.Controls.Add(Me._cmdHelp_5)
        Me.Controls.Add(Me._cmdHelp_2)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(4, 24)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmHelpThem"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text = "Retro Reader Help File"
        Me._fraHelp_2.ResumeLayout(False)
        Me._fraHelp_2.PerformLayout()
        Me._fraHelp_3.ResumeLayout(False)
        Me._fraHelp_3.PerformLayout()
        Me._fraHelp_1.ResumeLayout(False)
        Me._fraHelp_1.PerformLayout()
        Me._fraHelp_0.ResumeLayout(False)
        Me._fraHelp_0.PerformLayout()
        Me._fraHelp_4.ResumeLayout(False)
        Me._fraHelp_4.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Public WithEvents TextBox1 As System.Windows.Forms.TextBox
    Public WithEvents _lblAboutUs_2 As System.Windows.Forms.Label
    Friend WithEvents WebBrowser1 As System.Windows.Forms.WebBrowser
#End Region
End Class
