Imports System.IO
Imports System.Windows.Forms
Imports ADODB

''' <summary>
''' Loads a parsed feed into a database file through ADODB. RdfToAccessPre must run first: it
''' replaces the target file with a copy of the template and writes a PGDescriptionTBL row marked
''' 'Updating'. RdfToAccessMain then reopens that file, inserts one eText row per feed item and
''' calls the creator, contributor and subject helpers for that item. It then inserts the file rows
''' and, only if nothing threw, marks the description 'Updated'. Each helper writes through the
''' shared open connection and does its lookups through the connection string it is passed.
''' </summary>
Public Class RdfToAccess
    Public Sub New()

    End Sub
    ''' <summary>
    ''' Backing value for MaxItems, starting at 0.
    ''' </summary>
    Private m_maxItems As Integer = 0
    Public Property MaxItems() As Integer
        Get
            Return Me.m_maxItems
        End Get
        Set(ByVal value As Integer)
            Me.m_maxItems = value
        End Set
    End Property

    ''' <summary>
    ''' Doubles each double quote so the value can sit inside a double-quoted SQL literal. For
    ''' example, ab"c becomes ab""c, and Nothing becomes an empty string.
    ''' </summary>
    Private Function SqlText(ByVal value As String) As String
        If value Is Nothing Then Return ""
        Return value.Replace("""", """""")
    End Function

    ''' <summary>
    ''' Cleans text in a fixed order: trim, collapse spaces, normalise line breaks, replace
    ''' characters, replace line breaks, then fix ampersands and quotes. The last step doubles
    ''' double quotes, so the result can go straight into a double-quoted SQL literal without
    ''' SqlText. Because spaces are collapsed before characters are replaced, a replacement of " "
    ''' can bring back double spaces; "a, b" with "," replaced by " " gives "a  b".
    ''' </summary>
    Public Function replaceThese(ByVal inputString As String, ByVal charstoreplace() As Char, Optional ByVal replacementstr As String = "", Optional ByVal mytrim As Boolean = True, Optional ByVal maxspacelength As Int16 = 2, Optional ByVal killorreplacelinebreaks As Boolean = True, Optional ByVal linebreakreplacestring As String = " ", Optional ByVal theworks As Boolean = False) As String
        If inputString Is Nothing Then Return ""
        Dim cF As Int16 = 0
        Dim myCountlines As Int16 = 0
        Dim i As Int32
        Dim myStringbuilder As String = ""
        Dim myReturnString As String = ""
        myReturnString = inputString
        If mytrim Then myReturnString = Trim(myReturnString)
        ' A value of 1 runs two non-overlapping passes that turn "  " into " ". Runs of up to four
        ' spaces end as one space (4→2→1), but a run of five ends as two (5→3→2). A value of 0
        ' removes every space, and 2 or more leaves spaces alone.
        If maxspacelength < 2 Then
            If maxspacelength = 1 Then
                myReturnString = myReturnString.Replace("  ", " ")
                myReturnString = myReturnString.Replace("  ", " ")
            ElseIf maxspacelength = 0 Then
                myReturnString = myReturnString.Replace(" ", "")
            End If
        End If

        ' Bare CR and bare LF are both turned into CRLF so every break looks the same. A single
        ' pass then merges pairs, so three breaks in a row become two.
        myReturnString = myReturnString.Replace(vbCrLf, vbLf)
        myReturnString = myReturnString.Replace(vbCr, vbLf)
        myReturnString = myReturnString.Replace(vbLf, vbCrLf)
        myReturnString = myReturnString.Replace(vbCrLf & vbCrLf, vbCrLf)
        ' With theworks off, characters are compared one by one against charstoreplace. Each match
        ' is replaced by replacementstr, and an empty replacementstr deletes it. An empty array
        ' leaves the text unchanged.
        If Not theworks Then
            If charstoreplace.Length > 0 Then
                For i = 0 To myReturnString.Length - 1
                    If Array.IndexOf(charstoreplace, myReturnString(i)) <> -1 Then
                        myStringbuilder = myStringbuilder & replacementstr
                    Else
                        myStringbuilder = myStringbuilder & myReturnString(i).ToString
                    End If
                Next i
                myReturnString = myStringbuilder
            End If
        Else
            myReturnString = Replace(myReturnString, ";", " ")
            myReturnString = Replace(myReturnString, ".", " ")
            myReturnString = Replace(myReturnString, ",", " ")
            myReturnString = Replace(myReturnString, "?", " ")
            myReturnString = Replace(myReturnString, "<", " ")
            myReturnString = Replace(myReturnString, ">", " ")
            myReturnString = Replace(myReturnString, "@", " ")
            myReturnString = Replace(myReturnString, "[", " ")
            myReturnString = Replace(myReturnString, "]", " ")
            myReturnString = Replace(myReturnString, "{", " ")
            myReturnString = Replace(myReturnString, "}", " ")
            myReturnString = Replace(myReturnString, "=", " ")
            myReturnString = Replace(myReturnString, "+", " ")
            myReturnString = Replace(myReturnString, "-", " ")
            myReturnString = Replace(myReturnString, "^", " ")
            myReturnString = Replace(myReturnString, "|", " ")
            myReturnString = Replace(myReturnString, "/", " ")
            myReturnString = Replace(myReturnString, "\", " ")
            myReturnString = Replace(myReturnString, "(", " ")
            myReturnString = Replace(myReturnString, ")", " ")
            myReturnString = Replace(myReturnString, ":", " ")
            myReturnString = Replace(myReturnString, "*", " ")
            myReturnString = Replace(myReturnString, "%", " ")
            myReturnString = Replace(myReturnString, "$", " ")
            myReturnString = Replace(myReturnString, "#", " ")
            If maxspacelength < 2 Then
                If maxspacelength = 1 Then
                    myReturnString = myReturnString.Replace("  ", " ")
                    myReturnString = myReturnString.Replace("  ", " ")
                ElseIf maxspacelength = 0 Then
                    myReturnString = myReturnString.Replace(" ", "")
                End If
            End If
        End If

        ' Both branches replace each CRLF with linebreakreplacestring. With the defaults, every
        ' line break becomes a single space.
        If killorreplacelinebreaks Then
            If linebreakreplacestring = " " Then
                myReturnString = myReturnString.Replace(vbCrLf, " ")
            Else
                myReturnString = myReturnString.Replace(vbCrLf, linebreakreplacestring)
            End If
        End If
        ' Runs whatever the other flags say, so every result has "&" written as "and".
        myReturnString = Replace(myReturnString, "&", "and")
        ' Order matters: "'' '" is reduced first, and then any remaining doubled apostrophe
        ' becomes one.
        myReturnString = Replace(myReturnString, "'' '", "'")
        myReturnString = Replace(myReturnString, "''", "'")
        ' Any double quotes that survive, because they were not in charstoreplace, are doubled
        ' here. The callers in this class strip them earlier.
        myReturnString = Replace(myReturnString, """", """""")
        Return myReturnString
    End Function

    ''' <summary>
    ''' Links a pipe-separated list of subjects to one eText. Each subject is found by exact name in
    ''' SubjectTBL or added with a new ID. A CrossSubjectTBL row is then added unless GetCount
    ''' reports an existing link. Inserts go through cn, and lookups go through cnstring.
    ''' </summary>
    Function RdfToAccessAddSubject(ByVal inputstring As String, ByVal etext As String, ByRef cn As ADODB.Connection, ByVal cnstring As String) As Boolean
        Dim myerror As Int16
        Dim myIgnoreCharList As String = "?/\%#{}<>"""
        Dim myCharList() As Char = myIgnoreCharList.ToCharArray
        Dim rstemp As Recordset
        Dim i As Int16
        Dim myItemsAL As New System.Collections.ArrayList
        Dim msg As String

        Dim sItems() As String = Nothing
        Dim iItem2 As Int32
        Dim myItems() As String = Nothing

        If inputstring Is Nothing Then Return False
        If inputstring = "" Then Return False

        ' The String converts to the Char() parameter, so these characters are deleted, spaces
        ' collapse and line breaks become spaces. Double quotes are gone after this, so names can
        ' be placed directly inside the quoted literals below.
        inputstring = replaceThese(inputstring, myIgnoreCharList, "", True, 1, True, " ", False)
        Try
            myItems = Split(inputstring, "|")
            For i = 0 To myItems.Length - 1
                ' Skips blank entries and repeats. The duplicate check compares untrimmed strings,
                ' so "A" and " A" are both kept, although both look up the same trimmed name.
                If myItems(i).Trim <> "" AndAlso Not myItemsAL.Contains(myItems(i)) Then
                    myItemsAL.Add(myItems(i))
                End If
            Next i

            For i = 0 To myItemsAL.Count - 1
                iItem2 = 0
                msg = ""
                ' The lookup uses the trimmed subject, which matches the trimmed value stored by
                ' the insert below.
                rstemp = GetRS("Select PG_SubjectID from SubjectTBL where PG_Subject = """ & myItemsAL(i).Trim & """", cnstring)
                If rstemp.RecordCount < 1 Then
                    ' The new ID is whatever GetMinMax returns for PG_SubjectID, plus one. That ID
                    ' is used for the link even if the insert is skipped.
                    iItem2 = GetMinMax("PG_SubjectID", "SubjectTBL", cnstring, "Max") + 1
                    If Not myItemsAL(i).Trim = "" Then
                        cn.Execute("INSERT INTO SubjectTBL (PG_SubjectID, PG_Subject) VALUES (" & iItem2 & ", """ & myItemsAL(i).Trim & """)")
                    End If
                Else
                    iItem2 = CType(rstemp.Fields("PG_SubjectID").Value, Int32)
                End If
                myerror = GetCount("CrossSubjectTBL", cn, "Where PG_eTextID = """ & SqlText(etext) & """ and PG_SubjectID = " & iItem2)
                ' The link is inserted when GetCount returns either 0 or -1.
                If myerror = 0 Or myerror = -1 Then
                    ' A failed link insert is ignored, and the loop moves on to the next subject.
                    Try
                        msg = "INSERT INTO CrossSubjectTBL (PG_eTextID, PG_SubjectID) Values (""" & SqlText(etext) & """," & iItem2 & ")"
                        cn.Execute(msg)
                    Catch ex As Exception

                    End Try
                End If
            Next

        Catch ex As Exception
            ' Any other failure, such as a lookup or subject insert throwing, stops the remaining
            ' subjects and reports False.
            Return False
        End Try

        Return True

    End Function
    ''' <summary>
    ''' Parses each pipe-separated contributor entry of the form "Last, First (Initials) [Role],
    ''' years". An entry is added to ContributorTBL only when its trimmed stored name is not found.
    ''' A CrossContributorTBL row is then inserted for each entry, new or existing, with no
    ''' duplicate check. Blank or repeated entries are not filtered out.
    ''' </summary>
    Public Function RdfToAccessAddContributor(ByVal inputstring As String, ByVal etext As String, ByRef cn As ADODB.Connection, ByVal cnstring As String) As Boolean
        Dim myid As Int32
        Dim myIgnoreCharList As String = "?/\%#{}<>"""
        Dim myCharList() As Char = myIgnoreCharList.ToCharArray
        Dim rstemp As Recordset
        Dim i As Int16
        Dim mStoredName As String = ""
        Dim mLname As String = ""
        Dim mNormalizedName As String = ""
        ' -5000 and 5000 are the defaults written when no birth or death year can be parsed.
        Dim mBirthYear As Int32 = -5000
        Dim mDeathYear As Int32 = 5000
        Dim mExpandedInitials As String = ""
        Dim mRole As String = ""
        Dim myitems() As String
        Dim myTitle As String = ""
        Dim sItems() As String = Nothing
        Dim iItem2 As Int16
        Dim myDateRangeArray() As String = Nothing
        Dim isWithYears As Boolean = False
        Dim myBparanStart As Int16 = -1
        Dim myBparanEnd As Int16 = -1
        Dim myNparanStart As Int16 = -1
        Dim myNparanEnd As Int16 = -1
        If inputstring Is Nothing Then Return False
        If inputstring = "" Then Return False

        ' Unlike the creator list, square brackets are not stripped here, so the [Role] part
        ' survives for the parsing below.
        inputstring = replaceThese(inputstring, myIgnoreCharList, "", True, 1, True, " ", False)
        Try
            myitems = Split(inputstring, "|")
            For i = 0 To myitems.Length - 1
                rstemp = GetRS("Select PG_ContributorID from ContributorTBL where PG_Contributor_StoredName = """ & myitems(i).Trim & """", cnstring)
                If rstemp.RecordCount = 0 Then
                    ' The stored name is captured before the role and initials are cut out, so it
                    ' keeps the brackets and parentheses. Later lookups compare against this full
                    ' form.
                    mStoredName = myitems(i).Trim
                    ' All parse state is reset for each new entry so nothing carries over from the
                    ' previous name.
                    myBparanStart = -1
                    myBparanEnd = -1
                    myNparanStart = -1
                    myNparanEnd = -1
                    mExpandedInitials = ""
                    mNormalizedName = ""
                    mLname = ""
                    mRole = ""
                    myTitle = ""
                    isWithYears = False
                    mBirthYear = -5000
                    mDeathYear = 5000

                    myNparanStart = myitems(i).IndexOf("[")
                    myNparanEnd = myitems(i).IndexOf("]")
                    If myNparanStart > -1 AndAlso myNparanEnd > -1 Then
                        ' The length works out to the index of "]" minus the index of "[". In
                        ' "Smith, John [Editor]", "[" is at 12 and "]" at 19, so the result is
                        ' "[Editor" and then "Editor". If "]" comes before "[", the negative
                        ' length throws, and the outer Catch returns False.
                        mRole = myitems(i).Substring(myitems(i).IndexOf("["), myitems(i).Length - myitems(i).IndexOf("[") - (myitems(i).Length - myitems(i).IndexOf("]")))
                        ' Keeps the text before "[" and from "]" onward, then drops the "]".
                        ' "Smith, John [Editor]" becomes "Smith, John ".
                        myitems(i) = myitems(i).Substring(0, myitems(i).IndexOf("[")) & myitems(i).Substring(myitems(i).IndexOf("]"), myitems(i).Length - myitems(i).IndexOf("]"))
                        mRole = mRole.Replace("[", "")
                        myitems(i) = myitems(i).Replace("]", "")

                    End If

                    myBparanStart = myitems(i).IndexOf("(")
                    myBparanEnd = myitems(i).IndexOf(")")
                    If myBparanStart > -1 AndAlso myBparanEnd > -1 Then
                        ' Same cut as for the role, using parentheses. The text inside becomes the
                        ' expanded initials, and it is removed from the name.
                        mExpandedInitials = myitems(i).Substring(myitems(i).IndexOf("("), myitems(i).Length - myitems(i).IndexOf("(") - (myitems(i).Length - myitems(i).IndexOf(")")))
                        myitems(i) = myitems(i).Substring(0, myitems(i).IndexOf("(")) & myitems(i).Substring(myitems(i).IndexOf(")"), myitems(i).Length - myitems(i).IndexOf(")"))
                        mExpandedInitials = mExpandedInitials.Replace("(", "")
                        myitems(i) = myitems(i).Replace(")", "")

                    End If
                    ' The first comma part is taken as the last name, untrimmed. The last part is
                    ' tested for years.
                    sItems = Split(myitems(i), ",")
                    mLname = sItems(0)
                    ' Handles plain years. For "Doe, John, 1900-1950", the last part becomes
                    ' "19001950" once hyphens are removed, which is numeric, so the years are 1900
                    ' and 1950. "1900-" leaves the death year at 5000.
                    If IsNumeric(sItems(sItems.Length - 1).Trim.Replace("-", "")) Then
                        isWithYears = True
                        myDateRangeArray = Split(sItems(sItems.Length - 1).Trim, "-")
                        If myDateRangeArray(0).Trim <> "" Then
                            mBirthYear = CType(myDateRangeArray(0), Int32)
                        End If
                        If myDateRangeArray.Length > 1 Then
                            If myDateRangeArray(1).Trim <> "" Then
                                mDeathYear = CType(myDateRangeArray(1), Int32)
                            End If
                        End If
                    ElseIf IsNumeric(sItems(sItems.Length - 1).Replace("-", "").Replace("B", "").Replace("C", "").Replace(".", "").Replace(" ", "")) Then
                        isWithYears = True
                        myDateRangeArray = Split(sItems(sItems.Length - 1).Replace("B", "").Replace("C", "").Replace(".", "").Trim, "-")
                        If myDateRangeArray(0).Trim <> "" Then
                            mBirthYear = CType("-" & myDateRangeArray(0).Trim, Int32)
                        End If
                        If myDateRangeArray.Length > 1 Then
                            If myDateRangeArray(1).Trim <> "" Then
                                mDeathYear = CType("-" & myDateRangeArray(1).Trim, Int32)
                            End If
                        End If
                    End If
                    ' When years were found, the last comma part is left out and the rest are
                    ' joined in reverse. ["Doe"," John"," 1900-1950"] gives "John Doe". Periods
                    ' are removed in both branches.
                    If isWithYears Then
                        For iItem2 = sItems.Length - 1 To 1 Step -1
                            mNormalizedName = mNormalizedName & " " & sItems(iItem2 - 1).Trim
                        Next
                        mNormalizedName = mNormalizedName.Replace(".", "").Trim
                    Else
                        For iItem2 = sItems.Length - 1 To 0 Step -1
                            mNormalizedName = mNormalizedName & " " & sItems(iItem2).Trim
                        Next
                        mNormalizedName = mNormalizedName.Replace(".", "").Trim
                    End If
                    ' The ID is the GetMinMax result for PG_ContributorID plus one, fetched
                    ' through cnstring. The insert itself goes through cn.
                    myid = GetMinMax("PG_ContributorID", "ContributorTBL", cnstring, "Max") + 1
                    ' The title is always written empty. Text values go inside double quotes,
                    ' which replaceThese already removed from the input.
                    cn.Execute("INSERT INTO ContributorTBL (PG_ContributorID, PG_Contributor_StoredName, PG_Contributor_LName, PG_Contributor_NormalizedName, PG_Contributor_Role, PG_Contributor_BirthYear, PG_Contributor_DeathYear, PG_Contributor_ExpandedInitials, PG_Contributor_Title) " & _
                    "VALUES (" & myid & ", """ & mStoredName & """, """ & mLname & """, """ & mNormalizedName & """, """ & mRole & """, " & mBirthYear & ", " & mDeathYear & ", """ & mExpandedInitials & """, """ & myTitle & """)")
                Else
                    myid = CType(rstemp.Fields("PG_ContributorID").Value, Int32)
                End If

                ' This link row is written for both new and existing contributors, with the ID
                ' placed inside quotes. A failure here ends the loop through the outer Catch.
                cn.Execute("INSERT INTO CrossContributorTBL (PG_eTextID, PG_ContributorID) Values (""" & SqlText(etext) & """,""" & myid & """)")


            Next
        Catch ex As Exception
            Return False
        End Try
        Return True

    End Function
    ''' <summary>
    ''' Works like RdfToAccessAddContributor, with three differences. Square brackets are stripped
    ''' first, so there is no role. The lookup and stored name use the untrimmed entry. Periods are
    ''' kept in the normalized name.
    ''' </summary>
    Public Function RdfToAccessAddCreator(ByVal inputstring As String, ByVal etext As String, ByRef cn As ADODB.Connection, ByVal cnstring As String) As Boolean

        Dim myid As Int32
        Dim myIgnoreCharList As String = "?/\%#[]{}<>"""
        Dim myCharList() As Char = myIgnoreCharList.ToCharArray
        Dim rstemp As Recordset
        Dim i As Int16
        Dim mStoredName As String = ""
        Dim mLname As String = ""
        Dim mNormalizedName As String = ""
        Dim mBirthYear As Int32 = -5000
        Dim mDeathYear As Int32 = 5000
        Dim mExpandedInitials As String = ""
        Dim myitems() As String
        Dim myTitle As String = ""
        Dim sItems() As String = Nothing
        Dim iItem2 As Int16
        Dim myDateRangeArray() As String = Nothing
        Dim isWithYears As Boolean = False
        Dim myBparanStart As Int16 = -1
        Dim myBparanEnd As Int16 = -1

        If inputstring Is Nothing Then Return False
        If inputstring = "" Then Return False
        ''Section For Adding Creator

        inputstring = replaceThese(inputstring, myIgnoreCharList, "", True, 1, True, " ", False)
        Try
            myitems = Split(inputstring, "|")
            For i = 0 To myitems.Length - 1
                ' The entry is not trimmed here, unlike the contributor lookup. A leading space
                ' left after splitting on "|" is therefore part of the name that is searched for
                ' and stored.
                rstemp = GetRS("Select PG_CreatorID from CreatorTBL where PG_Creator_StoredName = """ & myitems(i) & """", cnstring)
                If rstemp.RecordCount = 0 Then
                    mStoredName = myitems(i)
                    myBparanStart = -1
                    myBparanEnd = -1
                    mNormalizedName = ""
                    mLname = ""
                    mExpandedInitials = ""
                    myTitle = ""
                    isWithYears = False
                    mBirthYear = -5000
                    mDeathYear = 5000
                    myBparanStart = myitems(i).IndexOf("(")
                    myBparanEnd = myitems(i).IndexOf(")")
                    ' The text in parentheses becomes the expanded initials and is cut from the
                    ' name. "Doe, J (John)" gives "John" and "Doe, J ".
                    If myBparanStart > -1 AndAlso myBparanEnd > -1 Then
                        mExpandedInitials = myitems(i).Substring(myitems(i).IndexOf("("), myitems(i).Length - myitems(i).IndexOf("(") - (myitems(i).Length - myitems(i).IndexOf(")")))
                        myitems(i) = myitems(i).Substring(0, myitems(i).IndexOf("(")) & myitems(i).Substring(myitems(i).IndexOf(")"), myitems(i).Length - myitems(i).IndexOf(")"))
                        mExpandedInitials = mExpandedInitials.Replace("(", "")
                        myitems(i) = myitems(i).Replace(")", "")

                    End If
                    sItems = Split(myitems(i), ",")
                    mLname = sItems(0)
                    ' Parses years the same way as for contributors. A numeric last part gives
                    ' birth and death years, and the BC form gives negated years.
                    If IsNumeric(sItems(sItems.Length - 1).Trim.Replace("-", "")) Then
                        isWithYears = True
                        myDateRangeArray = Split(sItems(sItems.Length - 1).Trim, "-")
                        If myDateRangeArray(0).Trim <> "" Then
                            mBirthYear = CType(myDateRangeArray(0), Int32)
                        End If
                        If myDateRangeArray.Length > 1 Then
                            If myDateRangeArray(1).Trim <> "" Then
                                mDeathYear = CType(myDateRangeArray(1), Int32)
                            End If
                        End If
                    ElseIf IsNumeric(sItems(sItems.Length - 1).Replace("-", "").Replace("B", "").Replace("C", "").Replace(".", "").Replace(" ", "")) Then
                        isWithYears = True
                        myDateRangeArray = Split(sItems(sItems.Length - 1).Replace("B", "").Replace("C", "").Replace(".", "").Trim, "-")
                        If myDateRangeArray(0).Trim <> "" Then
                            mBirthYear = CType("-" & myDateRangeArray(0).Trim, Int32)
                        End If
                        If myDateRangeArray.Length > 1 Then
                            If myDateRangeArray(1).Trim <> "" Then
                                mDeathYear = CType("-" & myDateRangeArray(1).Trim, Int32)
                            End If
                        End If
                    End If
                    ' Builds the normalized name by reversing the comma parts, leaving out the
                    ' years part when years were found. Only Trim is applied, so periods stay.
                    If isWithYears Then
                        For iItem2 = sItems.Length - 1 To 1 Step -1
                            mNormalizedName = mNormalizedName & " " & sItems(iItem2 - 1).Trim
                        Next
                        mNormalizedName = mNormalizedName.Trim
                    Else
                        For iItem2 = sItems.Length - 1 To 0 Step -1
                            mNormalizedName = mNormalizedName & " " & sItems(iItem2).Trim
                        Next
                        mNormalizedName = mNormalizedName.Trim
                    End If

                    ' The new CreatorTBL ID is the GetMinMax result plus one, read through
                    ' cnstring.
                    myid = GetMinMax("PG_CreatorID", "CreatorTBL", cnstring, "Max") + 1
                    cn.Execute("INSERT INTO CreatorTBL (PG_CreatorID, PG_Creator_StoredName, PG_Creator_LName, PG_Creator_NormalizedName, PG_Creator_BirthYear, PG_Creator_DeathYear, PG_Creator_ExpandedInitials, PG_Creator_Title) " & _
                    "VALUES (" & myid & ", """ & mStoredName & """, """ & mLname & """, """ & mNormalizedName & """, " & mBirthYear & ", " & mDeathYear & ", """ & mExpandedInitials & """, """ & myTitle & """)")
                Else
                    myid = CType(rstemp.Fields("PG_CreatorID").Value, Int32)
                End If
                ' The link is written for every entry, whether it was new or found, and the ID is
                ' quoted as text.
                cn.Execute("INSERT INTO CrossCreatorTBL (PG_eTextID, PG_CreatorID) Values (""" & SqlText(etext) & """,""" & myid & """)")

            Next
        Catch ex As Exception
            ' Any failure stops the remaining creators and returns False. The caller ignores this
            ' result.
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Prepares the target database, so it must run before RdfToAccessMain. It deletes any existing
    ''' file at DBPathAndName, copies the template there, and inserts the feed's last-updated date
    ''' with state 'Updating'.
    ''' </summary>
    Public Function RdfToAccessPre(ByVal Feed As RdfFeed, ByVal ConnectionString As String, ByVal TemplatePathAndName As String, ByVal DBPathAndName As String) As Boolean
        Dim cn As ADODB.Connection
        Dim myarray() As String
        Dim MyUpdatedDate As String = ""
        Dim xstring As String
        Dim returnstatus As Boolean = True

        ' A failed delete or copy throws before the Try, so no connection is opened.
        If File.Exists(DBPathAndName) Then Kill(DBPathAndName)
        ' Lets pending window messages run between the file operations so the form keeps
        ' responding.
        Application.DoEvents()
        File.Copy(TemplatePathAndName, DBPathAndName)
        Application.DoEvents()
        cn = New ADODB.ConnectionClass
        Try
            cn.CursorLocation = CursorLocationEnum.adUseClient
            ' The path is wrapped in double quotes after ConnectionString, so ConnectionString is
            ' expected to end with the data source keyword.
            cn.Open(ConnectionString & """" & DBPathAndName & """" & ";Mode=Read|Write")
            xstring = ""
            xstring = Feed.PGDescription
            myarray = Split(xstring, "-")
            MyUpdatedDate = ""
            ' Hyphen parts A-B-C are rearranged as B/C/A, and CInt drops leading zeros. Without
            ' exactly three parts the date stays empty and the insert gets "##". A non-numeric
            ' part makes CInt throw, and the error leaves the method after the Finally.
            If myarray.Length = 3 Then MyUpdatedDate = CInt(myarray(1)) & "/" & CInt(myarray(2)) & "/" & CInt(myarray(0))
            xstring = ""
            cn.Execute("INSERT INTO PGDescriptionTBL (PGLastUpdated, PGUpdateState) VALUES (#" & MyUpdatedDate & "#, 'Updating')")
        Finally
            ' The Finally closes the connection only if it is open, for example when Open itself
            ' failed.
            If (cn.State And ADODB.ObjectStateEnum.adStateOpen) <> 0 Then
                cn.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Fills the database that RdfToAccessPre created. It inserts one eText row per feed item along
    ''' with its creators, contributors and subjects, then one FileTBL row per file. It finally
    ''' marks the description 'Updated'. Any exception skips the remaining work, leaves the state
    ''' 'Updating', and returns False.
    ''' </summary>
    Public Function RdfToAccessMain(ByVal Feed As RdfFeed, ByVal ConnectionString As String, ByVal TemplatePathAndName As String, ByVal DBPathAndName As String) As Boolean
        Dim cn As ADODB.Connection = Nothing
        Dim i As Int32
        Dim myarray() As String
        Dim MyUpdatedDate As String = ""
        Dim xstring As String
        Dim returnstatus As Boolean = True

        MyUpdatedDate = ""
        xstring = ""
        Try
            cn = New ADODB.ConnectionClass
            cn.CursorLocation = CursorLocationEnum.adUseClient
            cn.Open(ConnectionString & """" & DBPathAndName & """" & ";Mode=Read|Write")

            ' This list also contains commas, parentheses and square brackets. Titles and
            ' descriptions therefore lose them, unlike the name lists handled by the helpers.
            Dim myIgnoreCharList As String = ",?\()%#[]{}<>""" 'replace these characters with spaces
            Dim myCharList() As Char = myIgnoreCharList.ToCharArray

            Dim mTitle As String = ""
            Dim mTOC As String = ""
            Dim mDescription As String = ""
            Dim myPublisher As String = ""
            Dim myRights As String = ""
            Dim mFriendlyTitle As String = ""
            Dim mAlternative As String = ""
            Dim mCategory As String = ""

            For i = 0 To Feed.PGeText.Count - 1
                ' Each listed character becomes a space. Runs of spaces are collapsed first and
                ' line breaks become spaces.
                mTitle = replaceThese(Feed.PGeText(i).PGTitle, myCharList, " ", True, 1, True, " ", False)
                ' The fallback title uses the zero-based feed position, so the first untitled item
                ' gets number 0.
                If mTitle = "" Then mTitle = "Unknown Title Number " & i
                mDescription = replaceThese(Feed.PGeText(i).PGDescription, myCharList, " ", True, 1, True, " ", False)
                mTOC = replaceThese(Feed.PGeText(i).PGTOC, myCharList, " ", True, 1, True, " ", False)
                myPublisher = replaceThese(Feed.PGeText(i).PGPublisher, myCharList, " ", True, 1, True, " ", False)
                myRights = Feed.PGeText(i).PGRights
                mCategory = Feed.PGeText(i).PGCategory
                xstring = Feed.PGeText(i).PGCreated
                myarray = Split(xstring, "-")
                MyUpdatedDate = ""
                ' Unlike RdfToAccessPre, the parts are not passed through CInt, so leading zeros
                ' stay. The date is stored as quoted text, not as a # literal.
                If myarray.Length = 3 Then MyUpdatedDate = myarray(1) & "/" & myarray(2) & "/" & myarray(0)
                mFriendlyTitle = replaceThese(Feed.PGeText(i).PGFriendlyTitle, myCharList, " ", True, 1, True, " ", False)
                mAlternative = replaceThese(Feed.PGeText(i).PGAlternative, myCharList, " ", True, 1, True, " ", False)

                ' Values cleaned by replaceThese already have their quotes doubled, and raw feed
                ' values go through SqlText. After this row, the three helpers are called with the
                ' shared connection and a read-mode connection string. Their Boolean results are
                ' ignored, so a failing helper does not stop the loop.
                cn.Execute("INSERT INTO eTextTBL (PG_EtextID, PG_Title, PG_Description, PG_TOC, PG_Publisher, PG_Created, PG_Language, PG_FriendlyTitle, PG_Alternative, PG_Category, PG_Rights) " & _
                "VALUES (""" & SqlText(Feed.PGeText(i).PGeText.Trim) & """, """ & mTitle & """, """ & mDescription & """, """ & mTOC & """, """ & myPublisher & """, """ & SqlText(MyUpdatedDate) & """, """ & SqlText(Feed.PGeText(i).PGLanguage) & """, """ & mFriendlyTitle & """, """ & mAlternative & """, """ & SqlText(mCategory) & """, """ & SqlText(myRights) & """)")

                'Add Creator
                RdfToAccessAddCreator(Feed.PGeText(i).PGCreator, Feed.PGeText(i).PGeText, cn, ConnectionString & """" & DBPathAndName & """" & ";Mode=Read")

                'Add Contributor
                RdfToAccessAddContributor(Feed.PGeText(i).PGContributor, Feed.PGeText(i).PGeText, cn, ConnectionString & """" & DBPathAndName & """" & ";Mode=Read")


                'Add Subject
                RdfToAccessAddSubject(Feed.PGeText(i).PGSubject, Feed.PGeText(i).PGeText, cn, ConnectionString & """" & DBPathAndName & """" & ";Mode=Read")



            Next
            Dim myFileSize As Integer = 0

            For i = 0 To Feed.PGFile.Count - 1

                ' A size that is not numeric is stored as 0. A numeric value too large for Integer
                ' throws, and the Catch below returns False.
                If IsNumeric(Feed.PGFile(i).PGFileSize) Then
                    myFileSize = Feed.PGFile(i).PGFileSize
                Else
                    myFileSize = 0
                End If
                cn.Execute("INSERT INTO FileTBL (PG_IsFormOf, PG_Link, PG_Modified, PG_Extension, PG_IsZipped, PG_Format, PG_SubFormat, PG_Encoding, PG_FileSize) " & _
                    "VALUES (""" & SqlText(Feed.PGFile(i).PGISFormatOf) & """, """ & SqlText(Feed.PGFile(i).PGLink) & """, """ & SqlText(Feed.PGFile(i).PGModified) & """, """ & SqlText(Feed.PGFile(i).PGExtension) & """, """ & SqlText(Feed.PGFile(i).PGIsZipped) & """, """ & SqlText(Feed.PGFile(i).PGFormat) & """, """ & SqlText(Feed.PGFile(i).PGSubFormat) & """, """ & SqlText(Feed.PGFile(i).PGEncoding) & """, " & myFileSize & ")")

            Next

            ' There is no WHERE clause, so every PGDescriptionTBL row is marked 'Updated'. This
            ' runs only if every insert above succeeded.
            cn.Execute("UPDATE PGDescriptionTBL SET PGUpdateState = 'Updated'")
        Catch ex As Exception
            ' The failure sound plays only when the file exists at that location. Either way the
            ' method returns False.
            Dim myPlayer As System.Media.SoundPlayer
            myPlayer = New System.Media.SoundPlayer
            myPlayer.SoundLocation = "C:\Documents and Settings\Sample User\My Documents\Visual Studio 2008\Projects\VBNetRRLibrary\catalog.rdf\Failure.wav"
            If File.Exists(myPlayer.SoundLocation) Then myPlayer.Play()
            returnstatus = False


        Finally
            ' cn stays Nothing if creating the connection failed, so it is checked before its
            ' state is read.
            If Not cn Is Nothing Then
                If (cn.State And ADODB.ObjectStateEnum.adStateOpen) <> 0 Then
                    cn.Close()
                End If
                cn = Nothing
                ' Forces a collection after the reference is dropped, so the released connection
                ' object can be cleaned up promptly.
                GC.Collect()
            End If
        End Try

        Return returnstatus


    End Function
End Class
