''' <summary>
''' Fills an HTML template from an RdfFeed: %PGDescription% takes the feed description, and %Items%
''' takes one block per etext. Each block is ItemPrefix with its placeholders replaced, followed by
''' ItemSuffix unchanged. MaxItems limits how many etexts are used, taken from the start of the
''' list.
''' </summary>
Public Class RssHtmlMaker

    ''' <summary>
    ''' A negative value leaves the loop with nothing to run, so %Items% becomes empty.
    ''' </summary>
    Private m_maxItems As Integer = 0

    Public Property MaxItems() As Integer
        Get
            Return m_maxItems
        End Get
        Set(value As Integer)
            m_maxItems = value
        End Set
    End Property

    Public Function GetHtmlContents(ByVal Feed As RdfFeed, ByVal Template As String, ByVal ItemPrefix As String, ByVal ItemSuffix As String) As String


        Dim result As String = Template

        result = result.Replace("%PGDescription%", Feed.PGDescription)

        Dim AllItems As String = ""
        Dim Item As String = ""

        ' 0 or a value above the etext count means all items. The clamped value applies to
        ' this call only.
        Dim itemCount As Integer = Me.m_maxItems
        If Me.m_maxItems = 0 OrElse Me.m_maxItems > Feed.PGeText.Count Then
            itemCount = Feed.PGeText.Count
        End If

        For _cnt = 0 To itemCount - 1

            Item = ItemPrefix
            ' Each placeholder is replaced wherever it occurs in the prefix, and tokens the prefix
            ' lacks are simply not used.
            Item = Item.Replace("%eText%", Feed.PGeText(_cnt).PGeText)
            Item = Item.Replace("%PGFriendlyTitle%", Feed.PGeText(_cnt).PGFriendlyTitle)
            Item = Item.Replace("%PGCreator%", Feed.PGeText(_cnt).PGCreator)
            Item = Item.Replace("%Publisher%", Feed.PGeText(_cnt).PGPublisher)
            Item = Item.Replace("%Title%", Feed.PGeText(_cnt).PGTitle)
            AllItems = AllItems & Item
            Item = ItemSuffix
            AllItems = AllItems & Item
        Next

        result = result.Replace("%Items%", AllItems)
        Return result

    End Function

End Class
