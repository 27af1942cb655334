' Maps ARGB hexadecimal color strings to web color names, and defines an item type that pairs such
' a name with a preview PictureBox and its red, green and blue values. ProperNameFromColor
' lowercases its input and hands back any value that does not begin with "ff" unchanged. Otherwise
' it looks for an exact match in a fixed table and gives an empty string when nothing matches.
' WebColorItem keeps its values in plain properties and builds a comma-separated component string
' once, in its constructor. The lookup and the item type share no state, and neither calls the
' other.
Imports Microsoft.VisualBasic
Imports System

Partial Public Class WebColorPicker
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Returns one of three things: the input itself when its leading two digits are not "ff", a
    ''' table name when the whole lowercased string matches a Case, or an empty string when it
    ''' matches none.
    ''' </summary>
    Public Function ProperNameFromColor(ByVal mycolor As String) As String
        ' Starts empty so that an opaque value missing from the table falls through the Select and
        ' returns "" rather than Nothing.
        Dim s As String = ""
        ' Lowercasing lets "FFFF0000" and "ffff0000" reach the same Case, since every table entry
        ' is written in lowercase. A Nothing argument throws here, because ToLower is called on it
        ' directly.
        Dim lowercolor As String = mycolor.ToLower
        ' The original mycolor is returned, not lowercasedcolor, so "80FF0000" comes back as
        ' "80FF0000" with its casing kept.
        If Not lowercolor.StartsWith("ff") Then Return mycolor
        ' Each Case compares the whole string, so only eight-digit values can match. For example
        ' "ff0000" passes the prefix check above but hits no Case and yields "".
        Select Case lowercolor

            'keep alpha channel
            Case Is = "fffffafa" : s = "Snow"
            Case Is = "ffffe4e1" : s = "MistyRose"
            Case Is = "fffff5ee" : s = "Seashell"
            Case Is = "ffffebcd" : s = "BlanchedAlmond"
            Case Is = "ffffefd5" : s = "PapayaWhip"
            Case Is = "fffffaf0" : s = "FloralWhite"
            Case Is = "fffff8dc" : s = "Cornsilk"
            Case Is = "fffffacd" : s = "LemonChiffon"
            Case Is = "fffffff0" : s = "Ivory"
            Case Is = "ffffffe0" : s = "LightYellow"
            Case Is = "fff0fff0" : s = "Honeydew"
            Case Is = "fff5fffa" : s = "MintCream"
            Case Is = "fff0ffff" : s = "Azure"
            Case Is = "ffe0ffff" : s = "LightCyan"
            Case Is = "fff0f8ff" : s = "AliceBlue"
            Case Is = "fff8f8ff" : s = "GhostWhite"
            Case Is = "fffff0f5" : s = "LavenderBlush"
            Case Is = "ffffdab9" : s = "PeachPuff"
            Case Is = "ffffe4c4" : s = "Bisque"
            Case Is = "ffffdead" : s = "NavajoWhite"
            Case Is = "ffffe4b5" : s = "Moccasin"
            Case Is = "ffffc0cb" : s = "Pink"
            Case Is = "ffffb6c1" : s = "LightPink"
            Case Is = "ffffa07a" : s = "LightSalmon"
            Case Is = "ff7fffd4" : s = "Aquamarine"
            Case Is = "ffff69b4" : s = "HotPink"
            Case Is = "ffff6347" : s = "Tomato"
            Case Is = "ffff7f50" : s = "Coral"
            ' Worked case: "FFFF0000" lowercases to "ffff0000", passes the prefix check, and stops
            ' here with "Red".
            Case Is = "ffff0000" : s = "Red"
            Case Is = "ffff4500" : s = "OrangeRed"
            Case Is = "ffff8c00" : s = "DarkOrange"
            Case Is = "ffffa500" : s = "Orange"
            Case Is = "ffffd700" : s = "Gold"
            Case Is = "ffffff00" : s = "Yellow"
            Case Is = "ffadff2f" : s = "GreenYellow"
            Case Is = "ff7fff00" : s = "Chartreuse"
            Case Is = "ff00ff00" : s = "Lime"
            Case Is = "ff00ff7f" : s = "SpringGreen"
            Case Is = "ff00ffff" : s = "Cyan"
            Case Is = "ff00ffff" : s = "Aqua"
            Case Is = "ff00bfff" : s = "DeepSkyBlue"
            Case Is = "ff1e90ff" : s = "DodgerBlue"
            Case Is = "ff0000ff" : s = "Blue"
            Case Is = "ffff00ff" : s = "Magenta"
            Case Is = "ffff00ff" : s = "Fuchsia"
            Case Is = "ffff1493" : s = "DeepPink"
            Case Is = "ff7cfc00" : s = "LawnGreen"
            Case Is = "ff00fa9a" : s = "MediumSpringGreen"
            Case Is = "ff00ced1" : s = "DarkTurquoise"
            Case Is = "ff0000cd" : s = "MediumBlue"
            Case Is = "ff9400d3" : s = "DarkViolet"
            Case Is = "ff8b0000" : s = "DarkRed"
            Case Is = "ff800000" : s = "Maroon"
            Case Is = "ff808000" : s = "Olive"
            Case Is = "ff008000" : s = "Green"
            Case Is = "ff008b8b" : s = "DarkCyan"
            Case Is = "ff008080" : s = "Teal"
            Case Is = "ff00008b" : s = "DarkBlue"
            Case Is = "ff000080" : s = "Navy"
            Case Is = "ff4b0082" : s = "Indigo"
            Case Is = "ff8b008b" : s = "DarkMagenta"
            Case Is = "ff800080" : s = "Purple"
            Case Is = "ff006400" : s = "DarkGreen"
            Case Is = "fffa8072" : s = "Salmon"
            Case Is = "ff98fb98" : s = "PaleGreen"
            Case Is = "ff87cefa" : s = "LightSkyBlue"
            Case Is = "fffdf5e6" : s = "OldLace"
            Case Is = "fffafad2" : s = "LightGoldenrodYellow"
            Case Is = "fff4a460" : s = "SandyBrown"
            Case Is = "ffc71585" : s = "MediumVioletRed"
            Case Is = "ffdc143c" : s = "Crimson"
            Case Is = "ffb8860b" : s = "DarkGoldenrod"
            Case Is = "fffaebd7" : s = "AntiqueWhite"
            Case Is = "fff5deb3" : s = "Wheat"
            Case Is = "fff08080" : s = "LightCoral"
            Case Is = "fff0e68c" : s = "Khaki"
            Case Is = "ff90ee90" : s = "LightGreen"
            Case Is = "ff87ceeb" : s = "SkyBlue"
            Case Is = "ffee82ee" : s = "Violet"
            Case Is = "ffe9967a" : s = "DarkSalmon"
            Case Is = "ff6495ed" : s = "CornflowerBlue"
            Case Is = "ff7b68ee" : s = "MediumSlateBlue"
            Case Is = "ff40e0d0" : s = "Turquoise"
            Case Is = "ff4169e1" : s = "RoyalBlue"
            Case Is = "ff8a2be2" : s = "BlueViolet"
            Case Is = "ffd2691e" : s = "Chocolate"
            Case Is = "ffdaa520" : s = "Goldenrod"
            Case Is = "ff8b4513" : s = "SaddleBrown"
            Case Is = "fffaf0e6" : s = "Linen"
            Case Is = "ffe6e6fa" : s = "Lavender"
            Case Is = "ffeee8aa" : s = "PaleGoldenrod"
            Case Is = "ffafeeee" : s = "PaleTurquoise"
            Case Is = "ff9acd32" : s = "YellowGreen"
            Case Is = "ff32cd32" : s = "LimeGreen"
            Case Is = "ffb22222" : s = "FireBrick"
            Case Is = "ff20b2aa" : s = "LightSeaGreen"
            Case Is = "ff9932cc" : s = "DarkOrchid"
            Case Is = "ff6b8e23" : s = "OliveDrab"
            Case Is = "ff228b22" : s = "ForestGreen"
            Case Is = "ff191970" : s = "MidnightBlue"
            Case Is = "fff5f5dc" : s = "Beige"
            Case Is = "ffdeb887" : s = "BurlyWood"
            Case Is = "ffb0e0e6" : s = "PowderBlue"
            Case Is = "ffadd8e6" : s = "LightBlue"
            Case Is = "ff66cdaa" : s = "MediumAquamarine"
            Case Is = "ff9370db" : s = "MediumPurple"
            Case Is = "ffda70d6" : s = "Orchid"
            Case Is = "ffdb7093" : s = "PaleVioletRed"
            Case Is = "ffcd5c5c" : s = "IndianRed"
            Case Is = "ffcd853f" : s = "Peru"
            Case Is = "ff48d1cc" : s = "MediumTurquoise"
            Case Is = "ff6a5acd" : s = "SlateBlue"
            Case Is = "ffba55d3" : s = "MediumOrchid"
            Case Is = "ffa52a2a" : s = "Brown"
            Case Is = "ffa0522d" : s = "Sienna"
            Case Is = "ff2e8b57" : s = "SeaGreen"
            Case Is = "ffb0c4de" : s = "LightSteelBlue"
            Case Is = "ffdda0dd" : s = "Plum"
            Case Is = "ffd2b48c" : s = "Tan"
            Case Is = "ff3cb371" : s = "MediumSeaGreen"
            Case Is = "ff4682b4" : s = "SteelBlue"
            Case Is = "ffbdb76b" : s = "DarkKhaki"
            Case Is = "ff556b2f" : s = "DarkOliveGreen"
            Case Is = "ff483d8b" : s = "DarkSlateBlue"
            Case Is = "ffd8bfd8" : s = "Thistle"
            Case Is = "ffbc8f8f" : s = "RosyBrown"
            Case Is = "ff8fbc8f" : s = "DarkSeaGreen"
            Case Is = "ff5f9ea0" : s = "CadetBlue"
            Case Is = "ff2f4f4f" : s = "DarkSlateGray"
            Case Is = "ff778899" : s = "LightSlateGray"
            Case Is = "ff708090" : s = "SlateGray"
            ' The all-"f" value also passes the prefix check and resolves to "White".
            Case Is = "ffffffff" : s = "White"
            Case Is = "fff5f5f5" : s = "WhiteSmoke"
            Case Is = "ffdcdcdc" : s = "Gainsboro"
            Case Is = "ffd3d3d3" : s = "LightGray"
            Case Is = "ffc0c0c0" : s = "Silver"
            Case Is = "ffa9a9a9" : s = "DarkGray"
            Case Is = "ff808080" : s = "Gray"
            Case Is = "ff696969" : s = "DimGray"
            Case Is = "ff000000" : s = "Black"

        End Select
        ' s holds either the matched name or the empty string set at the start.
        Return s
    End Function

    ''' <summary>
    ''' Holds the data for one color entry: its display name, the PictureBox used as its swatch, and
    ''' its red, green and blue values as integers.
    ''' </summary>
    Public Class WebColorItem
        ''' <summary>
        ''' Arguments are stored as given, with no range check, so component values outside 0 to 255
        ''' are kept unchanged.
        ''' </summary>
        Public Sub New(ByVal webcolorname As String, ByVal colorchip As PictureBox, ByVal redcomponent As Integer, ByVal greencomponent As Integer, ByVal bluecomponent As Integer)
            Me.WebColorName = webcolorname
            Me.ColorChip = colorchip
            Me.RedComponent = redcomponent
            Me.GreenComponent = greencomponent
            Me.BlueComponent = bluecomponent
            ' Built once from the three integers, so components 255, 128 and 0 give "255,128,0".
            ' Setting RedComponent, GreenComponent or BlueComponent later does not rebuild this
            ' string.
            Me.SerializedColorComponents = redcomponent.ToString & "," & greencomponent.ToString & "," & bluecomponent.ToString
        End Sub

        ''' <summary>
        ''' Formatting the item with ToString gives its color name alone, not the components.
        ''' </summary>
        Public Overrides Function ToString() As String
            Return WebColorName
        End Function
        ''' <summary>
        ''' Keeps whatever string was last assigned, either by the constructor or through the
        ''' property setter. It is never recomputed from the component fields.
        ''' </summary>
        Private m_serializedcolorcomponents As String
        ''' <summary>
        ''' The setter accepts any string, so the value can stop matching the three component
        ''' properties if a caller assigns it directly.
        ''' </summary>
        Public Property SerializedColorComponents() As String
            Get
                Return Me.m_serializedcolorcomponents
            End Get
            Set(ByVal value As String)
                Me.m_serializedcolorcomponents = value
            End Set
        End Property

        Private m_webcolorname As String
        ''' <summary>
        ''' The name is passed in by the caller and is not checked against the lookup table above.
        ''' </summary>
        Public Property WebColorName() As String
            Get
                Return Me.m_webcolorname
            End Get
            Set(ByVal value As String)
                Me.m_webcolorname = value
            End Set
        End Property

        ''' <summary>
        ''' Holds a reference to the PictureBox passed to the constructor. The item neither creates
        ''' this control nor disposes of it.
        ''' </summary>
        Private m_colorchip As PictureBox
        Public Property ColorChip() As PictureBox
            Get
                Return Me.m_colorchip
            End Get
            Set(ByVal value As PictureBox)
                Me.m_colorchip = value
            End Set
        End Property

        ''' <summary>
        ''' Red, green and blue are stored separately from the serialized string, so a caller that
        ''' changes them and needs the string to agree must also set SerializedColorComponents.
        ''' </summary>
        Private m_redcomponent As Integer
        Public Property RedComponent() As Integer
            Get
                Return Me.m_redcomponent
            End Get
            Set(ByVal value As Integer)
                Me.m_redcomponent = value
            End Set
        End Property

        ''' <summary>
        ''' Like the red value, this is stored as given and is not limited to a byte range.
        ''' </summary>
        Private m_greencomponent As Integer
        Public Property GreenComponent() As Integer
            Get
                Return Me.m_greencomponent
            End Get
            Set(ByVal value As Integer)
                Me.m_greencomponent = value
            End Set
        End Property

        ''' <summary>
        ''' Like the other two components, this changes only its own field when set.
        ''' </summary>
        Private m_bluecomponent As Integer
        Public Property BlueComponent() As Integer
            Get
                Return Me.m_bluecomponent
            End Get
            Set(ByVal value As Integer)
                Me.m_bluecomponent = value
            End Set
        End Property


    End Class
End Class
