Imports RRRDF_Utility

''' <summary>
''' The catalog job of 002 on the ADODB stand-in over SQLite, and the recordset and Jet SQL rules
''' that both programs' database work rests on. Each test works on its own copy of the built
''' Template2.rrs.
''' </summary>
Public Class DatabaseTests
    Implements IDisposable

    Private Const Provider As String = "Provider=Microsoft.Jet.OLEDB.4.0;Jet OLEDB:Database Password = x;Data Source="
    Private ReadOnly m_dir As String = Path.Combine(Path.GetTempPath(), "DatabaseTests" & Guid.NewGuid().ToString("N"))
    Private ReadOnly m_template As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "bin", "Template2.rrs")
    Private ReadOnly m_db As String = Path.Combine(m_dir, "PGDB.pgd")

    Public Sub New()
        Directory.CreateDirectory(m_dir)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(m_dir, True)
    End Sub

    Private ReadOnly Property ConnString As String
        Get
            Return Provider & """" & m_db & """;Mode=Read"
        End Get
    End Property

    Private Function GetRS(ByVal sql As String) As ADODB.Recordset
        Return RRRDF_Utility.Module1.GetRS(sql, ConnString)
    End Function

    Private Function Open() As ADODB.Connection
        Dim cn As New ADODB.Connection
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
        r.RdfToAccessPre(feed, Provider, m_template, m_db)
        Assert.True(r.RdfToAccessMain(feed, Provider, m_template, m_db))

        Dim rs As ADODB.Recordset = GetRS("SELECT * FROM eTextTBL")
        Assert.Equal(1, rs.RecordCount)
        Assert.Equal("A Tale of Two Cities", rs.Fields("PG_Title").Value)
        Assert.Equal("01/01/1994", rs.Fields("PG_Created").Value)

        rs = GetRS("SELECT * FROM CreatorTBL INNER JOIN CrossCreatorTBL ON CreatorTBL.PG_CreatorID = CrossCreatorTBL.PG_CreatorID")
        Assert.Equal(1, rs.RecordCount)
        Assert.Equal("Dickens", rs.Fields("PG_Creator_LName").Value)
        Assert.Equal("Charles Dickens", rs.Fields("PG_Creator_NormalizedName").Value)
        Assert.Equal(1812, rs.Fields("PG_Creator_BirthYear").Value)
        Assert.Equal("etext98", rs.Fields("PG_eTextID").Value)

        rs = GetRS("SELECT * FROM SubjectTBL ORDER BY PG_SubjectID")
        Assert.Equal(2, rs.RecordCount)
        Assert.Equal("France -- History", rs(1).Value)
        Assert.Equal(2, RRRDF_Utility.Module1.GetCount("CrossSubjectTBL", Open(), "WHERE PG_eTextID = ""etext98"""))

        rs = GetRS("SELECT * FROM FileTBL")
        Assert.Equal("#etext98", rs.Fields("PG_IsFormOf").Value)
        Assert.Equal(792927, rs.Fields("PG_FileSize").Value)

        rs = GetRS("SELECT * FROM PGDescriptionTBL")
        Assert.Equal(#1/5/2024#, rs.Fields("PGLastUpdated").Value)
        Assert.Equal("Updated", rs.Fields("PGUpdateState").Value)
    End Sub

    <Fact>
    Public Sub FilterAndMoveWorkOnTheRowsHeldInMemory()
        System.IO.File.Copy(m_template, m_db)
        Dim cn As ADODB.Connection = Open()
        cn.Execute("INSERT INTO SubjectTBL (PG_SubjectID, PG_Subject) VALUES (1, ""Poetry"")")
        cn.Execute("INSERT INTO SubjectTBL (PG_SubjectID, PG_Subject) VALUES (2, ""History"")")
        cn.Execute("INSERT INTO SubjectTBL (PG_SubjectID, PG_Subject) VALUES (3, ""Fiction"")")
        cn.Close()

        Dim rs As ADODB.Recordset = GetRS("SELECT * FROM SubjectTBL ORDER BY PG_Subject")
        Assert.Null(rs.ActiveConnection)
        rs.Filter = "PG_Subject = 'history'"
        Assert.Equal(1, rs.RecordCount)
        Assert.Equal(2, rs.Fields("PG_SubjectID").Value)
        rs.Filter = "PG_SubjectID=1"
        Assert.Equal("Poetry", rs.Fields("PG_Subject").Value)

        rs.Filter = ADODB.FilterGroupEnum.adFilterNone
        Assert.Equal(3, rs.RecordCount)
        rs.Move(2, ADODB.BookmarkEnum.adBookmarkFirst)
        Assert.Equal(3, rs.AbsolutePosition)
        Assert.Equal("Poetry", rs("PG_Subject").Value)
        rs.MoveNext()
        Assert.True(rs.EOF)
        Assert.Throws(Of InvalidOperationException)(Sub() rs.MoveNext())
        rs.MoveFirst()
        rs.MovePrevious()
        Assert.True(rs.BOF)
        rs.Sort = "PG_SubjectID DESC"
        Assert.Equal("Fiction", rs(1).Value)
        rs.MoveLast()
        Assert.Equal("Poetry", rs(1).Value)
    End Sub

    <Fact>
    Public Sub AddNewAndUpdateBatchReachTheTable()
        System.IO.File.Copy(m_template, m_db)
        Dim cn As ADODB.Connection = Open()
        cn.Execute("INSERT INTO SubjectTBL (PG_SubjectID, PG_Subject) VALUES (1, 'Poetry')")
        Dim rs As New ADODB.Recordset
        rs.Open("SELECT * FROM SubjectTBL", cn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockBatchOptimistic, ADODB.CommandTypeEnum.adCmdText)

        rs.AddNew()
        rs.Fields("PG_SubjectID").Value = 2
        rs.Fields("PG_Subject").Value = "History"
        Assert.Equal(0, RRRDF_Utility.Module1.GetCount("SubjectTBL", cn, "WHERE PG_SubjectID = 2"))
        rs.UpdateBatch()
        Assert.Equal(1, RRRDF_Utility.Module1.GetCount("SubjectTBL", cn, "WHERE PG_SubjectID = 2"))

        ' The new row, once written, is changed in place rather than added again.
        rs.Fields("PG_Subject").Value = "Modern History"
        rs.UpdateBatch(ADODB.AffectEnum.adAffectCurrent)
        rs.MoveFirst()
        rs.Fields("PG_Subject").Value = "Verse"
        Assert.Equal("Poetry", rs.Fields("PG_Subject").UnderlyingValue)
        rs.CancelUpdate()
        Assert.Equal("Poetry", rs.Fields("PG_Subject").Value)
        rs.UpdateBatch()

        rs = GetRS("SELECT PG_Subject FROM SubjectTBL ORDER BY PG_SubjectID")
        Assert.Equal(2, rs.RecordCount)
        Assert.Equal("Poetry", rs(0).Value)
        rs.MoveNext()
        Assert.Equal("Modern History", rs(0).Value)
    End Sub

    <Fact>
    Public Sub JetSqlRunsAsTheFilesWriteIt()
        System.IO.File.Copy(m_template, m_db)
        Dim cn As ADODB.Connection = Open()
        cn.Execute("ALTER TABLE SubjectTBL ALTER COLUMN PG_Subject Text(255)")
        cn.Execute("ALTER TABLE SubjectTBL ADD COLUMN PG_Checked BIT")
        cn.Execute("ALTER TABLE SubjectTBL ADD COLUMN PG_Seen Date")
        cn.Execute("ALTER TABLE SubjectTBL ADD COLUMN PG_Note Note")
        cn.Execute("INSERT INTO SubjectTBL (PG_SubjectID, PG_Subject, PG_Checked, PG_Seen) VALUES (1, ""Children's """"Classics"""""", True, #12/31/2009#)")
        cn.Execute("INSERT INTO SubjectTBL (PG_SubjectID, PG_Subject) VALUES (2, 'Poetry')")
        cn.Execute("UPDATE SubjectTBL SET SubjectTBL.PG_Note = ""1999"" WHERE SubjectTBL.PG_SubjectID = 1")

        Dim rs As ADODB.Recordset = GetRS("SELECT * FROM SubjectTBL WHERE PG_Seen = #12/31/2009#")
        Assert.Equal("Children's ""Classics""", rs.Fields("PG_Subject").Value)
        Assert.Equal(True, rs.Fields("PG_Checked").Value)
        Assert.Equal(ADODB.DataTypeEnum.adBoolean, rs.Fields("PG_Checked").Type)
        Assert.Equal(#12/31/2009#, rs.Fields("PG_Seen").Value)
        Assert.Equal("1999", rs.Fields("PG_Note").Value)

        cn.Execute("DELETE * FROM SubjectTBL WHERE PG_SubjectID = 1")
        Assert.Equal(1, RRRDF_Utility.Module1.GetCount("SubjectTBL", cn, ""))
        ' A BIT left unset is False, never Null.
        Assert.Equal(False, GetRS("SELECT PG_Checked FROM SubjectTBL")(0).Value)
        ' A statement run through Recordset.Open leaves the recordset closed.
        rs = New ADODB.Recordset
        rs.Open("DELETE * FROM SubjectTBL", cn)
        Assert.Equal(ADODB.ObjectStateEnum.adStateClosed, rs.State)
        Assert.Equal(0, RRRDF_Utility.Module1.GetCount("SubjectTBL", cn, ""))
    End Sub

End Class
