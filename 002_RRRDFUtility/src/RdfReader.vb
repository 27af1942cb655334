' Loads an RDF catalog document from a URL or path, finds its root element, and walks that
' element's children, turning etext and file elements into RdfEText and RdfFile records collected
' in an RdfFeed. Every thousand children the collected batch is handed to RdfToAccess through
' CreateAccessUpdate and the feed is replaced with an empty one, and one last call after the loop
' writes the remainder. A description child triggers CreateAccessFile instead. Progress is shown
' in the notify icon of frmGutenbergDownloadUtility, and events report the load, the root being
' found, each record added and errors. Multi-valued fields are joined with "|", so any "|" already
' in source text is turned into a space first.
Imports System.Xml

''' <summary>
''' Carries the text of a failure to handlers of RdfReader.Error; RetrieveAndProcess copies it from
''' Feed.ErrorMessage.
''' </summary>
Public Class RdfReaderErrorEventArgs
    Inherits System.EventArgs

    Private m_message As String

    Public Property Message As String
        Get
            Return m_message
        End Get
        Set(value As String)
            m_message = value
        End Set
    End Property
End Class
Public Class RdfReader

    ''' <summary>
    ''' The match against this name is exact, prefix included, so a document that binds the same
    ''' namespace to another prefix has no root found unless this is changed.
    ''' </summary>
    Private m_rootNodeName As String = "rdf:RDF"

    Public Property RootNodeName() As String
        Get
            Return m_rootNodeName
        End Get
        Set(value As String)
            m_rootNodeName = value
        End Set
    End Property

    ''' <summary>
    ''' Runs RetrieveAndProcess on a fresh instance, so the default root name applies and no
    ''' handlers are attached to the events it raises.
    ''' </summary>
    Public Shared Function GetAndProcessFeed(ByVal Url As String,
                                             ByVal ConnectionString As String,
                                             ByVal TemplatePathAndName As String,
                                             ByVal DBPathAndName As String) As Boolean

        Dim r As New RdfReader

        Return r.RetrieveAndProcess(Url, ConnectionString, TemplatePathAndName, DBPathAndName)


    End Function
    ''' <summary>
    ''' A new RdfToAccess is created for each batch; RetrieveAndProcess calls this at every
    ''' thousandth child and once more after the loop.
    ''' </summary>
    Public Shared Function CreateAccessUpdate(ByVal Feed As RdfFeed,
                                             ByVal ConnectionString As String,
                                             ByVal TemplatePathAndName As String,
                                             ByVal DBPathAndName As String) As Boolean

        Dim r As New RdfToAccess

        Return r.RdfToAccessMain(Feed, ConnectionString, TemplatePathAndName, DBPathAndName)


    End Function

    ''' <summary>
    ''' Called whenever an rdf:Description child is met, with the feed as it stands at that moment.
    ''' </summary>
    Public Shared Function CreateAccessFile(ByVal Feed As RdfFeed,
                                             ByVal ConnectionString As String,
                                             ByVal TemplatePathAndName As String,
                                             ByVal DBPathAndName As String) As Boolean

        Dim r As New RdfToAccess

        Return r.RdfToAccessPre(Feed, ConnectionString, TemplatePathAndName, DBPathAndName)


    End Function


    ''' <summary>
    ''' FeedLoaded follows a successful parse, RdfNodeFound follows the choice of root, ItemAdded
    ''' follows each etext or file record, and Error carries the message when the root is missing or
    ''' the XML cannot be parsed.
    ''' </summary>
    Public Event FeedLoaded As EventHandler
    Public Event RdfNodeFound As EventHandler
    Public Event ItemAdded As EventHandler
    Public Event [Error] As RdfReaderErrorEventHandler

    ''' <summary>
    ''' The result comes only from the parse step: False when an XmlException is caught, True
    ''' otherwise, including when the root is missing; the Success values from the batch writes do
    ''' not reach the return value.
    ''' </summary>
    Public Function RetrieveAndProcess(ByVal Url As String,
                                       ByVal ConnectionString As String,
                                       ByVal TemplatePathAndName As String,
                                       ByVal DBPathAndName As String) As Boolean

        Dim Success As Boolean = True

        Dim _mCount As Integer
        ' Both collections must exist before Add is called, so they are created here and again
        ' whenever the feed is replaced.
        Dim Feed As New RdfFeed

        Feed.PGeText = New RdfETexts
        Feed.PGFile = New RdfFiles


        Dim reader As New XmlTextReader(Url)
        ' With no resolver, external resources the document refers to, such as a DTD, are not
        ' fetched.
        reader.XmlResolver = Nothing
        Dim doc As New XmlDocument

        frmGutenbergDownloadUtility.NotifyIcon1.Text = "Starting extraction at " & FormatDateTime(Now, DateFormat.ShortTime)

        Try
            doc.Load(reader)

            RaiseEvent FeedLoaded(Me, New System.EventArgs())

            Dim RootNode As XmlNode
            RootNode = Nothing
            Dim _Cnt As Integer

            ' Only direct children of the document are checked; the first one with the expected
            ' name and at least one child becomes the root, so an empty root element counts as
            ' missing.
            For _Cnt = 0 To doc.ChildNodes.Count - 1
                If doc.ChildNodes(_Cnt).Name = Me.m_rootNodeName AndAlso doc.ChildNodes(_Cnt).ChildNodes.Count > 0 Then
                    RootNode = doc.ChildNodes(_Cnt)
                    RaiseEvent RdfNodeFound(Me, New System.EventArgs())
                    Exit For
                End If
            Next


            If RootNode IsNot Nothing Then
                Dim _CurrentNode As XmlNode = Nothing
                _CurrentNode = RootNode

                Dim _NodeCount As Integer = 0

                ' This is the last index, not the count, so 25,000 children show as "Extracting
                ' 1,000 of 24,999".
                _NodeCount = _CurrentNode.ChildNodes.Count - 1


                For _mCount = 0 To _CurrentNode.ChildNodes.Count - 1
                    ' Lets the form handle pending messages between children so the window stays
                    ' responsive during a long run.
                    Application.DoEvents()
                    ' At index 1000, 2000 and so on, before that child is handled, the records
                    ' gathered from the previous thousand children are written. With 2,500
                    ' children, writes happen at 1000 and 2000, covering indices 0–999 and
                    ' 1000–1999, and the call after the loop covers 2000–2499. Index 0 is excluded
                    ' so an empty batch is not written first.
                    If _mCount Mod 1000 = 0 And _mCount <> 0 Then
                        frmGutenbergDownloadUtility.NotifyIcon1.Text = "Extracting " & Format(_mCount, "###,###,###,##0") & " of " & Format(_NodeCount, "###,###,###,##0")
                        Success = CreateAccessUpdate(Feed, ConnectionString, TemplatePathAndName, DBPathAndName)
                        ' The collections are cleared right after the write, so RdfToAccess must
                        ' be finished with them by the time CreateAccessUpdate returns.
                        Feed.PGeText.Clear()
                        Feed.PGFile.Clear()
                        Feed = Nothing
                        GC.Collect()

                        ' PGDescription is not copied across, so the new feed lacks it unless
                        ' another description node follows.
                        Feed = New RdfFeed
                        Feed.PGeText = New RdfETexts
                        Feed.PGFile = New RdfFiles
                    End If
                    Application.DoEvents()
                    Select Case _CurrentNode.ChildNodes(_mCount).Name
                        Case "rdf:Description"
                            ' CreateAccessFile runs at once with whatever records the current
                            ' batch holds at this point, not after the batch is complete.
                            Feed.PGDescription = _CurrentNode.ChildNodes(_mCount).InnerText
                            CreateAccessFile(Feed, ConnectionString, TemplatePathAndName, DBPathAndName)
                        Case "pgterms:etext"
                            Feed.PGeText.Add(getRdfEText(_CurrentNode.ChildNodes(_mCount)))
                            RaiseEvent ItemAdded(Me, New System.EventArgs())
                        Case "pgterms:file"
                            Feed.PGFile.Add(getRdfFile(_CurrentNode.ChildNodes(_mCount)))
                            RaiseEvent ItemAdded(Me, New System.EventArgs())
                    End Select
                Next
                ' The nodes after the last full thousand are written too.
                Success = CreateAccessUpdate(Feed, ConnectionString, TemplatePathAndName, DBPathAndName)

            Else
                ' The feed is not written in this case; only the Error event reports the problem.
                Feed.ErrorMessage = "Unable to find root <rdf> node"
                Dim ea As New RdfReaderErrorEventArgs
                ea.Message = Feed.ErrorMessage
                RaiseEvent [Error](Me, ea)
            End If
        Catch xmlex As XmlException
            ' Raised while loading the document; records from batches already written stay
            ' written.
            Feed.ErrorMessage = "Xml error: " & xmlex.Message
            Dim ea As New RdfReaderErrorEventArgs
            ea.Message = Feed.ErrorMessage
            RaiseEvent [Error](Me, ea)
            Return False
        End Try

        Return True

    End Function


    ''' <summary>
    ''' Builds one RdfEText from an etext element. The rdf:ID attribute is read without a check, so
    ''' an element lacking it throws. Each recognised child fills one field: subject, friendly
    ''' title, publisher, alternative and description append with "|", while title, language,
    ''' created, type and rights keep the last value seen.
    ''' </summary>
    Private Function getRdfEText(ByVal xmlNode As XmlNode) As RdfEText

        Dim result As New RdfEText
        Dim Temp As String = ""
        Dim _Cnt As Integer

        result.PGeText = xmlNode.Attributes("rdf:ID").Value
        For _Cnt = 0 To xmlNode.ChildNodes.Count - 1
            Temp = ""
            Select Case xmlNode.ChildNodes(_Cnt).Name
                Case "dcterms:LCSH"
                    ' Pipes become spaces first, then each " -- " subdivision becomes "|": "France
                    ' -- History" is stored as "France|History" and appended to earlier subjects.
                    Temp = xmlNode.ChildNodes(_Cnt).InnerText.Replace("|", " ")
                    If result.PGSubject = "" Then
                        result.PGSubject = Temp.Replace(" -- ", "|")
                    Else
                        result.PGSubject = result.PGSubject & "|" & Temp.Replace(" -- ", "|")
                    End If
                Case "pgterms:friendlytitle"
                    Temp = xmlNode.ChildNodes(_Cnt).InnerText.Replace("|", " ")
                    If result.PGFriendlyTitle = "" Then
                        result.PGFriendlyTitle = Temp
                    Else
                        result.PGFriendlyTitle = result.PGFriendlyTitle & "|" & Temp
                    End If
                Case "dc:publisher"
                    Temp = xmlNode.ChildNodes(_Cnt).InnerText.Replace("|", " ")
                    If result.PGPublisher = "" Then
                        result.PGPublisher = Temp
                    Else
                        result.PGPublisher = result.PGPublisher & "|" & Temp
                    End If
                Case "dc:title"
                    ' Only line breaks are collapsed; pipes stay, since the title is never joined
                    ' with other values.
                    Temp = xmlNode.ChildNodes(_Cnt).InnerText.Replace(vbCrLf, " ")
                    result.PGTitle = Temp
                Case "dc:alternative"
                    Temp = xmlNode.ChildNodes(_Cnt).InnerText.Replace("|", " ")
                    If result.PGAlternative = "" Then
                        result.PGAlternative = Temp
                    Else
                        result.PGAlternative = result.PGAlternative & "|" & Temp
                    End If
                Case "dc:tableOfContents"
                    ' In list form the element's first child is the container and each of its
                    ' children is one entry. Within an entry, tabs and pipes become spaces, line
                    ' breaks become " -- ", and then every " -- " and " — " becomes "|". Because
                    ' source pipes are removed first, only generated separators remain. The Int16
                    ' counter limits a list to 32,767 entries; beyond that it overflows.
                    If xmlNode.ChildNodes(_Cnt).InnerXml.Contains("rdf:li") Then
                        For _Cnt2 As Int16 = 0 To xmlNode.ChildNodes(_Cnt).ChildNodes(0).ChildNodes.Count - 1
                            Temp = xmlNode.ChildNodes(_Cnt).ChildNodes(0).ChildNodes(_Cnt2).InnerText.Replace(vbTab, " ").Replace("|", " ").Replace(vbCrLf, " -- ").Replace(" -- ", "|").Replace(" — ", "|")
                            ' Entries are joined with "|" and no separator follows the last one.
                            If _Cnt2 <> xmlNode.ChildNodes(_Cnt).ChildNodes(0).ChildNodes.Count - 1 Then
                                result.PGTOC = result.PGTOC & Temp & "|"
                            Else
                                result.PGTOC = result.PGTOC & Temp
                            End If
                        Next
                    Else
                        ' The plain-text form uses the same replacements except that " — " is kept
                        ' as it is.
                        Temp = xmlNode.ChildNodes(_Cnt).InnerText.Replace(vbTab, " ").Replace("|", " ").Replace(vbCrLf, " -- ").Replace(" -- ", "|")
                        result.PGTOC = Temp
                    End If
                Case "dc:description"
                    ' Line breaks become spaces, so each description stays one "|" field.
                    Temp = xmlNode.ChildNodes(_Cnt).InnerText.Replace("|", " ").Replace(vbCrLf, " ")
                    If result.PGDescription = "" Then
                        result.PGDescription = Temp
                    Else
                        result.PGDescription = result.PGDescription & "|" & Temp
                    End If
                Case "dc:contributor" 'There appears to be a bug in the rdf file where this node has the name dc:creator
                    ' List entries are handled as in the table of contents, but only pipes are
                    ' replaced. Without a list, the raw inner text overwrites the field, pipes
                    ' included.
                    If xmlNode.ChildNodes(_Cnt).InnerXml.Contains("rdf:li") Then
                        For _Cnt2 As Int16 = 0 To xmlNode.ChildNodes(_Cnt).ChildNodes(0).ChildNodes.Count - 1
                            Temp = xmlNode.ChildNodes(_Cnt).ChildNodes(0).ChildNodes(_Cnt2).InnerText.Replace("|", " ")
                            If _Cnt2 <> xmlNode.ChildNodes(_Cnt).ChildNodes(0).ChildNodes.Count - 1 Then
                                result.PGContributor = result.PGContributor & Temp & "|"
                            Else
                                result.PGContributor = result.PGContributor & Temp
                            End If
                        Next
                    Else
                        result.PGContributor = xmlNode.ChildNodes(_Cnt).InnerText
                    End If
                Case "dc:creator" 'There appears to be a bug in the rdf file where this node has the name dc:contributor
                    ' Same handling as dc:contributor, filling PGCreator instead.
                    If xmlNode.ChildNodes(_Cnt).InnerXml.Contains("rdf:li") Then
                        For _Cnt2 As Int16 = 0 To xmlNode.ChildNodes(_Cnt).ChildNodes(0).ChildNodes.Count - 1
                            Temp = xmlNode.ChildNodes(_Cnt).ChildNodes(0).ChildNodes(_Cnt2).InnerText.Replace("|", " ")
                            If _Cnt2 <> xmlNode.ChildNodes(_Cnt).ChildNodes(0).ChildNodes.Count - 1 Then
                                result.PGCreator = result.PGCreator & Temp & "|"
                            Else
                                result.PGCreator = result.PGCreator & Temp
                            End If
                        Next
                    Else
                        result.PGCreator = xmlNode.ChildNodes(_Cnt).InnerText
                    End If
                Case "dc:subject"
                    ' Subjects are taken only when the element contains LCSH markup; subjects in
                    ' any other scheme are skipped.
                    If xmlNode.ChildNodes(_Cnt).InnerXml.Contains("dcterms:LCSH") Then
                        If xmlNode.ChildNodes(_Cnt).InnerXml.Contains("rdf:li") Then
                            For _Cnt2 As Int16 = 0 To xmlNode.ChildNodes(_Cnt).ChildNodes(0).ChildNodes.Count - 1
                                Temp = xmlNode.ChildNodes(_Cnt).ChildNodes(0).ChildNodes(_Cnt2).InnerText.Replace(vbTab, " ").Replace("|", " ").Replace(vbCrLf, " -- ").Replace(" -- ", "|")
                                ' An entry ending in a line break becomes "Fiction -- ", then
                                ' "Fiction|", and the one trailing "|" is cut to give "Fiction".
                                If Temp.EndsWith("|") Then
                                    Temp = Temp.Substring(0, Temp.Length - 1)
                                End If
                                If _Cnt2 <> xmlNode.ChildNodes(_Cnt).ChildNodes(0).ChildNodes.Count - 1 Then
                                    result.PGSubject = result.PGSubject & Temp & "|"
                                Else
                                    result.PGSubject = result.PGSubject & Temp
                                End If
                            Next
                        Else
                            result.PGSubject = xmlNode.ChildNodes(_Cnt).InnerText.Replace(vbTab, " ").Replace("|", " ").Replace(vbCrLf, " -- ").Replace(" -- ", "|")
                        End If
                    End If
                Case "dc:language"
                    ' Stored in upper case, so "en" becomes "EN".
                    result.PGLanguage = xmlNode.ChildNodes(_Cnt).InnerText.ToUpper
                Case "dc:created"
                    result.PGCreated = xmlNode.ChildNodes(_Cnt).InnerText
                Case "dc:type"
                    ' Both branches store the current value, so the last dc:type wins.
                    If result.PGCategory = "" Then
                        result.PGCategory = xmlNode.ChildNodes(_Cnt).InnerText
                    Else
                        result.PGCategory = xmlNode.ChildNodes(_Cnt).InnerText
                    End If
                Case "dc:rights"
                    ' When the first attribute is rdf:resource, its value is stored instead of the
                    ' text; other attributes are ignored.
                    If xmlNode.ChildNodes(_Cnt).Attributes.Count > 0 Then
                        If xmlNode.ChildNodes(_Cnt).Attributes(0).Name = "rdf:resource" Then
                            result.PGRights = xmlNode.ChildNodes(_Cnt).Attributes(0).Value
                        Else
                            result.PGRights = xmlNode.ChildNodes(_Cnt).InnerText
                        End If
                    Else
                        result.PGRights = xmlNode.ChildNodes(_Cnt).InnerText
                    End If

                Case Else

            End Select

        Next

        Return result

    End Function



    ''' <summary>
    ''' Builds one RdfFile from a file element. rdf:about is read without a check, so it must be
    ''' present; it becomes the link, and the extension is derived from it.
    ''' </summary>
    Private Function getRdfFile(ByVal xmlNode As XmlNode) As RdfFile

        Dim result As New RdfFile
        Dim Temp As String = ""
        Dim _Cnt As Integer

        Dim _Parts() As String = Nothing

        result.PGLink = xmlNode.Attributes("rdf:about").Value
        ' The extension is taken only when the last "." comes after the last "/", so a dot in a
        ' directory name is not used. InStrRev is 1-based while Substring is 0-based, so the
        ' result starts just after the dot: for "dir/book.txt" the dot is at 9, and Substring(9)
        ' gives "txt".
        If InStrRev(result.PGLink, ".") > 0 And InStrRev(result.PGLink, "/") > 0 Then
            If InStrRev(result.PGLink, ".") > InStrRev(result.PGLink, "/") Then
                result.PGExtension = result.PGLink.Substring(InStrRev(result.PGLink, "."))
            End If
        End If

        For _Cnt = 0 To xmlNode.ChildNodes.Count - 1
            Temp = ""
            Select Case xmlNode.ChildNodes(_Cnt).Name
                Case "dc:format"
                    Temp = xmlNode.ChildNodes(_Cnt).InnerText

                    ' Only the first dc:format sets the type and only its second ";" part is
                    ' examined: "text/plain; charset=\"us-ascii\"" gives format "text/plain" and
                    ' encoding "us-ascii". A later dc:format matters only when it is exactly
                    ' "application/zip", which sets PGIsZipped to "1".
                    If result.PGFormat = "" Then
                        _Parts = Split(Temp, ";")
                        result.PGFormat = _Parts(0)


                        If _Parts.Length > 1 Then
                            If _Parts(1).Contains("charset=") Then
                                result.PGEncoding = _Parts(1).Replace("charset=", "").Replace(ControlChars.Quote, "").Trim
                            ElseIf _Parts(1).Contains("type=") Then
                                result.PGSubFormat = _Parts(1).Replace("type=", "").Replace(ControlChars.Quote, "").Trim
                            End If
                        End If
                    Else
                        If xmlNode.ChildNodes(_Cnt).InnerText = "application/zip" Then
                            result.PGIsZipped = "1"
                        End If
                    End If

                Case "dcterms:extent"
                    ' Stored as the text it appears as, with no conversion.
                    result.PGFileSize = xmlNode.ChildNodes(_Cnt).InnerText
                Case "dcterms:modified"
                    Temp = xmlNode.ChildNodes(_Cnt).InnerText
                    Dim temp2() As String
                    'This is just to change yyyy-mm-dd format to mm/dd/yyyy.
                    'This is not necessary and may not be desirable. Remove if desired.
                    temp2 = Split(Temp, "-")
                    ' Parts are reordered as second/third/first; a value that does not split into
                    ' exactly three parts is stored unchanged.
                    If temp2.Length = 3 Then
                        Temp = temp2(1) & "/" & temp2(2) & "/" & temp2(0)
                    End If
                    ' End of date format change code.
                    result.PGModified = Temp
                Case "dcterms:isFormatOf"
                    ' GetNamedItem returns Nothing when rdf:resource is absent, which throws here;
                    ' "#" is removed, so "#abc" is stored as "abc".
                    Temp = xmlNode.ChildNodes(_Cnt).Attributes.GetNamedItem("rdf:resource").Value.ToString
                    result.PGISFormatOf = Temp.Replace("#", "")
                Case Else
            End Select
        Next


        Return result

    End Function

End Class
