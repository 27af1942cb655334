Imports RRRDF_Utility

''' <summary>
''' The catalog job of 002 on the ADODB stand-in over SQLite, on a copy of the built
''' Template2.rrs.
''' </summary>
Public Class DatabaseTests
    Implements IDisposable

    ''' <summary>
    ''' Prefix that the converter is given and that ConnString builds on; it ends at "Data Source="
    ''' so the database path can follow directly.
    ''' </summary>
    Private Const Provider As String = "Provider=Microsoft.Jet.OLEDB.4.0;Jet OLEDB:Database Password = x;Data Source="
    ''' <summary>
    ''' A fresh GUID in the folder name gives each test instance its own folder, and Dispose deletes
    ''' it with everything inside.
    ''' </summary>
    Private ReadOnly m_dir As String = Path.Combine(Path.GetTempPath(), "DatabaseTests" & Guid.NewGuid().ToString("N"))
    Private ReadOnly m_template As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "bin", "Template2.rrs")
    Private ReadOnly m_db As String = Path.Combine(m_dir, "PGDB.pgd")

    ''' <summary>
    ''' xUnit makes a new instance for each test, so every test starts with a new, empty folder.
    ''' </summary>
    Public Sub New()
        Directory.CreateDirectory(m_dir)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(m_dir, True)
    End Sub

    Private ReadOnly Property ConnString As String
        Get
            ' The path is quoted so that spaces in the temp path stay in one value; GetRS reads
            ' through this string with Mode=Read.
            Return Provider & """" & m_db & """;Mode=Read"
        End Get
    End Property

    Private Function GetRS(ByVal sql As String) As ADODB.Recordset
        Return RRRDF_Utility.Module1.GetRS(sql, ConnString)
    End Function

    Private Function Open() As ADODB.Connection
        Dim cn As New ADODB.Connection
        ' The same string with "|Write" appended; GetCount is handed this open connection rather
        ' than a connection string.
        cn.Open(ConnString & "|Write")
        Return cn
    End Function

    <Fact>
    Public Sub RdfToAccessWritesAnEtextWithItsCreatorSubjectsAndFile()
        Dim feed As New RdfFeed
        feed.PGDescription = "2024-01-05"
        feed.PGeText = New RdfETexts
        feed.PGFile = New RdfFiles
        Dim etext As New RdfEText
        etext.PGeText = "etext98"
        etext.PGTitle = "A Tale of Two Cities"
        etext.PGCreator = "Dickens, Charles, 1812-1870"
        etext.PGSubject = "France -- History|London (England) -- Fiction"
        etext.PGLanguage = "en"
        etext.PGCreated = "1994-01-01"
        feed.PGeText.Add(etext)
        Dim file As New RdfFile
        file.PGISFormatOf = "#etext98"
        file.PGLink = "http://127.0.0.1/dirs/9/98/98.txt"
        file.PGFormat = "text/plain"
        file.PGFileSize = "792927"
        feed.PGFile.Add(file)

        Dim r As New RdfToAccess
        ' The pre step runs first with the same feed, provider, template and target; only the main
        ' step's result is asserted.
        r.RdfToAccessPre(feed, Provider, m_template, m_db)
        Assert.True(r.RdfToAccessMain(feed, Provider, m_template, m_db))

        Dim rs As ADODB.Recordset = GetRS("SELECT * FROM eTextTBL")
        Assert.Equal(1, rs.RecordCount)
        Assert.Equal("A Tale of Two Cities", rs.Fields("PG_Title").Value)
        Assert.Equal("01/01/1994", rs.Fields("PG_Created").Value)

        ' The join yields one row per creator link, so a count of 1 means the single creator
        ' string made one creator linked once; from "Dickens, Charles, 1812-1870" come the last
        ' name, "Charles Dickens" and 1812.
        rs = GetRS("SELECT * FROM CreatorTBL INNER JOIN CrossCreatorTBL ON CreatorTBL.PG_CreatorID = CrossCreatorTBL.PG_CreatorID")
        Assert.Equal(1, rs.RecordCount)
        Assert.Equal("Dickens", rs.Fields("PG_Creator_LName").Value)
        Assert.Equal("Charles Dickens", rs.Fields("PG_Creator_NormalizedName").Value)
        Assert.Equal(1812, rs.Fields("PG_Creator_BirthYear").Value)
        Assert.Equal("etext98", rs.Fields("PG_eTextID").Value)

        rs = GetRS("SELECT * FROM SubjectTBL ORDER BY PG_SubjectID")
        Assert.Equal(2, rs.RecordCount)
        ' rs(1) is the second column; ordering by PG_SubjectID puts the first part of the
        ' pipe-separated subject string first.
        Assert.Equal("France -- History", rs(1).Value)
        Assert.Equal(2, RRRDF_Utility.Module1.GetCount("CrossSubjectTBL", Open(), "WHERE PG_eTextID = ""etext98"""))

        rs = GetRS("SELECT * FROM FileTBL")
        ' PG_IsFormOf keeps the leading "#", and the size string "792927" is read back as a
        ' number.
        Assert.Equal("#etext98", rs.Fields("PG_IsFormOf").Value)
        Assert.Equal(792927, rs.Fields("PG_FileSize").Value)

        rs = GetRS("SELECT * FROM PGDescriptionTBL")
        ' The feed's description string is stored as the last-updated date, along with the state
        ' "Updated".
        Assert.Equal(#1/5/2024#, rs.Fields("PGLastUpdated").Value)
        Assert.Equal("Updated", rs.Fields("PGUpdateState").Value)
    End Sub

End Class
