''' <summary>
''' Pairs a category number with its name, so the object's text form is the name alone.
''' </summary>
Public Class CategoriesListItem
    Private m_categoryid As Integer
    Private m_categoryname As String

    Public Sub New(ByVal categoryid As Integer, ByVal categoryname As String)
        Me.CategoryID = categoryid
        Me.CategoryName = categoryname
    End Sub
    ''' <summary>
    ''' Returns CategoryName unchanged. The field has no initializer, so a Nothing name passed to
    ''' the constructor yields Nothing here.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return Me.CategoryName
    End Function

    Property CategoryID() As Integer
        Get
            Return m_categoryid
        End Get
        Set(ByVal Value As Integer)
            m_categoryid = Value
        End Set
    End Property

    Property CategoryName() As String
        Get
            Return m_categoryname
        End Get
        Set(ByVal Value As String)
            m_categoryname = Value
        End Set
    End Property
End Class
