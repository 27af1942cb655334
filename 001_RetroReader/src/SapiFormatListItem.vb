''' <summary>
''' Pairs a display name with an integer format ID. ToString returns the name, so a list control
''' that shows items by ToString displays the name while the ID stays reachable through
''' SapiFormatID.
''' </summary>
Public Class SapiFormatListItem

    Private m_sapiformatid As Integer
    Private m_sapiformatname As String

    Public Sub New(ByVal sapiformatname As String, ByVal sapiformatid As Integer)
        Me.SapiFormatID = sapiformatid
        Me.SapiFormatName = sapiformatname
    End Sub
    Public Overrides Function ToString() As String
        Return SapiFormatName
    End Function
    Public Property SapiFormatID() As Integer
        Get
            Return m_sapiformatid
        End Get
        Set(ByVal Value As Integer)
            m_sapiformatid = Value
        End Set
    End Property
    Public Property SapiFormatName() As String
        Get
            Return m_sapiformatname
        End Get
        Set(ByVal Value As String)
            m_sapiformatname = Value
        End Set
    End Property
End Class
