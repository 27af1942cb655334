<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmConvertToWave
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
	Public WithEvents Timer1 As System.Windows.Forms.Timer
	Public ComDlgSave As System.Windows.Forms.SaveFileDialog
	Public WithEvents _cmdCreateAnAudioBook_1 As System.Windows.Forms.Button
	Public WithEvents _cmdCreateAnAudioBook_0 As System.Windows.Forms.Button
	Public WithEvents lstbxCreateAnAudioBook As System.Windows.Forms.ListBox
	Public WithEvents fraStepOne As System.Windows.Forms.GroupBox
	Public WithEvents tbTestText As System.Windows.Forms.TextBox
	Public WithEvents SpeakBtn As System.Windows.Forms.Button
	Public WithEvents StopBtn As System.Windows.Forms.Button
	Public WithEvents VoiceCB As System.Windows.Forms.ComboBox
	Public WithEvents FormatCB As System.Windows.Forms.ComboBox
	Public WithEvents AudioOutputCB As System.Windows.Forms.ComboBox
	Public WithEvents _cmdCreateAnAudioBook_3 As System.Windows.Forms.Button
	Public WithEvents _cmdCreateAnAudioBook_2 As System.Windows.Forms.Button
	Public WithEvents Label6 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents fraStepTwo As System.Windows.Forms.GroupBox
	Public WithEvents tbProgress As System.Windows.Forms.TextBox
	Public WithEvents _cmdCreateAnAudioBook_4 As System.Windows.Forms.Button
	Public WithEvents cmdFileSaveToWave As System.Windows.Forms.Button
	Public WithEvents fraStepThree As System.Windows.Forms.GroupBox
	Public WithEvents MainTxtBox As System.Windows.Forms.TextBox
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmConvertToWave))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me.tbTestText = New System.Windows.Forms.TextBox
        Me.Timer1 = New System.Windows.Forms.Timer(components)
        Me.ComDlgSave = New System.Windows.Forms.SaveFileDialog
        Me.fraStepOne = New System.Windows.Forms.GroupBox
        Me.Label7 = New System.Windows.Forms.Label
        Me._cmdCreateAnAudioBook_1 = New System.Windows.Forms.Button
        Me._cmdCreateAnAudioBook_0 = New System.Windows.Forms.Button
        Me.lstbxCreateAnAudioBook = New System.Windows.Forms.ListBox
        Me.fraStepTwo = New System.Windows.Forms.GroupBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.SpeakBtn = New System.Windows.Forms.Button
        Me.StopBtn = New System.Windows.Forms.Button
        Me.VoiceCB = New System.Windows.Forms.ComboBox
        Me.FormatCB = New System.Windows.Forms.ComboBox
        Me.AudioOutputCB = New System.Windows.Forms.ComboBox
        Me._cmdCreateAnAudioBook_3 = New System.Windows.Forms.Button
        Me._cmdCreateAnAudioBook_2 = New System.Windows.Forms.Button
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.VoiceVolumeSldr = New System.Windows.Forms.TrackBar
        Me.VoiceRateSldr = New System.Windows.Forms.TrackBar
        Me.fraStepThree = New System.Windows.Forms.GroupBox
        Me.tbProgress = New System.Windows.Forms.TextBox
        Me._cmdCreateAnAudioBook_4 = New System.Windows.Forms.Button
        Me.cmdFileSaveToWave = New System.Windows.Forms.Button
        Me.Label9 = New System.Windows.Forms.Label
        Me.MainTxtBox = New System.Windows.Forms.TextBox
        Me.ContextMenu1 = New System.Windows.Forms.ContextMenu
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.fraStepOne.SuspendLayout()
        Me.fraStepTwo.SuspendLayout()
        CType(Me.VoiceVolumeSldr, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VoiceRateSldr, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraStepThree.SuspendLayout()
        Me.SuspendLayout()
        '
        'tbTestText
        '
        Me.tbTestText.AcceptsReturn = True
        Me.tbTestText.BackColor = System.Drawing.SystemColors.Window
        Me.tbTestText.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.tbTestText.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbTestText.ForeColor = System.Drawing.SystemColors.WindowText
        Me.tbTestText.Location = New System.Drawing.Point(324, 64)
        Me.tbTestText.MaxLength = 0
        Me.tbTestText.Multiline = True
        Me.tbTestText.Name = "tbTestText"
        Me.tbTestText.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tbTestText.Size = New System.Drawing.Size(245, 131)
        Me.tbTestText.TabIndex = 24
        Me.tbTestText.Text = resources.GetString("tbTestText.Text")
        Me.ToolTip1.SetToolTip(Me.tbTestText, "You can type or paste some other text here if you'd like.")
        '
        'Timer1
        '
        Me.Timer1.Interval = 6000
        '
        'fraStepOne
        '
        Me.fraStepOne.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.fraStepOne.Controls.Add(Me.Label7)
        Me.fraStepOne.Controls.Add(Me._cmdCreateAnAudioBook_1)
        Me.fraStepOne.Controls.Add(Me._cmdCreateAnAudioBook_0)
        Me.fraStepOne.Controls.Add(Me.lstbxCreateAnAudioBook)
        Me.fraStepOne.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.fraStepOne.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraStepOne.ForeColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.fraStepOne.Location = New System.Drawing.Point(8, 8)
        Me.fraStepOne.Name = "fraStepOne"
        Me.fraStepOne.Padding = New System.Windows.Forms.Padding(0)
        Me.fraStepOne.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraStepOne.Size = New System.Drawing.Size(593, 257)
        Me.fraStepOne.TabIndex = 0
        Me.fraStepOne.TabStop = False
        Me.fraStepOne.Text = "Step 1 of 3"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Arial Unicode MS", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.Label7.Location = New System.Drawing.Point(40, 17)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(369, 25)
        Me.Label7.TabIndex = 5
        Me.Label7.Text = "First, select a Book from the list and then click Okay"
        '
        '_cmdCreateAnAudioBook_1
        '
        Me._cmdCreateAnAudioBook_1.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me._cmdCreateAnAudioBook_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdCreateAnAudioBook_1.FlatAppearance.BorderColor = System.Drawing.SystemColors.InactiveCaptionText
        Me._cmdCreateAnAudioBook_1.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._cmdCreateAnAudioBook_1.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.InactiveCaption
        Me._cmdCreateAnAudioBook_1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdCreateAnAudioBook_1.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me._cmdCreateAnAudioBook_1.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me._cmdCreateAnAudioBook_1.Location = New System.Drawing.Point(514, 201)
        Me._cmdCreateAnAudioBook_1.Name = "_cmdCreateAnAudioBook_1"
        Me._cmdCreateAnAudioBook_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdCreateAnAudioBook_1.Size = New System.Drawing.Size(65, 33)
        Me._cmdCreateAnAudioBook_1.TabIndex = 4
        Me._cmdCreateAnAudioBook_1.Text = "Cancel"
        Me._cmdCreateAnAudioBook_1.UseVisualStyleBackColor = False
        '
        '_cmdCreateAnAudioBook_0
        '
        Me._cmdCreateAnAudioBook_0.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me._cmdCreateAnAudioBook_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdCreateAnAudioBook_0.FlatAppearance.BorderColor = System.Drawing.SystemColors.InactiveCaptionText
        Me._cmdCreateAnAudioBook_0.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._cmdCreateAnAudioBook_0.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.InactiveCaption
        Me._cmdCreateAnAudioBook_0.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdCreateAnAudioBook_0.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me._cmdCreateAnAudioBook_0.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me._cmdCreateAnAudioBook_0.Location = New System.Drawing.Point(443, 201)
        Me._cmdCreateAnAudioBook_0.Name = "_cmdCreateAnAudioBook_0"
        Me._cmdCreateAnAudioBook_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdCreateAnAudioBook_0.Size = New System.Drawing.Size(65, 33)
        Me._cmdCreateAnAudioBook_0.TabIndex = 3
        Me._cmdCreateAnAudioBook_0.Text = "Okay"
        Me._cmdCreateAnAudioBook_0.UseVisualStyleBackColor = False
        '
        'lstbxCreateAnAudioBook
        '
        Me.lstbxCreateAnAudioBook.BackColor = System.Drawing.SystemColors.Window
        Me.lstbxCreateAnAudioBook.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstbxCreateAnAudioBook.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstbxCreateAnAudioBook.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstbxCreateAnAudioBook.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstbxCreateAnAudioBook.ItemHeight = 14
        Me.lstbxCreateAnAudioBook.Location = New System.Drawing.Point(24, 48)
        Me.lstbxCreateAnAudioBook.Name = "lstbxCreateAnAudioBook"
        Me.lstbxCreateAnAudioBook.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstbxCreateAnAudioBook.Size = New System.Drawing.Size(393, 184)
        Me.lstbxCreateAnAudioBook.TabIndex = 1
        '
        'fraStepTwo
        '
        Me.fraStepTwo.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.fraStepTwo.Controls.Add(Me.Label8)
        Me.fraStepTwo.Controls.Add(Me.tbTestText)
        Me.fraStepTwo.Controls.Add(Me.SpeakBtn)
        Me.fraStepTwo.Controls.Add(Me.StopBtn)
        Me.fraStepTwo.Controls.Add(Me.VoiceCB)
        Me.fraStepTwo.Controls.Add(Me.FormatCB)
        Me.fraStepTwo.Controls.Add(Me.AudioOutputCB)
        Me.fraStepTwo.Controls.Add(Me._cmdCreateAnAudioBook_3)
        Me.fraStepTwo.Controls.Add(Me._cmdCreateAnAudioBook_2)
        Me.fraStepTwo.Controls.Add(Me.Label6)
        Me.fraStepTwo.Controls.Add(Me.Label2)
        Me.fraStepTwo.Controls.Add(Me.Label3)
        Me.fraStepTwo.Controls.Add(Me.Label4)
        Me.fraStepTwo.Controls.Add(Me.Label5)
        Me.fraStepTwo.Controls.Add(Me.Label1)
        Me.fraStepTwo.Controls.Add(Me.VoiceVolumeSldr)
        Me.fraStepTwo.Controls.Add(Me.VoiceRateSldr)
        Me.fraStepTwo.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraStepTwo.ForeColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.fraStepTwo.Location = New System.Drawing.Point(8, 8)
        Me.fraStepTwo.Name = "fraStepTwo"
        Me.fraStepTwo.Padding = New System.Windows.Forms.Padding(0)
        Me.fraStepTwo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraStepTwo.Size = New System.Drawing.Size(593, 257)
        Me.fraStepTwo.TabIndex = 5
        Me.fraStepTwo.TabStop = False
        Me.fraStepTwo.Text = "Step 2 of 3"
        Me.fraStepTwo.Visible = False
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Arial Unicode MS", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.Label8.Location = New System.Drawing.Point(40, 16)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(441, 25)
        Me.Label8.TabIndex = 27
        Me.Label8.Text = "Select Voice settings, test them, and then click Okay"
        '
        'SpeakBtn
        '
        Me.SpeakBtn.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.SpeakBtn.Cursor = System.Windows.Forms.Cursors.Default
        Me.SpeakBtn.FlatAppearance.BorderColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.SpeakBtn.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.SpeakBtn.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.InactiveCaption
        Me.SpeakBtn.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SpeakBtn.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.SpeakBtn.Location = New System.Drawing.Point(81, 210)
        Me.SpeakBtn.Name = "SpeakBtn"
        Me.SpeakBtn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SpeakBtn.Size = New System.Drawing.Size(99, 24)
        Me.SpeakBtn.TabIndex = 20
        Me.SpeakBtn.Text = "Test Voice"
        Me.SpeakBtn.UseVisualStyleBackColor = False
        '
        'StopBtn
        '
        Me.StopBtn.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.StopBtn.Cursor = System.Windows.Forms.Cursors.Default
        Me.StopBtn.Enabled = False
        Me.StopBtn.FlatAppearance.BorderColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.StopBtn.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.StopBtn.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.InactiveCaption
        Me.StopBtn.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StopBtn.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.StopBtn.Location = New System.Drawing.Point(193, 210)
        Me.StopBtn.Name = "StopBtn"
        Me.StopBtn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StopBtn.Size = New System.Drawing.Size(107, 24)
        Me.StopBtn.TabIndex = 19
        Me.StopBtn.Text = "Stop Test"
        Me.StopBtn.UseVisualStyleBackColor = False
        '
        'VoiceCB
        '
        Me.VoiceCB.BackColor = System.Drawing.SystemColors.Window
        Me.VoiceCB.Cursor = System.Windows.Forms.Cursors.Default
        Me.VoiceCB.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.VoiceCB.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VoiceCB.ForeColor = System.Drawing.SystemColors.WindowText
        Me.VoiceCB.Location = New System.Drawing.Point(90, 56)
        Me.VoiceCB.Name = "VoiceCB"
        Me.VoiceCB.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.VoiceCB.Size = New System.Drawing.Size(210, 22)
        Me.VoiceCB.TabIndex = 11
        '
        'FormatCB
        '
        Me.FormatCB.BackColor = System.Drawing.SystemColors.Window
        Me.FormatCB.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormatCB.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.FormatCB.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormatCB.ForeColor = System.Drawing.SystemColors.WindowText
        Me.FormatCB.Location = New System.Drawing.Point(90, 82)
        Me.FormatCB.Name = "FormatCB"
        Me.FormatCB.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FormatCB.Size = New System.Drawing.Size(210, 22)
        Me.FormatCB.TabIndex = 10
        '
        'AudioOutputCB
        '
        Me.AudioOutputCB.BackColor = System.Drawing.SystemColors.Window
        Me.AudioOutputCB.Cursor = System.Windows.Forms.Cursors.Default
        Me.AudioOutputCB.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.AudioOutputCB.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AudioOutputCB.ForeColor = System.Drawing.SystemColors.WindowText
        Me.AudioOutputCB.Location = New System.Drawing.Point(90, 110)
        Me.AudioOutputCB.Name = "AudioOutputCB"
        Me.AudioOutputCB.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.AudioOutputCB.Size = New System.Drawing.Size(210, 22)
        Me.AudioOutputCB.TabIndex = 9
        '
        '_cmdCreateAnAudioBook_3
        '
        Me._cmdCreateAnAudioBook_3.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me._cmdCreateAnAudioBook_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdCreateAnAudioBook_3.Enabled = False
        Me._cmdCreateAnAudioBook_3.FlatAppearance.BorderColor = System.Drawing.SystemColors.InactiveCaptionText
        Me._cmdCreateAnAudioBook_3.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._cmdCreateAnAudioBook_3.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.InactiveCaption
        Me._cmdCreateAnAudioBook_3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdCreateAnAudioBook_3.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me._cmdCreateAnAudioBook_3.Location = New System.Drawing.Point(514, 201)
        Me._cmdCreateAnAudioBook_3.Name = "_cmdCreateAnAudioBook_3"
        Me._cmdCreateAnAudioBook_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdCreateAnAudioBook_3.Size = New System.Drawing.Size(65, 33)
        Me._cmdCreateAnAudioBook_3.TabIndex = 8
        Me._cmdCreateAnAudioBook_3.Text = "Cancel"
        Me._cmdCreateAnAudioBook_3.UseVisualStyleBackColor = False
        '
        '_cmdCreateAnAudioBook_2
        '
        Me._cmdCreateAnAudioBook_2.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me._cmdCreateAnAudioBook_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdCreateAnAudioBook_2.Enabled = False
        Me._cmdCreateAnAudioBook_2.FlatAppearance.BorderColor = System.Drawing.SystemColors.InactiveCaptionText
        Me._cmdCreateAnAudioBook_2.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._cmdCreateAnAudioBook_2.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.InactiveCaption
        Me._cmdCreateAnAudioBook_2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdCreateAnAudioBook_2.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me._cmdCreateAnAudioBook_2.Location = New System.Drawing.Point(443, 201)
        Me._cmdCreateAnAudioBook_2.Name = "_cmdCreateAnAudioBook_2"
        Me._cmdCreateAnAudioBook_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdCreateAnAudioBook_2.Size = New System.Drawing.Size(65, 33)
        Me._cmdCreateAnAudioBook_2.TabIndex = 7
        Me._cmdCreateAnAudioBook_2.Text = "Okay"
        Me._cmdCreateAnAudioBook_2.UseVisualStyleBackColor = False
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.Label6.Location = New System.Drawing.Point(333, 48)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(193, 17)
        Me.Label6.TabIndex = 25
        Me.Label6.Text = "Text to speak when testing"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.Label2.Location = New System.Drawing.Point(24, 60)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(60, 17)
        Me.Label2.TabIndex = 16
        Me.Label2.Text = "Voice"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.Label3.Location = New System.Drawing.Point(24, 140)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(60, 17)
        Me.Label3.TabIndex = 15
        Me.Label3.Text = "Rate"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.Label4.Location = New System.Drawing.Point(24, 177)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(60, 17)
        Me.Label4.TabIndex = 14
        Me.Label4.Text = "Volume"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.Label5.Location = New System.Drawing.Point(24, 84)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(60, 17)
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "Format"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.Label1.Location = New System.Drawing.Point(24, 108)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(60, 25)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "Audio Output"
        '
        'VoiceVolumeSldr
        '
        Me.VoiceVolumeSldr.LargeChange = 10
        Me.VoiceVolumeSldr.Location = New System.Drawing.Point(87, 173)
        Me.VoiceVolumeSldr.Maximum = 100
        Me.VoiceVolumeSldr.Name = "VoiceVolumeSldr"
        Me.VoiceVolumeSldr.Size = New System.Drawing.Size(213, 45)
        Me.VoiceVolumeSldr.TabIndex = 29
        '
        'VoiceRateSldr
        '
        Me.VoiceRateSldr.Location = New System.Drawing.Point(87, 133)
        Me.VoiceRateSldr.Minimum = -10
        Me.VoiceRateSldr.Name = "VoiceRateSldr"
        Me.VoiceRateSldr.Size = New System.Drawing.Size(213, 45)
        Me.VoiceRateSldr.TabIndex = 28
        '
        'fraStepThree
        '
        Me.fraStepThree.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.fraStepThree.Controls.Add(Me.tbProgress)
        Me.fraStepThree.Controls.Add(Me._cmdCreateAnAudioBook_4)
        Me.fraStepThree.Controls.Add(Me.cmdFileSaveToWave)
        Me.fraStepThree.Controls.Add(Me.Label9)
        Me.fraStepThree.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraStepThree.ForeColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.fraStepThree.Location = New System.Drawing.Point(8, 8)
        Me.fraStepThree.Name = "fraStepThree"
        Me.fraStepThree.Padding = New System.Windows.Forms.Padding(0)
        Me.fraStepThree.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraStepThree.Size = New System.Drawing.Size(593, 257)
        Me.fraStepThree.TabIndex = 21
        Me.fraStepThree.TabStop = False
        Me.fraStepThree.Text = "Step 3 of 3"
        Me.fraStepThree.Visible = False
        '
        'tbProgress
        '
        Me.tbProgress.AcceptsReturn = True
        Me.tbProgress.BackColor = System.Drawing.SystemColors.Window
        Me.tbProgress.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tbProgress.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.tbProgress.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbProgress.ForeColor = System.Drawing.SystemColors.WindowText
        Me.tbProgress.Location = New System.Drawing.Point(16, 39)
        Me.tbProgress.MaxLength = 0
        Me.tbProgress.Multiline = True
        Me.tbProgress.Name = "tbProgress"
        Me.tbProgress.ReadOnly = True
        Me.tbProgress.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tbProgress.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.tbProgress.Size = New System.Drawing.Size(563, 155)
        Me.tbProgress.TabIndex = 28
        '
        '_cmdCreateAnAudioBook_4
        '
        Me._cmdCreateAnAudioBook_4.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me._cmdCreateAnAudioBook_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdCreateAnAudioBook_4.Enabled = False
        Me._cmdCreateAnAudioBook_4.FlatAppearance.BorderColor = System.Drawing.SystemColors.InactiveCaptionText
        Me._cmdCreateAnAudioBook_4.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._cmdCreateAnAudioBook_4.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.InactiveCaption
        Me._cmdCreateAnAudioBook_4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdCreateAnAudioBook_4.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me._cmdCreateAnAudioBook_4.Location = New System.Drawing.Point(515, 200)
        Me._cmdCreateAnAudioBook_4.Name = "_cmdCreateAnAudioBook_4"
        Me._cmdCreateAnAudioBook_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdCreateAnAudioBook_4.Size = New System.Drawing.Size(65, 33)
        Me._cmdCreateAnAudioBook_4.TabIndex = 27
        Me._cmdCreateAnAudioBook_4.Text = "Cancel"
        Me._cmdCreateAnAudioBook_4.UseVisualStyleBackColor = False
        '
        'cmdFileSaveToWave
        '
        Me.cmdFileSaveToWave.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.cmdFileSaveToWave.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdFileSaveToWave.Enabled = False
        Me.cmdFileSaveToWave.FlatAppearance.BorderColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.cmdFileSaveToWave.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.cmdFileSaveToWave.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.InactiveCaption
        Me.cmdFileSaveToWave.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdFileSaveToWave.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.cmdFileSaveToWave.Location = New System.Drawing.Point(443, 200)
        Me.cmdFileSaveToWave.Name = "cmdFileSaveToWave"
        Me.cmdFileSaveToWave.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdFileSaveToWave.Size = New System.Drawing.Size(65, 33)
        Me.cmdFileSaveToWave.TabIndex = 23
        Me.cmdFileSaveToWave.Text = "Okay"
        Me.cmdFileSaveToWave.UseVisualStyleBackColor = False
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font("Arial Unicode MS", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.Label9.Location = New System.Drawing.Point(40, 16)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(473, 26)
        Me.Label9.TabIndex = 29
        Me.Label9.Text = "Click the Okay button to create your audio book"
        '
        'MainTxtBox
        '
        Me.MainTxtBox.AcceptsReturn = True
        Me.MainTxtBox.BackColor = System.Drawing.SystemColors.Window
        Me.MainTxtBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.MainTxtBox.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MainTxtBox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.MainTxtBox.Location = New System.Drawing.Point(24, 320)
        Me.MainTxtBox.MaxLength = 0
        Me.MainTxtBox.Multiline = True
        Me.MainTxtBox.Name = "MainTxtBox"
        Me.MainTxtBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.MainTxtBox.Size = New System.Drawing.Size(529, 193)
        Me.MainTxtBox.TabIndex = 26
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.Text = "NotifyIcon1"
        Me.NotifyIcon1.Visible = True
        '
        'frmConvertToWave
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(616, 274)
        Me.Controls.Add(Me.fraStepOne)
        Me.Controls.Add(Me.fraStepTwo)
        Me.Controls.Add(Me.fraStepThree)
        Me.Controls.Add(Me.MainTxtBox)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(3, 21)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmConvertToWave"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Retro Reader - Create an audio book"
        Me.fraStepOne.ResumeLayout(False)
        Me.fraStepTwo.ResumeLayout(False)
        Me.fraStepTwo.PerformLayout()
        CType(Me.VoiceVolumeSldr, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VoiceRateSldr, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraStepThree.ResumeLayout(False)
        Me.fraStepThree.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenu
    Friend WithEvents NotifyIcon1 As System.Windows.Forms.NotifyIcon
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents VoiceRateSldr As System.Windows.Forms.TrackBar
    Friend WithEvents VoiceVolumeSldr As System.Windows.Forms.TrackBar
#End Region 
End Class
