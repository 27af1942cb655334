' Builds a sorted list of TrueType fonts and turns a chosen font name back into a full file path.
' gatherTheFonts reads the Windows font registry key, or scans the font folder for .ttf files when
' that key is absent. It sorts the name and file pairs through FontPickerFont and publishes them
' as two "|"-joined strings. The sorted pairs stay in two private lists that match index by index.
' getFontFilenameAndPath searches those lists, so gatherTheFonts must have run first. Both methods
' build paths from FontsFolder.
Imports Microsoft.Win32

Public Class FontPicker

    ''' <summary>
    ''' UCI_KeyGuess must equal this exactly, case included, for gatherTheFonts to do anything.
    ''' </summary>
    Private m_uci_keylock As String = "8799cd34d8d71278_bon_6615ddb23"
    Private Property UCI_KeyLock() As String
        Get
            Return m_uci_keylock
        End Get
        Set(ByVal Value As String)
            m_uci_keylock = Value
        End Set
    End Property
    Private m_uci_keyguess As String = ""
    ''' <summary>
    ''' Set by the caller before gatherTheFonts; with any other value that call returns with nothing
    ''' gathered and the output properties unchanged.
    ''' </summary>
    Public Property UCI_KeyGuess() As String
        Get
            Return m_uci_keyguess
        End Get
        Set(ByVal Value As String)
            m_uci_keyguess = Value
        End Set
    End Property

    Private m_uci_fontnames As String
    ''' <summary>
    ''' Sorted display names joined by "|"; the n-th name belongs to the n-th entry of
    ''' UCI_FontFileNamesAndPaths.
    ''' </summary>
    Public Property UCI_FontNames() As String
        Get
            Return m_uci_fontnames
        End Get
        Set(ByVal Value As String)
            m_uci_fontnames = Value
        End Set
    End Property

    Private m_uci_fontfilenameswpaths As String
    ''' <summary>
    ''' File paths relative to FontsFolder, joined by "|" in the same order as UCI_FontNames.
    ''' </summary>
    Public Property UCI_FontFileNamesAndPaths() As String
        Get
            Return m_uci_fontfilenameswpaths
        End Get
        Set(ByVal Value As String)
            m_uci_fontfilenameswpaths = Value
        End Set
    End Property

    ''' <summary>
    ''' Kept in step: item i of the name list belongs to item i of the file list. Both are rebuilt
    ''' on each gatherTheFonts call and read by getFontFilenameAndPath.
    ''' </summary>
    Dim myfontnamearray As ArrayList = Nothing
    Dim myfontfilenamearray As ArrayList = Nothing
    ''' <summary>
    ''' Pairs of name and file, held only so the names can be sorted with their files attached.
    ''' </summary>
    Dim mytmparraylist As ArrayList = Nothing

    Public Sub gatherTheFonts()
        If UCI_KeyLock.Equals(UCI_KeyGuess) Then 'Security needs check

            myfontnamearray = Nothing
            System.GC.Collect()
            myfontfilenamearray = Nothing
            System.GC.Collect()
            myfontnamearray = New ArrayList()
            myfontfilenamearray = New ArrayList()
            myfontnamearray.Clear()
            myfontfilenamearray.Clear()

            mytmparraylist = Nothing
            System.GC.Collect()
            mytmparraylist = New ArrayList
            mytmparraylist.Clear()

            Dim reg As Microsoft.Win32.RegistryKey = Nothing
            ' Opened read-only; OpenSubKey gives Nothing when the key does not exist, which
            ' selects the folder scan below.
            reg = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("software\Microsoft\Windows NT\CurrentVersion\Fonts", False)


            Dim values() As String = {}
            Dim numberofvalues As Integer
            If reg Is Nothing Then
                ' Mono keeps no Windows font list: the TrueType files under the system's font
                ' folder stand in for it, each by its full name ("DejaVu Sans Bold") with its path
                ' within the folder, as the registry gives a file name within the Fonts folder.
                For Each fontfile As String In IO.Directory.GetFiles(FontsFolder, "*.ttf", IO.SearchOption.AllDirectories)
                    ' GetFullFontName returns records of four strings; item 3 of the first record
                    ' is the name text, so each file adds one name.
                    myfontnamearray.Add(iTextSharp.text.pdf.BaseFont.GetFullFontName(fontfile, iTextSharp.text.pdf.BaseFont.CP1252, Nothing)(0)(3))
                    ' Cuts off the folder and its separator, e.g.
                    ' "/usr/share/fonts/truetype/x.ttf" becomes "truetype/x.ttf", which
                    ' getFontFilenameAndPath joins back onto FontsFolder.
                    myfontfilenamearray.Add(fontfile.Substring(FontsFolder.Length + 1))
                Next
            Else
                values = reg.GetValueNames
                numberofvalues = reg.ValueCount
            End If

            Dim i As Integer
            ' On the folder-scan path numberofvalues stays 0, so this loop runs no times and never
            ' touches the Nothing key.
            For i = 0 To numberofvalues - 1
                ' Keeps only values naming a .TTF file, in any case, with no backslash, i.e. a
                ' bare file name inside the Fonts folder; full paths and other font types are
                ' skipped.
                If reg.GetValue(values(i)).ToString.ToUpper.EndsWith(".TTF") And InStr(reg.GetValue(values(i)).ToString, "\") <= 0 Then
                    ' Drops the bracketed part of the value name: for "Arial (TrueType)", InStr
                    ' finds the space at 6, Mid takes "Arial " and Trim gives "Arial".
                    If InStr(values(i), " (") > 0 Then
                        myfontnamearray.Add(Mid(values(i), 1, InStr(values(i), " (")).Trim)
                    Else
                        myfontnamearray.Add(values(i).Trim)
                    End If
                    myfontfilenamearray.Add(reg.GetValue(values(i)).ToString.Trim)
                End If
            Next
            If reg IsNot Nothing Then reg.Close()

            For i = 0 To myfontnamearray.Count - 1
                mytmparraylist.Add(New FontPickerFont(myfontnamearray.Item(i).ToString, myfontfilenamearray.Item(i).ToString))
            Next

            ' Orders by FontPickerFont.CompareTo, i.e. by name through String.CompareTo.
            mytmparraylist.Sort()

            ' The lists are refilled from the sorted pairs, so index i still matches in both
            ' afterwards.
            myfontnamearray.Clear()
            myfontfilenamearray.Clear()

            For i = 0 To mytmparraylist.Count - 1
                myfontnamearray.Add(CType(mytmparraylist.Item(i), FontPickerFont).FontName)
                myfontfilenamearray.Add(CType(mytmparraylist.Item(i), FontPickerFont).FontPath)
            Next

            'now set properties
            UCI_FontFileNamesAndPaths = Join(myfontfilenamearray.ToArray, "|")
            UCI_FontNames = Join(myfontnamearray.ToArray, "|")
        End If
    End Sub
    ''' <summary>
    ''' Finds the first entry equal to fontname, case-sensitive as ArrayList.Contains uses Equals,
    ''' and joins its relative file onto FontsFolder.
    ''' </summary>
    Public Function getFontFilenameAndPath(ByVal fontname As String) As String
        If myfontnamearray.Contains(fontname) Then
            Return IO.Path.Combine(FontsFolder, myfontfilenamearray.Item(myfontnamearray.IndexOf(fontname)).ToString)
        Else
            'fallback on arial always
            Return IO.Path.Combine(FontsFolder, "arial.ttf")
        End If
    End Function

    ''' <summary>
    ''' The Fonts folder of Windows, e.g. "C:\Windows\System32" gives "C:\WINDOWS\Fonts"; Mono has no
    ''' system directory, and there the system's font folder is taken.
    ''' </summary>
    Private ReadOnly Property FontsFolder() As String
        Get
            If System.Environment.SystemDirectory = "" Then Return "/usr/share/fonts"
            ' Uppercasing first lets "\SYSTEM32" match whatever case the system reports; only the
            ' appended "\Fonts" keeps its mixed case.
            Return System.Environment.SystemDirectory.ToString.ToUpper.Replace("\SYSTEM32", "") & "\Fonts"
        End Get
    End Property


    ''' <summary>
    ''' Name and file pair ordered only by name, for the sort in gatherTheFonts.
    ''' </summary>
    Public Class FontPickerFont
        Implements IComparable

        Dim myFontName As String
        Dim myFontPath As String

        ReadOnly Property FontName() As String
            Get
                FontName = Me.myFontName
            End Get
        End Property

        ReadOnly Property FontPath() As String
            Get
                FontPath = Me.myFontPath
            End Get
        End Property

        Public Sub New(ByVal strName As String, ByVal strPath As String)
            Me.myFontName = strName
            Me.myFontPath = strPath
        End Sub

        ''' <summary>
        ''' The other object is cast without a check, so a sorted list must hold only FontPickerFont
        ''' items; two fonts with the same name compare as 0.
        ''' </summary>
        Function CompareTo(ByVal compobj As Object) As Integer Implements System.IComparable.CompareTo
            Dim fp As FontPickerFont
            fp = CType(compobj, FontPickerFont)
            CompareTo = Me.FontName.CompareTo(fp.FontName)
        End Function
    End Class

End Class
