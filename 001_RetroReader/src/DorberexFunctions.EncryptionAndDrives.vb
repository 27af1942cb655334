' Holds helpers for a reader program that keeps its data in Jet databases through ADO: a MIN or
' MAX query that returns one number, teardown of the shared recordsets and connections, compacting
' and optional encryption of the library file, closing forms, opening a URL, two string scrubbers,
' and hard-drive free-space listing. EncryptDb calls FlushTwice first, so no shared connection
' still holds the file while it is rebuilt and swapped in. GetDisk fills the shared
' FreeSpaceAvailable array. It uses APIExists to choose between GetDiskFreeSpaceEx, whose split
' results ULarge2Dec recombines, and the older cluster-based GetDiskFreeSpace. Errors are handled
' with On Error, so failures show up as return values rather than exceptions.
Imports ADODB
Imports System.IO

Partial Module DorberexFunctions

#Region " Functions: Encrypt, GetDiskFree, Monkey, WEB, Drives "

    ''' <summary>
    ''' APIExists uses LoadLibrary, GetProcAddress and FreeLibrary to probe for an export at run
    ''' time before the program calls it.
    ''' </summary>
    Public Declare Function FreeLibrary Lib "kernel32" (ByVal hLibModule As Integer) As Integer
    Public Declare Function GetProcAddress Lib "kernel32" (ByVal hModule As Integer, ByVal lpProcName As String) As Integer
    Public Declare Function LoadLibrary Lib "kernel32" Alias "LoadLibraryA" (ByVal lpLibFileName As String) As Integer
    ''' <summary>
    ''' Fills lpBuffer with root paths such as "C:\" separated by NUL characters; the A alias
    ''' marshals the String as ANSI.
    ''' </summary>
    Public Declare Function GetLogicalDriveStrings Lib "kernel32" Alias "GetLogicalDriveStringsA" (ByVal nBufferLength As Integer, ByVal lpBuffer As String) As Integer
    Public Declare Function GetDiskFreeSpace Lib "kernel32" Alias "GetDiskFreeSpaceA" _
        (ByVal lpRootPathName As String, _
         ByRef lpSectorsPerCluster As Integer, _
         ByRef lpBytesPerSector As Integer, _
         ByRef lpNumberOfFreeClusters As Integer, _
         ByRef lpTotalNumberOfClusters As Integer) As Integer
    ''' <summary>
    ''' The 64-bit byte counts come back as LARGE_INTEGER halves, LowPart and HighPart, which
    ''' ULarge2Dec joins into one Decimal.
    ''' </summary>
    Public Declare Function GetDiskFreeSpaceEx Lib "kernel32" Alias "GetDiskFreeSpaceExA" (ByVal lpRootPathName As String, ByRef lpFreeBytesAvailableToCaller As LARGE_INTEGER, ByRef lpTotalNumberOfBytes As LARGE_INTEGER, ByRef lpTotalNumberOfFreeBytes As LARGE_INTEGER) As Integer
    ''' <summary>
    ''' Returns a numeric drive-type code; GetDisk acts only on 3, the code for fixed disks.
    ''' </summary>
    Public Declare Function GetDriveType Lib "kernel32" Alias "GetDriveTypeA" (ByVal nDrive As String) As Integer

    ''' <summary>
    ''' Builds SELECT MIN or SELECT MAX by splicing the field and table names into the SQL text; any
    ''' sMinMax other than exactly "TheMin" gives MAX. It returns 0 when the aggregate is Null, for
    ''' example on an empty table, and -1 after showing a message box for any error.
    ''' </summary>
    Function GetMinMax(ByRef sFieldName As String, ByRef sTable As String, ByRef sConnectString As String, ByRef sMinMax As String) As Integer
        On Error GoTo ErrorHandler
        Dim iTheMin As Integer = 0
        Dim sTheSql As String
        If sMinMax = "TheMin" Then
            sTheSql = "SELECT MIN(" & sFieldName & ") FROM " & sTable
        Else
            sTheSql = "SELECT MAX(" & sFieldName & ") FROM " & sTable
        End If
        Dim rsTempMinMax As New ADODB.Recordset
        rsTempMinMax.Open(sTheSql, sConnectString, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        If Not IsDBNull(rsTempMinMax.Fields(0).Value) Then
            ' The late conversion to Integer rounds a fractional aggregate, and a value outside
            ' Integer range raises an error that jumps to ErrorHandler.
            iTheMin = rsTempMinMax.Fields(0).Value
        Else
            iTheMin = 0
        End If
        rsTempMinMax.Close()
        ' Detaching the connection, dropping the reference and forcing a collection lets the COM
        ' recordset and its implicit connection be released now, not at some later collection.
        rsTempMinMax.ActiveConnection = Nothing
        GC.Collect()
        rsTempMinMax = Nothing
        GC.Collect()
        Return iTheMin
ErrorHandler:
        MsgBox(Err.Number & " - " & Err.Description)
        If rsTempMinMax.State = ADODB.ObjectStateEnum.adStateOpen Then
            rsTempMinMax.Close()
        End If
        rsTempMinMax = Nothing
        GC.Collect()
        Return -1
    End Function

    ''' <summary>
    ''' Releases every shared ADO recordset and connection. Each recordset is closed before the
    ''' connection listed after it, for example rsDorberexLibrary before cnDorberexLibrary. Each
    ''' reference is then set to Nothing and a collection is forced, so the COM objects, and with
    ''' them the database file, are let go at once. A reference that is already Nothing is skipped,
    ''' so a second call does nothing.
    ''' </summary>
    Sub FlushTwice()
        'clear references to global db objects
        MyWord = Nothing
        GC.Collect()

        If rsChapters IsNot Nothing Then
            ' State is a bit mask that can combine open with executing or fetching, so the open
            ' bit is tested with And rather than with equality.
            If (rsChapters.State And ADODB.ObjectStateEnum.adStateOpen) Then
                rsChapters.Close()
            End If
            rsChapters = Nothing
            GC.Collect()
        End If

        If rsLocationOfText IsNot Nothing Then
            If (rsLocationOfText.State And ADODB.ObjectStateEnum.adStateOpen) Then
                rsLocationOfText.Close()
            End If
            rsLocationOfText = Nothing
            GC.Collect()
        End If

        If rsDorberexBook IsNot Nothing Then
            If (rsDorberexBook.State And ADODB.ObjectStateEnum.adStateOpen) Then
                rsDorberexBook.Close()
            End If
            rsDorberexBook = Nothing
            GC.Collect()
        End If

        If rsDorberexLibrary IsNot Nothing Then
            If (rsDorberexLibrary.State And ADODB.ObjectStateEnum.adStateOpen) Then
                rsDorberexLibrary.Close()
            End If
            rsDorberexLibrary = Nothing
            GC.Collect()
        End If

        If cnDorberexLibrary IsNot Nothing Then
            If (cnDorberexLibrary.State And ADODB.ObjectStateEnum.adStateOpen) Then
                cnDorberexLibrary.Close()
            End If
            cnDorberexLibrary = Nothing
            GC.Collect()
        End If

        If rsDorberexCategories IsNot Nothing Then
            If (rsDorberexCategories.State And ADODB.ObjectStateEnum.adStateOpen) Then
                rsDorberexCategories.Close()
            End If
            rsDorberexCategories = Nothing
            GC.Collect()
        End If

        If cnDorberexCategories IsNot Nothing Then
            If (cnDorberexCategories.State And ADODB.ObjectStateEnum.adStateOpen) Then
                cnDorberexCategories.Close()
            End If
            cnDorberexCategories = Nothing
            GC.Collect()
        End If

        If rsResultSet IsNot Nothing Then
            If (rsResultSet.State And ADODB.ObjectStateEnum.adStateOpen) Then
                rsResultSet.Close()
            End If
            rsResultSet = Nothing
            GC.Collect()
        End If

        If cnResultSetConnection IsNot Nothing Then
            If (cnResultSetConnection.State And ADODB.ObjectStateEnum.adStateOpen) Then
                cnResultSetConnection.Close()
            End If
            cnResultSetConnection = Nothing
            GC.Collect()
        End If

        If rsLines IsNot Nothing Then
            If (rsLines.State And ADODB.ObjectStateEnum.adStateOpen) Then
                rsLines.Close()
            End If
            rsLines = Nothing
            GC.Collect()
        End If

        If cnLines IsNot Nothing Then
            If (cnLines.State And ADODB.ObjectStateEnum.adStateOpen) Then
                cnLines.Close()
            End If
            cnLines = Nothing
            GC.Collect()
        End If

        If rsGutenbergCatalog IsNot Nothing Then
            If (rsGutenbergCatalog.State And ADODB.ObjectStateEnum.adStateOpen) Then
                rsGutenbergCatalog.Close()
            End If
            rsGutenbergCatalog = Nothing
            GC.Collect()
        End If
        If cnGutenbergCatalog IsNot Nothing Then
            If (cnGutenbergCatalog.State And ADODB.ObjectStateEnum.adStateOpen) Then
                cnGutenbergCatalog.Close()
            End If
            cnGutenbergCatalog = Nothing
            GC.Collect()
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds strSourceDB into strDestDB with JRO CompactDatabase, using the same password on
    ''' both sides and setting the Encrypt Database flag from blnEncrypt. It then deletes the source
    ''' and renames the rebuilt copy to the source path, so callers keep using the same path. It
    ''' returns True after a confirmation message, or False with no message when any step raises an
    ''' error.
    ''' </summary>
    Public Function EncryptDb(ByRef strSourceDB As String, ByRef strDestDB As String, ByRef strPassedWord As String, ByRef blnEncrypt As Boolean) As Boolean
        On Error GoTo ErrhHandler
        ' Compacting needs the file free of open handles, so every shared connection is released
        ' first.
        FlushTwice()
        Dim jroDB As JRO.JetEngine
        Dim strSourceCon As String
        Dim strDestCon As String

        strSourceCon = "Data Source=" & strSourceDB & ";" & _
        "Jet OLEDB:Database Password = " & strPassedWord

        If blnEncrypt = False Then
            strDestCon = "Data Source=" & strDestDB & ";" & _
           "Jet OLEDB:Database Password = " & strPassedWord & ";" & _
           "Jet OLEDB:Encrypt Database=False"
        Else
            strDestCon = "Data Source=" & strDestDB & ";" & _
            "Jet OLEDB:Database Password = " & strPassedWord & ";" & _
            "Jet OLEDB:Encrypt Database=True"
        End If

        jroDB = New JRO.JetEngine

        Call jroDB.CompactDatabase(strSourceCon, strDestCon)

        ' Lets queued window messages run before the file swap.
        System.Windows.Forms.Application.DoEvents()

        ' The original must be deleted before the move, because File.Move fails when the target
        ' name still exists.
        Kill(strSourceDB)

        File.Move(strDestDB, strSourceDB)

        jroDB = Nothing
        GC.Collect()
        EncryptDb = True

        If blnEncrypt = True Then
            MsgBox("Your library has been encrypted, compacted and repaired")
        Else
            MsgBox("Your library has been compacted and repaired")
        End If

        Exit Function
ErrhHandler:
        Err.Clear()
        EncryptDb = False
        jroDB = Nothing
        GC.Collect()
        Exit Function
    End Function


    ''' <summary>
    ''' Closes every open form whose Name differs from sFormName. OpenForms is copied into an
    ''' ArrayList first, because closing a form removes it from OpenForms, and enumerating a
    ''' collection while it changes raises an error. On Error Resume Next makes a form that fails to
    ''' close be skipped instead of ending the loop.
    ''' </summary>
    Function UnloadAllForms(ByRef sFormName As String) As Boolean
        On Error Resume Next
        Dim TheForm As Form
        For Each TheForm In New System.Collections.ArrayList(My.Application.OpenForms)
            If TheForm.Name <> sFormName Then
                TheForm.Close()
                TheForm = Nothing
                GC.Collect()
                System.Windows.Forms.Application.DoEvents()
            End If

        Next TheForm
    End Function

    ''' <summary>
    ''' Process.Start passes the string to the shell, which opens a mailto: or web address with the
    ''' handler registered for it.
    ''' </summary>
    Function WebEmailOpen(ByRef UrlMailto As String) As Boolean
        Process.Start(UrlMailto)
    End Function

    ''' <summary>
    ''' Cleans text in a fixed order: trim, squeeze spaces, normalise line breaks, then replace
    ''' either the given characters or a fixed set of punctuation, then handle line breaks and quote
    ''' for SQL. Nothing and "" both return "".
    ''' </summary>
    Public Function replaceThese(ByVal inputString As String, ByVal charstoreplace() As Char, Optional ByVal replacementstr As String = "", Optional ByVal mytrim As Boolean = True, Optional ByVal maxspacelength As Short = 2, Optional ByVal killorreplacelinebreaks As Boolean = True, Optional ByVal linebreakreplacestring As String = " ", Optional ByVal theworks As Boolean = False) As String
        'Inputs - InputString(Nothing or "")
        '       - characters to be replaced are contained in a char array
        '       - replacement string - what to replace the characters with - defaults to ""
        '       - maxspacelength - ability to handle 2,1,0 spaces strung together (appear together in a result)
        'Output -InputString cleaned

        Dim myString As String
        Dim i, j As Integer
        Dim resultString As String = ""

        myString = ""

        If inputString Is Nothing Then Return ""
        If inputString = "" Then Return ""

        j = 0
        i = 0
        myString = inputString

        If mytrim Then myString = Trim(myString) 'gets rid of whitespace at beginning and end of string

        If maxspacelength < 2 Then
            If maxspacelength = 1 Then
                ' Each pass replaces pairs from left to right, so two passes shrink a run of 4
                ' spaces to 1, but a run of 5 becomes 3 and then 2.
                myString = myString.Replace("  ", " ")
                myString = myString.Replace("  ", " ")
            ElseIf maxspacelength = 0 Then
                myString = myString.Replace(" ", "")
            End If
        End If

        ' CRLF and lone CR become LF, and every LF then becomes Environment.NewLine, so all three
        ' line-end styles count as the same break.
        myString = myString.Replace(Constants.vbCrLf, Constants.vbLf).Replace(Constants.vbCr, Constants.vbLf) ' replaces cr with a line break
        myString = myString.Replace(Constants.vbLf, Environment.NewLine) ' replaces lf with a line break

        ' One pass joins doubled breaks, so three breaks in a row become two.
        myString = myString.Replace(Environment.NewLine & Environment.NewLine, Environment.NewLine)

        If Not theworks Then

            ' Only this branch reads charstoreplace, and it reads its Length, so the array must
            ' not be Nothing when theworks is False. Each listed character is replaced by
            ' replacementstr and every other character is copied, one at a time.
            If charstoreplace.Length > 0 Then
                For i = 0 To myString.Length - 1
                    If Array.IndexOf(charstoreplace, myString.Chars(i)) <> -1 Then
                        resultString += replacementstr
                    Else
                        resultString += myString.Chars(i).ToString
                    End If
                Next
                myString = resultString
            End If
        Else

            'takes out all characters that will screw up a sql insert
            myString = Replace(myString, ";", " ")
            ' With theworks set, charstoreplace and replacementstr are ignored and each listed
            ' punctuation mark becomes a space.
            myString = Replace(myString, ".", " ")
            myString = Replace(myString, ",", " ")
            myString = Replace(myString, "?", " ")
            myString = Replace(myString, "<", " ")
            myString = Replace(myString, ">", " ")
            myString = Replace(myString, "@", " ")
            myString = Replace(myString, "[", " ")
            myString = Replace(myString, "]", " ")
            myString = Replace(myString, "{", " ")
            myString = Replace(myString, "}", " ")
            myString = Replace(myString, "~", " ")
            myString = Replace(myString, "=", " ")
            myString = Replace(myString, "`", " ")
            myString = Replace(myString, "+", " ")
            myString = Replace(myString, "-", " ")
            myString = Replace(myString, "^", " ")
            myString = Replace(myString, "!", " ")
            myString = Replace(myString, "|", " ")
            myString = Replace(myString, "/", " ")
            myString = Replace(myString, "\", " ")
            myString = Replace(myString, "(", " ")
            myString = Replace(myString, ")", " ")
            myString = Replace(myString, ":", " ")
            myString = Replace(myString, "*", " ")
            myString = Replace(myString, "%", " ")
            myString = Replace(myString, "$", " ")
            myString = Replace(myString, "#", " ")

            ' Spaces are squeezed again here because the punctuation just replaced can create new
            ' runs of spaces.
            If maxspacelength < 2 Then
                If maxspacelength = 1 Then
                    myString = myString.Replace("  ", " ")
                    myString = myString.Replace("  ", " ")
                ElseIf maxspacelength = 0 Then
                    myString = myString.Replace(" ", "")
                End If
            End If
        End If ' (Not theworks)

        ' Either branch replaces each remaining line break with linebreakreplacestring, a space by
        ' default.
        If killorreplacelinebreaks Then
            If linebreakreplacestring <> " " Then
                myString = myString.Replace(Environment.NewLine, linebreakreplacestring)
            Else
                myString = myString.Replace(Environment.NewLine, linebreakreplacestring)
            End If
        End If

        ' The apostrophe steps first undo existing doubling and then double every quote, so text
        ' that was already escaped is not escaped twice. For example, "O''Brien" becomes "O'Brien"
        ' and then "O''Brien" again, ready for a single-quoted SQL literal.
        myString = Replace(myString, "&", "and")
        myString = Replace(myString, "'' '", "'")
        myString = Replace(myString, "''", "'")
        myString = Replace(myString, "'", "''")

        Return myString

    End Function

    ''' <summary>
    ''' Strips symbols to make a token. blnStrict decides whether commas, "#", ":", ";", "." and "?"
    ''' are removed; the other listed symbols always are. Apostrophes are doubled as in
    ''' replaceThese. Example with both flags True: " Tom's (Tale)  v1.0 " loses its outer spaces,
    ''' its "." and its parentheses, gets a doubled quote, has its double space squeezed once, and
    ''' has spaces turned into underscores, giving "Tom''s_Tale_v10".
    ''' </summary>
    Function MonkeyCull(ByRef strFromMonkey As String, ByRef blnKillSpaces As Boolean, Optional ByRef blnStrict As Boolean = True) As String

        Dim strDestination As String = ""

        strDestination = Trim(strFromMonkey)

        If blnStrict Then
            strDestination = Replace(strDestination, ",", "")
        End If
        strDestination = Replace(strDestination, "*", "")
        strDestination = Replace(strDestination, "%", "")
        strDestination = Replace(strDestination, "$", "")
        If blnStrict Then
            strDestination = Replace(strDestination, "#", "")
        End If
        strDestination = Replace(strDestination, "'' '", "'")
        strDestination = Replace(strDestination, "''", "'")
        strDestination = Replace(strDestination, "'", "''")
        strDestination = Replace(strDestination, "(", "")
        strDestination = Replace(strDestination, ")", "")
        If blnStrict Then
            strDestination = Replace(strDestination, ":", "")
        End If
        strDestination = Replace(strDestination, "&", "and")
        If blnStrict Then
            strDestination = Replace(strDestination, ";", "")
        End If
        If blnStrict Then
            strDestination = Replace(strDestination, ".", "")
        End If
        If blnStrict Then
            strDestination = Replace(strDestination, ",", "")
        End If
        strDestination = Replace(strDestination, "<", "")
        strDestination = Replace(strDestination, ">", "")
        If blnStrict Then
            strDestination = Replace(strDestination, "?", "")
        End If
        strDestination = Replace(strDestination, "@", "")
        strDestination = Replace(strDestination, "[", "")
        strDestination = Replace(strDestination, "]", "")
        strDestination = Replace(strDestination, "{", "")
        strDestination = Replace(strDestination, "}", "")
        strDestination = Replace(strDestination, "=", "")
        strDestination = Replace(strDestination, "+", "")
        strDestination = Replace(strDestination, "-", "")
        strDestination = Replace(strDestination, "^", "")
        strDestination = Replace(strDestination, "|", "")
        strDestination = Replace(strDestination, "/", "")
        strDestination = Replace(strDestination, "\", "")
        ' Chr(34) is the double-quote character.
        strDestination = Replace(strDestination, Chr(34), "")
        strDestination = Replace(strDestination, vbTab, " ")
        ' A single pass, so a run of three spaces still leaves two.
        strDestination = Replace(strDestination, "  ", " ")
        If blnKillSpaces Then
            strDestination = Replace(strDestination, " ", "_")
        End If
        MonkeyCull = Trim(strDestination)

    End Function

    ''' <summary>
    ''' Each 32-bit half arrives as a signed Integer; a negative half has its top bit set, and
    ''' adding 2^32 recovers the unsigned value. The result is low + high × 2^32 as a boxed Decimal.
    ''' Example: LowPart -1 gives 4294967295, HighPart 1 gives 4294967296, and the total is
    ''' 8589934591.
    ''' </summary>
    Function ULarge2Dec(ByRef li As LARGE_INTEGER) As Object
        Dim ldec3 As Object = Decimal.Zero
        Dim ldec4 As Object = Decimal.Zero

        If li.LowPart < 0 Then
            ldec3 = Decimal.Add(4294967296, CType(li.LowPart, Decimal))
        Else
            ldec3 = CType(li.LowPart, Decimal)
        End If

        If li.HighPart < 0 Then
            ldec4 = Decimal.Add(4294967296, CType(li.HighPart, Decimal))
        Else
            ldec4 = CType(li.HighPart, Decimal)
        End If

        ULarge2Dec = ldec3 + ldec4 * 4294967296D
    End Function

    ''' <summary>
    ''' Lists the logical drives and appends one FreeSpaceAvailable entry per fixed disk. ReDim
    ''' Preserve to NbLecteur while filling index NbLecteur - 1 leaves one spare slot at the end, so
    ''' two disks give bounds 0 to 2 with entries 0 and 1 filled. A type-3 drive gets its entry and
    ''' letter before the readiness check. Free bytes are stored only on the GetDiskFreeSpaceEx path
    ''' and on the DriveInfo path.
    ''' </summary>
    Sub GetDisk()
        Dim SectInCluster As Integer
        Dim BytesInSector As Integer
        Dim Retour As Integer
        Dim Erreur As Boolean
        Dim FC As Integer
        Dim TC As Integer
        Dim DriveType As Integer
        Dim i As Integer
        Dim NbLecteur As Short
        Dim MonLecteur As String
        Dim TailleTotale As Object = Decimal.Zero
        Dim TailleLibre As Object = Decimal.Zero
        Dim d2 As Decimal = Decimal.Zero
        Dim d1 As Decimal = Decimal.Zero
        Dim fsObj As IWshRuntimeLibrary.FileSystemObject
        Dim drv As IWshRuntimeLibrary.Drive

        Dim lpFreeBytesAvailableToCaller As LARGE_INTEGER
        Dim lpTotalNumberOfBytes As LARGE_INTEGER
        Dim lpTotalNumberOfFreeBytes As LARGE_INTEGER

        fsObj = New IWshRuntimeLibrary.FileSystemObject

        ' A 4000-character space-filled buffer receives the NUL-separated list. Trim then removes
        ' the unused padding, and the Split below turns the terminators into empty elements, which
        ' the Len check skips.
        MonLecteur = New String(CType(" ", Char), 4000)
        On Error Resume Next
        'Récupère la liste des lecteurs logiques
        GetLogicalDriveStrings(Len(MonLecteur), MonLecteur)
        ' Where kernel32 is not there (Mono), the fixed, ready drives come from DriveInfo instead.
        If Err.Number <> 0 Then
            ' NbLecteur starts at 0 on this path as well, so the array layout matches the kernel32
            ' path.
            For Each dInfo As DriveInfo In DriveInfo.GetDrives()
                If dInfo.DriveType = System.IO.DriveType.Fixed AndAlso dInfo.IsReady Then
                    NbLecteur = NbLecteur + 1
                    ReDim Preserve FreeSpaceAvailable(NbLecteur)
                    FreeSpaceAvailable(NbLecteur - 1).HD_M_DriveLetter = Left(dInfo.Name, 1)
                    FreeSpaceAvailable(NbLecteur - 1).HD_M_FreeSpaceInBytes = dInfo.AvailableFreeSpace
                End If
            Next
            Exit Sub
        End If
        MonLecteur = Trim(MonLecteur)
        Dim arDrivesArr() As String
        arDrivesArr = Split(MonLecteur, Chr(0))
        Erreur = True
        NbLecteur = 0
        ' Pour chaque lecteur, si c'est un disque dur (3) alors
        ' on récupère l'espace disque
        For i = 0 To UBound(arDrivesArr)
            If Len(arDrivesArr(i)) > 0 Then
                ' Codes used by the Select: 2 removable, 3 fixed, 4 remote, 5 CD or DVD, 6 RAM
                ' disk. Only 3 does any work.
                DriveType = GetDriveType(arDrivesArr(i))
                Select Case DriveType
                    Case 2  ' floppy --> nix

                    Case 3 ' Hard drive

                        NbLecteur = NbLecteur + 1
                        ReDim Preserve FreeSpaceAvailable(NbLecteur)
                        FreeSpaceAvailable(NbLecteur - 1).HD_M_DriveLetter = Left(arDrivesArr(i), 1)
                        ' FileSystemObject's IsReady keeps the size calls away from a disk that is
                        ' not mounted or not available.
                        drv = fsObj.GetDrive(arDrivesArr(i))

                        If drv.IsReady Then
                            ' Uses the 64-bit call when kernel32 exports it and the cluster-based
                            ' call otherwise.
                            If APIExists("kernel32.dll", "GetDiskFreeSpaceExA") Then
                                Retour = GetDiskFreeSpaceEx(arDrivesArr(i), lpFreeBytesAvailableToCaller, lpTotalNumberOfBytes, lpTotalNumberOfFreeBytes)
                                d2 = ULarge2Dec(lpTotalNumberOfBytes)
                                MonLecteur = DispBytes(d2)
                                TailleTotale = TailleTotale + d2
                                d2 = ULarge2Dec(lpTotalNumberOfFreeBytes)
                                MonLecteur = DispBytes(d2)
                                TailleLibre = TailleLibre + d2
                                ' TailleLibre is a running total across the drives seen so far, so
                                ' each drive's entry takes its own free bytes from d2.
                                FreeSpaceAvailable(NbLecteur - 1).HD_M_FreeSpaceInBytes = d2
                                GetDiskFreeSpace(arDrivesArr(i), _
                                                 SectInCluster, _
                                                 BytesInSector, _
                                                 FC, _
                                                 TC)
                            Else
                                'Avant Win98, utilise & fonctions 16 bits(Détournement de bogue Win16)
                                'Attention LimitÇ à 2^32 octets = 4 Go
                                GetDiskFreeSpace(arDrivesArr(i), _
                                                 SectInCluster, _
                                                 BytesInSector, _
                                                 FC, _
                                                 TC)
                                ' CDec makes the product Decimal before the multiplication, so
                                ' cluster arithmetic cannot overflow Integer. Example: 512 bytes ×
                                ' 8 sectors is 4096 bytes per cluster, and 1,000,000 free clusters
                                ' give 4,096,000,000 bytes.
                                d1 = CDec(BytesInSector) * SectInCluster
                                d2 = d1 * TC
                                MonLecteur = DispBytes(d2)
                                TailleTotale = TailleTotale + d2
                                d2 = d1 * FC
                                MonLecteur = DispBytes(d2)
                                TailleLibre = TailleLibre + d2
                            End If


                        End If
                    Case 4 '"Can be remote, network or mapped"


                    Case 5 '"Can be a CD-ROM or DVD-ROM"


                    Case 6 '"Can be a RAM disk"


                    Case Else
                End Select
            End If
        Next
    End Sub

    ''' <summary>
    ''' Formats a byte count with grouping from the current culture and adds one binary unit chosen
    ''' by strict greater-than tests. Example: 3221225472 gives "3,221,225,472 bytes (3.00 GB)".
    ''' Exactly 2^30 falls into the MB tier as 1,024.00 MB, and 1024 or less gets no unit.
    ''' </summary>
    Function DispBytes(ByRef dec As Decimal) As String
        Dim mystring As String = FormatNumber(dec, 0) & " bytes"

        If dec > (2 ^ 30) Then  '2^30 = 1G
            mystring = mystring & _
                   " (" & FormatNumber(dec / 2 ^ 30, 2) & " GB)"
        ElseIf dec > (2 ^ 20) Then
            mystring = mystring & _
                   " (" & FormatNumber(dec / 2 ^ 20, 2) & " MB)"
        ElseIf dec > (2 ^ 10) Then
            mystring = mystring & _
                   " (" & FormatNumber(dec / 2 ^ 10, 2) & " KB)"
        End If

        DispBytes = mystring

    End Function

    ''' <summary>
    ''' Returns True only when the library loads and exports func by that exact name. Once the load
    ''' succeeds, the handle is freed on both exits, so the probe leaves no reference behind.
    ''' </summary>
    Function APIExists(ByRef lib_Renamed As String, ByRef func As String) As Boolean

        Dim libhandle As Integer

        APIExists = False

        libhandle = LoadLibrary(lib_Renamed)
        If libhandle = 0 Then
            ' LoadLibrary failed, library doesn't exist
            Exit Function
        End If

        If GetProcAddress(libhandle, func) = 0 Then
            ' GetProcAddress failed, function doesn't exist
            FreeLibrary(libhandle)
            Exit Function
        End If

        ' The API exists
        FreeLibrary(libhandle)
        APIExists = True

    End Function

#End Region


End Module
