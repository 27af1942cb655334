' Builds the control's color table by emptying colordata and filling it with 154 WebColorItem
' entries, each pairing a color name and three numbers with one PictureBox chip. Entries 0 to 139
' go to PictureBox001 through PictureBox140. Entries 140 to 153 go to pbPrimary01 through
' pbPrimary14, a second run that repeats fourteen names already present in the first run. After
' filling, a loop paints every chip by passing the item's text to Color.FromName and stores the
' entry's list position in the chip's Tag. The list position, the chip numbering and the Tag
' therefore stay in step, and any edit to the table has to keep all three aligned.
Partial Public Class WebColorPicker
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Rebuilds the whole table on every call: because the list is cleared first, a second call
    ''' replaces the entries instead of appending another 154, and each chip's BackColor and Tag are
    ''' written again with the same values.
    ''' </summary>
    Private Sub initializeColorBy()
        ' Initialize the array
        colordata.Clear()

        ' Each index is one more than the previous and one less than its chip's number, for
        ' example index 0 with PictureBox001 and index 99 with PictureBox100. Skipping or
        ' reordering an index would break both the append behaviour and the match between list
        ' position and Tag. The three numbers in every entry lie between 0 and 255.
        colordata.Insert(0, New WebColorItem("Snow", PictureBox001, 255, 250, 250))
        colordata.Insert(1, New WebColorItem("MistyRose", PictureBox002, 255, 228, 225))
        colordata.Insert(2, New WebColorItem("Seashell", PictureBox003, 255, 245, 238))
        colordata.Insert(3, New WebColorItem("BlanchedAlmond", PictureBox004, 255, 235, 205))
        colordata.Insert(4, New WebColorItem("PapayaWhip", PictureBox005, 255, 239, 213))
        colordata.Insert(5, New WebColorItem("FloralWhite", PictureBox006, 255, 250, 240))
        colordata.Insert(6, New WebColorItem("Cornsilk", PictureBox007, 255, 248, 220))
        colordata.Insert(7, New WebColorItem("LemonChiffon", PictureBox008, 255, 250, 205))
        colordata.Insert(8, New WebColorItem("Ivory", PictureBox009, 255, 255, 240))
        colordata.Insert(9, New WebColorItem("LightYellow", PictureBox010, 255, 255, 224))
        colordata.Insert(10, New WebColorItem("Honeydew", PictureBox011, 240, 255, 240))
        colordata.Insert(11, New WebColorItem("MintCream", PictureBox012, 245, 255, 250))
        colordata.Insert(12, New WebColorItem("Azure", PictureBox013, 240, 255, 255))
        colordata.Insert(13, New WebColorItem("LightCyan", PictureBox014, 224, 255, 255))
        colordata.Insert(14, New WebColorItem("AliceBlue", PictureBox015, 240, 248, 255))
        colordata.Insert(15, New WebColorItem("GhostWhite", PictureBox016, 248, 248, 255))
        colordata.Insert(16, New WebColorItem("LavenderBlush", PictureBox017, 255, 240, 245))
        colordata.Insert(17, New WebColorItem("PeachPuff", PictureBox018, 255, 218, 185))
        colordata.Insert(18, New WebColorItem("Bisque", PictureBox019, 255, 228, 196))
        colordata.Insert(19, New WebColorItem("NavajoWhite", PictureBox020, 255, 222, 173))
        colordata.Insert(20, New WebColorItem("Moccasin", PictureBox021, 255, 228, 181))
        colordata.Insert(21, New WebColorItem("Pink", PictureBox022, 255, 192, 203))
        colordata.Insert(22, New WebColorItem("LightPink", PictureBox023, 255, 182, 193))
        colordata.Insert(23, New WebColorItem("LightSalmon", PictureBox024, 255, 160, 122))
        colordata.Insert(24, New WebColorItem("Aquamarine", PictureBox025, 127, 255, 212))
        colordata.Insert(25, New WebColorItem("HotPink", PictureBox026, 255, 105, 180))
        colordata.Insert(26, New WebColorItem("Tomato", PictureBox027, 255, 99, 71))
        colordata.Insert(27, New WebColorItem("Coral", PictureBox028, 255, 127, 80))
        colordata.Insert(28, New WebColorItem("Red", PictureBox029, 255, 0, 0))
        colordata.Insert(29, New WebColorItem("OrangeRed", PictureBox030, 255, 69, 0))
        colordata.Insert(30, New WebColorItem("DarkOrange", PictureBox031, 255, 140, 0))
        colordata.Insert(31, New WebColorItem("Orange", PictureBox032, 255, 165, 0))
        colordata.Insert(32, New WebColorItem("Gold", PictureBox033, 255, 215, 0))
        colordata.Insert(33, New WebColorItem("Yellow", PictureBox034, 255, 255, 0))
        colordata.Insert(34, New WebColorItem("GreenYellow", PictureBox035, 173, 255, 47))
        colordata.Insert(35, New WebColorItem("Chartreuse", PictureBox036, 127, 255, 0))
        colordata.Insert(36, New WebColorItem("Lime", PictureBox037, 0, 255, 0))
        colordata.Insert(37, New WebColorItem("SpringGreen", PictureBox038, 0, 255, 127))
        ' Cyan and Aqua carry identical numbers, yet they remain two entries with their own chips,
        ' tagged 38 and 39, so equal numbers do not merge entries.
        colordata.Insert(38, New WebColorItem("Cyan", PictureBox039, 0, 255, 255))
        colordata.Insert(39, New WebColorItem("Aqua", PictureBox040, 0, 255, 255))
        colordata.Insert(40, New WebColorItem("DeepSkyBlue", PictureBox041, 0, 191, 255))
        colordata.Insert(41, New WebColorItem("DodgerBlue", PictureBox042, 30, 144, 255))
        colordata.Insert(42, New WebColorItem("Blue", PictureBox043, 0, 0, 255))
        ' Magenta and Fuchsia likewise have identical numbers and stay separate, at indices 43 and
        ' 44.
        colordata.Insert(43, New WebColorItem("Magenta", PictureBox044, 255, 0, 255))
        colordata.Insert(44, New WebColorItem("Fuchsia", PictureBox045, 255, 0, 255))
        colordata.Insert(45, New WebColorItem("DeepPink", PictureBox046, 255, 20, 147))
        colordata.Insert(46, New WebColorItem("LawnGreen", PictureBox047, 124, 252, 0))
        colordata.Insert(47, New WebColorItem("MediumSpringGreen", PictureBox048, 0, 250, 154))
        colordata.Insert(48, New WebColorItem("DarkTurquoise", PictureBox049, 0, 206, 209))
        colordata.Insert(49, New WebColorItem("MediumBlue", PictureBox050, 0, 0, 205))
        colordata.Insert(50, New WebColorItem("DarkViolet", PictureBox051, 148, 0, 211))
        colordata.Insert(51, New WebColorItem("DarkRed", PictureBox052, 139, 0, 0))
        colordata.Insert(52, New WebColorItem("Maroon", PictureBox053, 128, 0, 0))
        colordata.Insert(53, New WebColorItem("Olive", PictureBox054, 128, 128, 0))
        colordata.Insert(54, New WebColorItem("Green", PictureBox055, 0, 128, 0))
        colordata.Insert(55, New WebColorItem("DarkCyan", PictureBox056, 0, 139, 139))
        colordata.Insert(56, New WebColorItem("Teal", PictureBox057, 0, 128, 128))
        colordata.Insert(57, New WebColorItem("DarkBlue", PictureBox058, 0, 0, 139))
        colordata.Insert(58, New WebColorItem("Navy", PictureBox059, 0, 0, 128))
        colordata.Insert(59, New WebColorItem("Indigo", PictureBox060, 75, 0, 130))
        colordata.Insert(60, New WebColorItem("DarkMagenta", PictureBox061, 139, 0, 139))
        colordata.Insert(61, New WebColorItem("Purple", PictureBox062, 128, 0, 128))
        colordata.Insert(62, New WebColorItem("DarkGreen", PictureBox063, 34, 139, 34))
        colordata.Insert(63, New WebColorItem("Salmon", PictureBox064, 250, 128, 114))
        colordata.Insert(64, New WebColorItem("PaleGreen", PictureBox065, 152, 251, 152))
        colordata.Insert(65, New WebColorItem("LightSkyBlue", PictureBox066, 135, 206, 250))
        colordata.Insert(66, New WebColorItem("OldLace", PictureBox067, 253, 245, 230))
        colordata.Insert(67, New WebColorItem("LightGoldenrodYellow", PictureBox068, 250, 250, 210))
        colordata.Insert(68, New WebColorItem("SandyBrown", PictureBox069, 244, 164, 96))
        colordata.Insert(69, New WebColorItem("MediumVioletRed", PictureBox070, 199, 21, 133))
        colordata.Insert(70, New WebColorItem("Crimson", PictureBox071, 220, 20, 60))
        colordata.Insert(71, New WebColorItem("DarkGoldenrod", PictureBox072, 184, 134, 11))
        colordata.Insert(72, New WebColorItem("AntiqueWhite", PictureBox073, 250, 235, 215))
        colordata.Insert(73, New WebColorItem("Wheat", PictureBox074, 245, 222, 179))
        colordata.Insert(74, New WebColorItem("LightCoral", PictureBox075, 240, 128, 128))
        colordata.Insert(75, New WebColorItem("Khaki", PictureBox076, 240, 230, 140))
        colordata.Insert(76, New WebColorItem("LightGreen", PictureBox077, 144, 238, 144))
        colordata.Insert(77, New WebColorItem("SkyBlue", PictureBox078, 135, 206, 235))
        colordata.Insert(78, New WebColorItem("Violet", PictureBox079, 238, 130, 238))
        colordata.Insert(79, New WebColorItem("DarkSalmon", PictureBox080, 233, 150, 122))
        colordata.Insert(80, New WebColorItem("CornflowerBlue", PictureBox081, 181, 149, 237))
        colordata.Insert(81, New WebColorItem("MediumSlateBlue", PictureBox082, 123, 104, 238))
        colordata.Insert(82, New WebColorItem("Turquoise", PictureBox083, 64, 224, 208))
        colordata.Insert(83, New WebColorItem("RoyalBlue", PictureBox084, 65, 105, 225))
        colordata.Insert(84, New WebColorItem("BlueViolet", PictureBox085, 138, 43, 226))
        colordata.Insert(85, New WebColorItem("Chocolate", PictureBox086, 210, 105, 30))
        colordata.Insert(86, New WebColorItem("Goldenrod", PictureBox087, 218, 165, 32))
        colordata.Insert(87, New WebColorItem("SaddleBrown", PictureBox088, 139, 69, 19))
        colordata.Insert(88, New WebColorItem("Linen", PictureBox089, 250, 240, 230))
        colordata.Insert(89, New WebColorItem("Lavender", PictureBox090, 230, 230, 250))
        colordata.Insert(90, New WebColorItem("PaleGoldenrod", PictureBox091, 238, 232, 170))
        colordata.Insert(91, New WebColorItem("PaleTurquoise", PictureBox092, 175, 238, 238))
        colordata.Insert(92, New WebColorItem("YellowGreen", PictureBox093, 154, 205, 50))
        colordata.Insert(93, New WebColorItem("LimeGreen", PictureBox094, 50, 205, 50))
        colordata.Insert(94, New WebColorItem("FireBrick", PictureBox095, 178, 34, 34))
        colordata.Insert(95, New WebColorItem("LightSeaGreen", PictureBox096, 32, 178, 170))
        colordata.Insert(96, New WebColorItem("DarkOrchid", PictureBox097, 153, 50, 204))
        colordata.Insert(97, New WebColorItem("OliveDrab", PictureBox098, 107, 142, 35))
        colordata.Insert(98, New WebColorItem("ForestGreen", PictureBox099, 0, 163, 0))
        colordata.Insert(99, New WebColorItem("MidnightBlue", PictureBox100, 25, 25, 112))
        colordata.Insert(100, New WebColorItem("Beige", PictureBox101, 245, 245, 220))
        colordata.Insert(101, New WebColorItem("BurlyWood", PictureBox102, 222, 184, 135))
        colordata.Insert(102, New WebColorItem("PowderBlue", PictureBox103, 176, 224, 230))
        colordata.Insert(103, New WebColorItem("LightBlue", PictureBox104, 173, 216, 230))
        colordata.Insert(104, New WebColorItem("MediumAquamarine", PictureBox105, 102, 205, 170))
        colordata.Insert(105, New WebColorItem("MediumPurple", PictureBox106, 147, 112, 219))
        colordata.Insert(106, New WebColorItem("Orchid", PictureBox107, 218, 112, 214))
        colordata.Insert(107, New WebColorItem("PaleVioletRed", PictureBox108, 219, 112, 147))
        colordata.Insert(108, New WebColorItem("IndianRed", PictureBox109, 205, 92, 92))
        colordata.Insert(109, New WebColorItem("Peru", PictureBox110, 205, 133, 63))
        colordata.Insert(110, New WebColorItem("MediumTurquoise", PictureBox111, 72, 209, 204))
        colordata.Insert(111, New WebColorItem("SlateBlue", PictureBox112, 106, 90, 205))
        colordata.Insert(112, New WebColorItem("MediumOrchid", PictureBox113, 186, 85, 211))
        colordata.Insert(113, New WebColorItem("Brown", PictureBox114, 165, 42, 42))
        colordata.Insert(114, New WebColorItem("Sienna", PictureBox115, 160, 82, 45))
        colordata.Insert(115, New WebColorItem("SeaGreen", PictureBox116, 46, 139, 87))
        colordata.Insert(116, New WebColorItem("LightSteelBlue", PictureBox117, 176, 196, 222))
        colordata.Insert(117, New WebColorItem("Plum", PictureBox118, 221, 160, 221))
        colordata.Insert(118, New WebColorItem("Tan", PictureBox119, 210, 180, 140))
        colordata.Insert(119, New WebColorItem("MediumSeaGreen", PictureBox120, 60, 179, 113))
        colordata.Insert(120, New WebColorItem("SteelBlue", PictureBox121, 70, 130, 180))
        colordata.Insert(121, New WebColorItem("DarkKhaki", PictureBox122, 189, 183, 107))
        colordata.Insert(122, New WebColorItem("DarkOliveGreen", PictureBox123, 85, 107, 47))
        colordata.Insert(123, New WebColorItem("DarkSlateBlue", PictureBox124, 72, 61, 139))
        colordata.Insert(124, New WebColorItem("Thistle", PictureBox125, 216, 191, 216))
        colordata.Insert(125, New WebColorItem("RosyBrown", PictureBox126, 188, 143, 143))
        colordata.Insert(126, New WebColorItem("DarkSeaGreen", PictureBox127, 143, 188, 143))
        colordata.Insert(127, New WebColorItem("CadetBlue", PictureBox128, 95, 158, 160))
        colordata.Insert(128, New WebColorItem("DarkSlateGray", PictureBox129, 47, 79, 79))
        colordata.Insert(129, New WebColorItem("LightSlateGray", PictureBox130, 119, 136, 153))
        colordata.Insert(130, New WebColorItem("SlateGray", PictureBox131, 112, 128, 144))
        colordata.Insert(131, New WebColorItem("White", PictureBox132, 255, 255, 255))
        colordata.Insert(132, New WebColorItem("WhiteSmoke", PictureBox133, 245, 245, 245))
        colordata.Insert(133, New WebColorItem("Gainsboro", PictureBox134, 220, 220, 220))
        colordata.Insert(134, New WebColorItem("LightGray", PictureBox135, 211, 211, 211))
        colordata.Insert(135, New WebColorItem("Silver", PictureBox136, 192, 192, 192))
        colordata.Insert(136, New WebColorItem("DarkGray", PictureBox137, 169, 169, 169))
        colordata.Insert(137, New WebColorItem("Gray", PictureBox138, 128, 128, 128))
        colordata.Insert(138, New WebColorItem("DimGray", PictureBox139, 105, 105, 105))
        ' Last entry of the first run: index 139 on PictureBox140, where the PictureBoxNNN chips
        ' end.
        colordata.Insert(139, New WebColorItem("Black", PictureBox140, 0, 0, 0))

        ' The second run continues the same list rather than starting a separate one, so
        ' pbPrimaryNN sits at index 139 + NN. For example, pbPrimary09 "Red" is at 148, while the
        ' first run's "Red" on PictureBox029 is at 28. A name therefore does not identify a single
        ' entry; the index does.
        colordata.Insert(140, New WebColorItem("White", pbPrimary01, 255, 255, 255))
        colordata.Insert(141, New WebColorItem("Gainsboro", pbPrimary02, 220, 220, 220))
        colordata.Insert(142, New WebColorItem("LightGray", pbPrimary03, 211, 211, 211))
        colordata.Insert(143, New WebColorItem("Silver", pbPrimary04, 192, 192, 192))
        colordata.Insert(144, New WebColorItem("DarkGray", pbPrimary05, 169, 169, 169))
        colordata.Insert(145, New WebColorItem("Gray", pbPrimary06, 128, 128, 128))
        colordata.Insert(146, New WebColorItem("DimGray", pbPrimary07, 105, 105, 105))
        ' "Black" appears here at 147 and earlier at 139, so the eight neutral entries 140 to 147
        ' repeat names from 131 to 139 on a second set of chips.
        colordata.Insert(147, New WebColorItem("Black", pbPrimary08, 0, 0, 0))
        colordata.Insert(148, New WebColorItem("Red", pbPrimary09, 255, 0, 0))
        colordata.Insert(149, New WebColorItem("Orange", pbPrimary10, 255, 165, 0))
        colordata.Insert(150, New WebColorItem("Yellow", pbPrimary11, 255, 255, 0))
        colordata.Insert(151, New WebColorItem("Lime", pbPrimary12, 0, 255, 0))
        colordata.Insert(152, New WebColorItem("Blue", pbPrimary13, 0, 0, 255))
        ' Index 153 is the final entry and must match the upper bound of the loop below.
        colordata.Insert(153, New WebColorItem("Purple", pbPrimary14, 128, 0, 128))

        ' The bound 153 is written out rather than taken from colordata.Count, so it must track
        ' the last Insert index. If an entry is added without raising the bound, the new chip
        ' stays unpainted and untagged. If the table shrinks below 154 entries while the bound
        ' stays, colordata(i) reads past the end.
        For i As Integer = 0 To 153
            ' The chip color comes from Color.FromName applied to the item's ToString text, not
            ' from the three numbers given to the constructor, so those numbers have no effect on
            ' BackColor here. A text that matches no known color name yields a Color whose
            ' components are all zero. Each CType converts a list element to WebColorItem before
            ' its members are used; an element of any other type would raise InvalidCastException.
            CType(colordata(i), WebColorItem).ColorChip.BackColor = Color.FromName(CType(colordata(i), WebColorItem).ToString())
            ' Tag receives the index as a boxed Integer, so code that holds only a chip can reach
            ' its entry through colordata(CInt(chip.Tag)). For example, pbPrimary01 gets 140 and
            ' PictureBox001 gets 0. Two chips showing the same name, such as 28 and 148 for "Red",
            ' are told apart only by this value.
            CType(colordata(i), WebColorItem).ColorChip.Tag = i
        Next
    End Sub
End Class
