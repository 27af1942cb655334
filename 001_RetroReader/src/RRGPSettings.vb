''' <summary>
''' Holds four text values about a download: where it comes from, whether it succeeded, and the last
''' successful download and extract dates. Each is a plain string property with no parsing or
''' checks, so the dates and the success flag keep whatever text form the caller sets.
''' </summary>
Public Class RRGPSettings

    Private m_downloadfrom As String

    Property DownloadFrom() As String
        Get
            Return Me.m_downloadfrom
        End Get
        Set(ByVal value As String)
            Me.m_downloadfrom = value
        End Set
    End Property
    Private m_successful As String

    Property Successful() As String
        Get
            Return Me.m_successful
        End Get
        Set(ByVal value As String)
            Me.m_successful = value
        End Set
    End Property
    Private m_lastsuccessfuldownloaddate As String

    Property LastSuccessfulDownloadDate() As String
        Get
            Return Me.m_lastsuccessfuldownloaddate
        End Get
        Set(ByVal value As String)
            Me.m_lastsuccessfuldownloaddate = value
        End Set
    End Property
    Private m_lastsuccessfulextractdate As String

    Property LastSuccessfulExtractDate() As String
        Get
            Return Me.m_lastsuccessfulextractdate
        End Get
        Set(ByVal value As String)
            Me.m_lastsuccessfulextractdate = value
        End Set
    End Property
End Class
