Partial Public Class WebColorPicker
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Builds the picker: the 140 named colour chips in Panel1, twenty to a row in the order of
    ''' their numbers, the row of 14 primary chips under it, and on the right the chip and label
    ''' that show the chosen colour. initializeColorBy paints the chips and tags them on Load.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.lblChosenColor = New System.Windows.Forms.Label
        Me.pbSelectedColorChip = New System.Windows.Forms.PictureBox
        Me.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.PictureBox001 = NewColorChip(Me.Panel1, 0, 0, 11, 11)
        Me.PictureBox002 = NewColorChip(Me.Panel1, 12, 0, 11, 11)
        Me.PictureBox003 = NewColorChip(Me.Panel1, 24, 0, 11, 11)
        Me.PictureBox004 = NewColorChip(Me.Panel1, 36, 0, 11, 11)
        Me.PictureBox005 = NewColorChip(Me.Panel1, 48, 0, 11, 11)
        Me.PictureBox006 = NewColorChip(Me.Panel1, 60, 0, 11, 11)
        Me.PictureBox007 = NewColorChip(Me.Panel1, 72, 0, 11, 11)
        Me.PictureBox008 = NewColorChip(Me.Panel1, 84, 0, 11, 11)
        Me.PictureBox009 = NewColorChip(Me.Panel1, 96, 0, 11, 11)
        Me.PictureBox010 = NewColorChip(Me.Panel1, 108, 0, 11, 11)
        Me.PictureBox011 = NewColorChip(Me.Panel1, 120, 0, 11, 11)
        Me.PictureBox012 = NewColorChip(Me.Panel1, 132, 0, 11, 11)
        Me.PictureBox013 = NewColorChip(Me.Panel1, 144, 0, 11, 11)
        Me.PictureBox014 = NewColorChip(Me.Panel1, 156, 0, 11, 11)
        Me.PictureBox015 = NewColorChip(Me.Panel1, 168, 0, 11, 11)
        Me.PictureBox016 = NewColorChip(Me.Panel1, 180, 0, 11, 11)
        Me.PictureBox017 = NewColorChip(Me.Panel1, 192, 0, 11, 11)
        Me.PictureBox018 = NewColorChip(Me.Panel1, 204, 0, 11, 11)
        Me.PictureBox019 = NewColorChip(Me.Panel1, 216, 0, 11, 11)
        Me.PictureBox020 = NewColorChip(Me.Panel1, 228, 0, 11, 11)
        Me.PictureBox021 = NewColorChip(Me.Panel1, 0, 12, 11, 11)
        Me.PictureBox022 = NewColorChip(Me.Panel1, 12, 12, 11, 11)
        Me.PictureBox023 = NewColorChip(Me.Panel1, 24, 12, 11, 11)
        Me.PictureBox024 = NewColorChip(Me.Panel1, 36, 12, 11, 11)
        Me.PictureBox025 = NewColorChip(Me.Panel1, 48, 12, 11, 11)
        Me.PictureBox026 = NewColorChip(Me.Panel1, 60, 12, 11, 11)
        Me.PictureBox027 = NewColorChip(Me.Panel1, 72, 12, 11, 11)
        Me.PictureBox028 = NewColorChip(Me.Panel1, 84, 12, 11, 11)
        Me.PictureBox029 = NewColorChip(Me.Panel1, 96, 12, 11, 11)
        Me.PictureBox030 = NewColorChip(Me.Panel1, 108, 12, 11, 11)
        Me.PictureBox031 = NewColorChip(Me.Panel1, 120, 12, 11, 11)
        Me.PictureBox032 = NewColorChip(Me.Panel1, 132, 12, 11, 11)
        Me.PictureBox033 = NewColorChip(Me.Panel1, 144, 12, 11, 11)
        Me.PictureBox034 = NewColorChip(Me.Panel1, 156, 12, 11, 11)
        Me.PictureBox035 = NewColorChip(Me.Panel1, 168, 12, 11, 11)
        Me.PictureBox036 = NewColorChip(Me.Panel1, 180, 12, 11, 11)
        Me.PictureBox037 = NewColorChip(Me.Panel1, 192, 12, 11, 11)
        Me.PictureBox038 = NewColorChip(Me.Panel1, 204, 12, 11, 11)
        Me.PictureBox039 = NewColorChip(Me.Panel1, 216, 12, 11, 11)
        Me.PictureBox040 = NewColorChip(Me.Panel1, 228, 12, 11, 11)
        Me.PictureBox041 = NewColorChip(Me.Panel1, 0, 24, 11, 11)
        Me.PictureBox042 = NewColorChip(Me.Panel1, 12, 24, 11, 11)
        Me.PictureBox043 = NewColorChip(Me.Panel1, 24, 24, 11, 11)
        Me.PictureBox044 = NewColorChip(Me.Panel1, 36, 24, 11, 11)
        Me.PictureBox045 = NewColorChip(Me.Panel1, 48, 24, 11, 11)
        Me.PictureBox046 = NewColorChip(Me.Panel1, 60, 24, 11, 11)
        Me.PictureBox047 = NewColorChip(Me.Panel1, 72, 24, 11, 11)
        Me.PictureBox048 = NewColorChip(Me.Panel1, 84, 24, 11, 11)
        Me.PictureBox049 = NewColorChip(Me.Panel1, 96, 24, 11, 11)
        Me.PictureBox050 = NewColorChip(Me.Panel1, 108, 24, 11, 11)
        Me.PictureBox051 = NewColorChip(Me.Panel1, 120, 24, 11, 11)
        Me.PictureBox052 = NewColorChip(Me.Panel1, 132, 24, 11, 11)
        Me.PictureBox053 = NewColorChip(Me.Panel1, 144, 24, 11, 11)
        Me.PictureBox054 = NewColorChip(Me.Panel1, 156, 24, 11, 11)
        Me.PictureBox055 = NewColorChip(Me.Panel1, 168, 24, 11, 11)
        Me.PictureBox056 = NewColorChip(Me.Panel1, 180, 24, 11, 11)
        Me.PictureBox057 = NewColorChip(Me.Panel1, 192, 24, 11, 11)
        Me.PictureBox058 = NewColorChip(Me.Panel1, 204, 24, 11, 11)
        Me.PictureBox059 = NewColorChip(Me.Panel1, 216, 24, 11, 11)
        Me.PictureBox060 = NewColorChip(Me.Panel1, 228, 24, 11, 11)
        Me.PictureBox061 = NewColorChip(Me.Panel1, 0, 36, 11, 11)
        Me.PictureBox062 = NewColorChip(Me.Panel1, 12, 36, 11, 11)
        Me.PictureBox063 = NewColorChip(Me.Panel1, 24, 36, 11, 11)
        Me.PictureBox064 = NewColorChip(Me.Panel1, 36, 36, 11, 11)
        Me.PictureBox065 = NewColorChip(Me.Panel1, 48, 36, 11, 11)
        Me.PictureBox066 = NewColorChip(Me.Panel1, 60, 36, 11, 11)
        Me.PictureBox067 = NewColorChip(Me.Panel1, 72, 36, 11, 11)
        Me.PictureBox068 = NewColorChip(Me.Panel1, 84, 36, 11, 11)
        Me.PictureBox069 = NewColorChip(Me.Panel1, 96, 36, 11, 11)
        Me.PictureBox070 = NewColorChip(Me.Panel1, 108, 36, 11, 11)
        Me.PictureBox071 = NewColorChip(Me.Panel1, 120, 36, 11, 11)
        Me.PictureBox072 = NewColorChip(Me.Panel1, 132, 36, 11, 11)
        Me.PictureBox073 = NewColorChip(Me.Panel1, 144, 36, 11, 11)
        Me.PictureBox074 = NewColorChip(Me.Panel1, 156, 36, 11, 11)
        Me.PictureBox075 = NewColorChip(Me.Panel1, 168, 36, 11, 11)
        Me.PictureBox076 = NewColorChip(Me.Panel1, 180, 36, 11, 11)
        Me.PictureBox077 = NewColorChip(Me.Panel1, 192, 36, 11, 11)
        Me.PictureBox078 = NewColorChip(Me.Panel1, 204, 36, 11, 11)
        Me.PictureBox079 = NewColorChip(Me.Panel1, 216, 36, 11, 11)
        Me.PictureBox080 = NewColorChip(Me.Panel1, 228, 36, 11, 11)
        Me.PictureBox081 = NewColorChip(Me.Panel1, 0, 48, 11, 11)
        Me.PictureBox082 = NewColorChip(Me.Panel1, 12, 48, 11, 11)
        Me.PictureBox083 = NewColorChip(Me.Panel1, 24, 48, 11, 11)
        Me.PictureBox084 = NewColorChip(Me.Panel1, 36, 48, 11, 11)
        Me.PictureBox085 = NewColorChip(Me.Panel1, 48, 48, 11, 11)
        Me.PictureBox086 = NewColorChip(Me.Panel1, 60, 48, 11, 11)
        Me.PictureBox087 = NewColorChip(Me.Panel1, 72, 48, 11, 11)
        Me.PictureBox088 = NewColorChip(Me.Panel1, 84, 48, 11, 11)
        Me.PictureBox089 = NewColorChip(Me.Panel1, 96, 48, 11, 11)
        Me.PictureBox090 = NewColorChip(Me.Panel1, 108, 48, 11, 11)
        Me.PictureBox091 = NewColorChip(Me.Panel1, 120, 48, 11, 11)
        Me.PictureBox092 = NewColorChip(Me.Panel1, 132, 48, 11, 11)
        Me.PictureBox093 = NewColorChip(Me.Panel1, 144, 48, 11, 11)
        Me.PictureBox094 = NewColorChip(Me.Panel1, 156, 48, 11, 11)
        Me.PictureBox095 = NewColorChip(Me.Panel1, 168, 48, 11, 11)
        Me.PictureBox096 = NewColorChip(Me.Panel1, 180, 48, 11, 11)
        Me.PictureBox097 = NewColorChip(Me.Panel1, 192, 48, 11, 11)
        Me.PictureBox098 = NewColorChip(Me.Panel1, 204, 48, 11, 11)
        Me.PictureBox099 = NewColorChip(Me.Panel1, 216, 48, 11, 11)
        Me.PictureBox100 = NewColorChip(Me.Panel1, 228, 48, 11, 11)
        Me.PictureBox101 = NewColorChip(Me.Panel1, 0, 60, 11, 11)
        Me.PictureBox102 = NewColorChip(Me.Panel1, 12, 60, 11, 11)
        Me.PictureBox103 = NewColorChip(Me.Panel1, 24, 60, 11, 11)
        Me.PictureBox104 = NewColorChip(Me.Panel1, 36, 60, 11, 11)
        Me.PictureBox105 = NewColorChip(Me.Panel1, 48, 60, 11, 11)
        Me.PictureBox106 = NewColorChip(Me.Panel1, 60, 60, 11, 11)
        Me.PictureBox107 = NewColorChip(Me.Panel1, 72, 60, 11, 11)
        Me.PictureBox108 = NewColorChip(Me.Panel1, 84, 60, 11, 11)
        Me.PictureBox109 = NewColorChip(Me.Panel1, 96, 60, 11, 11)
        Me.PictureBox110 = NewColorChip(Me.Panel1, 108, 60, 11, 11)
        Me.PictureBox111 = NewColorChip(Me.Panel1, 120, 60, 11, 11)
        Me.PictureBox112 = NewColorChip(Me.Panel1, 132, 60, 11, 11)
        Me.PictureBox113 = NewColorChip(Me.Panel1, 144, 60, 11, 11)
        Me.PictureBox114 = NewColorChip(Me.Panel1, 156, 60, 11, 11)
        Me.PictureBox115 = NewColorChip(Me.Panel1, 168, 60, 11, 11)
        Me.PictureBox116 = NewColorChip(Me.Panel1, 180, 60, 11, 11)
        Me.PictureBox117 = NewColorChip(Me.Panel1, 192, 60, 11, 11)
        Me.PictureBox118 = NewColorChip(Me.Panel1, 204, 60, 11, 11)
        Me.PictureBox119 = NewColorChip(Me.Panel1, 216, 60, 11, 11)
        Me.PictureBox120 = NewColorChip(Me.Panel1, 228, 60, 11, 11)
        Me.PictureBox121 = NewColorChip(Me.Panel1, 0, 72, 11, 11)
        Me.PictureBox122 = NewColorChip(Me.Panel1, 12, 72, 11, 11)
        Me.PictureBox123 = NewColorChip(Me.Panel1, 24, 72, 11, 11)
        Me.PictureBox124 = NewColorChip(Me.Panel1, 36, 72, 11, 11)
        Me.PictureBox125 = NewColorChip(Me.Panel1, 48, 72, 11, 11)
        Me.PictureBox126 = NewColorChip(Me.Panel1, 60, 72, 11, 11)
        Me.PictureBox127 = NewColorChip(Me.Panel1, 72, 72, 11, 11)
        Me.PictureBox128 = NewColorChip(Me.Panel1, 84, 72, 11, 11)
        Me.PictureBox129 = NewColorChip(Me.Panel1, 96, 72, 11, 11)
        Me.PictureBox130 = NewColorChip(Me.Panel1, 108, 72, 11, 11)
        Me.PictureBox131 = NewColorChip(Me.Panel1, 120, 72, 11, 11)
        Me.PictureBox132 = NewColorChip(Me.Panel1, 132, 72, 11, 11)
        Me.PictureBox133 = NewColorChip(Me.Panel1, 144, 72, 11, 11)
        Me.PictureBox134 = NewColorChip(Me.Panel1, 156, 72, 11, 11)
        Me.PictureBox135 = NewColorChip(Me.Panel1, 168, 72, 11, 11)
        Me.PictureBox136 = NewColorChip(Me.Panel1, 180, 72, 11, 11)
        Me.PictureBox137 = NewColorChip(Me.Panel1, 192, 72, 11, 11)
        Me.PictureBox138 = NewColorChip(Me.Panel1, 204, 72, 11, 11)
        Me.PictureBox139 = NewColorChip(Me.Panel1, 216, 72, 11, 11)
        Me.PictureBox140 = NewColorChip(Me.Panel1, 228, 72, 11, 11)
        Me.pbPrimary01 = NewColorChip(Me, 4, 92, 16, 12)
        Me.pbPrimary02 = NewColorChip(Me, 21, 92, 16, 12)
        Me.pbPrimary03 = NewColorChip(Me, 38, 92, 16, 12)
        Me.pbPrimary04 = NewColorChip(Me, 55, 92, 16, 12)
        Me.pbPrimary05 = NewColorChip(Me, 72, 92, 16, 12)
        Me.pbPrimary06 = NewColorChip(Me, 89, 92, 16, 12)
        Me.pbPrimary07 = NewColorChip(Me, 106, 92, 16, 12)
        Me.pbPrimary08 = NewColorChip(Me, 123, 92, 16, 12)
        Me.pbPrimary09 = NewColorChip(Me, 140, 92, 16, 12)
        Me.pbPrimary10 = NewColorChip(Me, 157, 92, 16, 12)
        Me.pbPrimary11 = NewColorChip(Me, 174, 92, 16, 12)
        Me.pbPrimary12 = NewColorChip(Me, 191, 92, 16, 12)
        Me.pbPrimary13 = NewColorChip(Me, 208, 92, 16, 12)
        Me.pbPrimary14 = NewColorChip(Me, 225, 92, 16, 12)
        '
        'Panel1
        '
        Me.Panel1.Location = New System.Drawing.Point(4, 4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(240, 84)
        Me.Panel1.TabIndex = 0
        '
        'pbSelectedColorChip
        '
        Me.pbSelectedColorChip.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbSelectedColorChip.Location = New System.Drawing.Point(258, 20)
        Me.pbSelectedColorChip.Name = "pbSelectedColorChip"
        Me.pbSelectedColorChip.Size = New System.Drawing.Size(48, 40)
        Me.pbSelectedColorChip.TabStop = False
        '
        'lblChosenColor
        '
        Me.lblChosenColor.Location = New System.Drawing.Point(256, 64)
        Me.lblChosenColor.Name = "lblChosenColor"
        Me.lblChosenColor.Size = New System.Drawing.Size(152, 30)
        Me.lblChosenColor.TabIndex = 1
        '
        'WebColorPicker
        '
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.pbSelectedColorChip)
        Me.Controls.Add(Me.lblChosenColor)
        Me.Name = "WebColorPicker"
        Me.Size = New System.Drawing.Size(412, 129)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    ''' <summary>
    ''' A chip of the given place and size on its parent; colour and Tag come from initializeColorBy.
    ''' </summary>
    Private Function NewColorChip(ByVal parent As System.Windows.Forms.Control, ByVal x As Integer, ByVal y As Integer, ByVal width As Integer, ByVal height As Integer) As System.Windows.Forms.PictureBox
        Dim chip As New System.Windows.Forms.PictureBox
        chip.Cursor = System.Windows.Forms.Cursors.Hand
        chip.Location = New System.Drawing.Point(x, y)
        chip.Size = New System.Drawing.Size(width, height)
        chip.TabStop = False
        parent.Controls.Add(chip)
        Return chip
    End Function

End Class
