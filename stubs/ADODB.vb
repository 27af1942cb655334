' Stand-in for ADODB (ActiveX Data Objects) over the Jet engine, neither of which exists here.
' It is a stand-in: recordsets are client-side cursors held in memory, read from and written back
' to SQLite files through Mono.Data.Sqlite, and the Jet SQL that the programs write is translated
' for SQLite on the way (JetSql below).
Imports System.Globalization
Imports System.Text
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace ADODB

    Public Enum ObjectStateEnum
        adStateClosed = 0
        adStateOpen = 1
    End Enum

    Public Enum CursorLocationEnum
        adUseClient = 3
    End Enum

    Public Enum CursorTypeEnum
        adOpenForwardOnly = 0
        adOpenDynamic = 2
        adOpenStatic = 3
    End Enum

    Public Enum LockTypeEnum
        adLockReadOnly = 1
        adLockOptimistic = 3
        adLockBatchOptimistic = 4
    End Enum

    Public Enum CommandTypeEnum
        adCmdText = 1
    End Enum

    Public Enum BookmarkEnum
        adBookmarkFirst = 1
    End Enum

    Public Enum MarshalOptionsEnum
        adMarshalAll = 0
        adMarshalModifiedOnly = 1
    End Enum

    Public Enum AffectEnum
        adAffectCurrent = 1
        adAffectAll = 3
    End Enum

    Public Enum FilterGroupEnum
        adFilterNone = 0
    End Enum

    ''' <summary>
    ''' The types a field reports: those the callers name, and those Jet columns read as.
    ''' </summary>
    Public Enum DataTypeEnum
        adInteger = 3
        adDouble = 5
        adDate = 7
        adBoolean = 11
        adVariant = 12
        adVarChar = 200
        adVarWChar = 202
        adLongVarWChar = 203
    End Enum

    Public Enum FieldAttributeEnum
        adFldUpdatable = 4
    End Enum

    Public Enum ExecuteOptionEnum
        adExecuteNoRecords = 128
    End Enum

    Public Enum ParameterDirectionEnum
        adParamInput = 1
    End Enum

    Public Class Parameter
        Public Property Name As String
        Public Property Value As Object
    End Class

    Public Class Parameters
        Inherits List(Of Parameter)

        Public Sub Append(ByVal Item As Parameter)
            Add(Item)
        End Sub
    End Class

    ''' <summary>
    ''' A statement whose ? marks take the values of its parameters, in order, as SQLite
    ''' parameters.
    ''' </summary>
    Public Class Command
        Public Property ActiveConnection As Connection
        Public Property CommandText As String
        Public ReadOnly Property Parameters As New Parameters

        Public Function CreateParameter(Optional ByVal Name As String = "", Optional ByVal Type As DataTypeEnum = DataTypeEnum.adVariant, Optional ByVal Direction As ParameterDirectionEnum = ParameterDirectionEnum.adParamInput, Optional ByVal Size As Integer = 0, Optional ByVal Value As Object = Nothing) As Parameter
            Return New Parameter With {.Name = Name, .Value = Value}
        End Function

        Public Function Execute() As Integer
            Using cmd As New SqliteCommand(JetSql.ToSqlite(CommandText), ActiveConnection.Db)
                Return Bind(cmd, Parameters).ExecuteNonQuery()
            End Using
        End Function

        Friend Shared Function Bind(ByVal cmd As SqliteCommand, ByVal params As Parameters) As SqliteCommand
            If params IsNot Nothing Then
                For Each p As Parameter In params
                    cmd.Parameters.Add(New SqliteParameter(System.Data.DbType.Object, p.Value))
                Next
            End If
            Return cmd
        End Function
    End Class

    Public Class Connection
        Friend Db As SqliteConnection

        Public Property CursorLocation As CursorLocationEnum = CursorLocationEnum.adUseClient

        Public ReadOnly Property State As ObjectStateEnum
            Get
                Return If(Db Is Nothing, ObjectStateEnum.adStateClosed, ObjectStateEnum.adStateOpen)
            End Get
        End Property

        ''' <summary>
        ''' Opens the file named by the Data Source of a Jet connection string; the provider, the
        ''' password and Mode have no meaning for SQLite. A missing file is an error, as with Jet.
        ''' </summary>
        Public Sub Open(Optional ByVal ConnectionString As String = "", Optional ByVal UserID As String = "", Optional ByVal Password As String = "", Optional ByVal Options As Integer = -1)
            Db = New SqliteConnection(SqliteConnectionString(ConnectionString))
            Db.Open()
        End Sub

        Public Function Execute(ByVal CommandText As String, Optional ByRef RecordsAffected As Object = Nothing, Optional ByVal Options As Integer = -1) As Recordset
            Dim rs As New Recordset
            If JetSql.IsQuery(CommandText) Then
                rs.Open(CommandText, Me)
            Else
                RecordsAffected = Exec(CommandText)
            End If
            Return rs
        End Function

        Public Sub Close()
            Db.Dispose()
            Db = Nothing
        End Sub

        Friend Shared Function DataSource(ByVal jet As String) As String
            Dim m As Match = Regex.Match(jet, "Data Source\s*=\s*(""[^""]*""|[^;]*)", RegexOptions.IgnoreCase)
            Return m.Groups(1).Value.Trim().Trim(""""c).Replace("\"c, Path.DirectorySeparatorChar)
        End Function

        Friend Shared Function SqliteConnectionString(ByVal jet As String) As String
            Dim b As New SqliteConnectionStringBuilder
            b.DataSource = DataSource(jet)
            b.FailIfMissing = True
            ' Each of the programs' statements is its own transaction; not waiting for the disk
            ' after each keeps a catalog of thousands of rows from taking hours.
            b.SyncMode = SynchronizationModes.Off
            Return b.ToString()
        End Function

        Friend Function Exec(ByVal sql As String) As Integer
            Dim s As String = JetSql.ToSqlite(sql)
            If s Is Nothing Then Return 0
            Using cmd As New SqliteCommand(s, Db)
                Return cmd.ExecuteNonQuery()
            End Using
        End Function

        ''' <summary>
        ''' Reads every row of a SELECT, whose ? marks take the values of params. A SELECT of plain
        ''' columns from one table also reads each row's rowid, so that its rows can be written back.
        ''' </summary>
        Friend Function Query(ByVal sql As String, Optional ByVal params As Parameters = Nothing) As RowSet
            Dim s As String = JetSql.ToSqlite(sql)
            Dim rows As New RowSet
            Dim m As Match = Regex.Match(s, "^SELECT\s+(?!DISTINCT\b)[^(]*?\sFROM\s+(\[?\w+\]?)\s*((WHERE|ORDER)\b.*)?$", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            Dim first As Integer = 0
            If m.Success Then
                rows.Table = m.Groups(1).Value
                s = "SELECT rowid, " & s.Substring(6).TrimStart()
                first = 1
            End If
            Using cmd As New SqliteCommand(s, Db), rd As SqliteDataReader = Command.Bind(cmd, params).ExecuteReader()
                For i As Integer = first To rd.FieldCount - 1
                    rows.Names.Add(rd.GetName(i))
                    rows.Types.Add(JetSql.FieldType(rd.GetDataTypeName(i)))
                Next
                QualifyRepeatedNames(rows.Names, rd, first, s)
                While rd.Read()
                    Dim r As New Row
                    ReDim r.Values(rows.Names.Count - 1)
                    For i As Integer = first To rd.FieldCount - 1
                        r.Values(i - first) = Field.AsType(rd.GetValue(i), rows.Types(i - first))
                    Next
                    If first = 1 Then r.RowId = rd.GetValue(0)
                    r.Orig = CType(r.Values.Clone(), Object())
                    rows.Rows.Add(r)
                End While
            End Using
            Return rows
        End Function

        ''' <summary>
        ''' A name that more than one table of a join gives (SELECT * FROM eTextTBL AS eT LEFT
        ''' JOIN ...) is read, as Jet names it, with its table's alias in front: "eT.PG_EtextID".
        ''' </summary>
        Private Shared Sub QualifyRepeatedNames(ByVal names As List(Of String), ByVal rd As SqliteDataReader, ByVal first As Integer, ByVal sql As String)
            Dim repeated As List(Of String) = names.FindAll(Function(n) names.FindAll(Function(o) String.Equals(o, n, StringComparison.OrdinalIgnoreCase)).Count > 1)
            If repeated.Count = 0 Then Exit Sub
            Dim schema As System.Data.DataTable = rd.GetSchemaTable()
            For i As Integer = 0 To names.Count - 1
                If repeated.Contains(names(i)) Then
                    Dim table As String = CStr(schema.Rows(i + first)("BaseTableName"))
                    Dim m As Match = Regex.Match(sql, "\b" & table & "\s+AS\s+(\w+)", RegexOptions.IgnoreCase)
                    names(i) = If(m.Success, m.Groups(1).Value, table) & "." & names(i)
                End If
            Next
        End Sub
    End Class

    Public Class ConnectionClass
        Inherits Connection
    End Class

    ''' <summary>
    ''' One row of a recordset. Orig holds the values the table has (Nothing for a row not yet
    ''' written); Dirty marks changes not yet written.
    ''' </summary>
    Friend Class Row
        Public Values() As Object
        Public Orig() As Object
        Public RowId As Object
        Public Dirty As Boolean
    End Class

    ''' <summary>
    ''' The columns and rows that a recordset and its clones share. Table is the table the rows
    ''' are written back to, Nothing when they can't be.
    ''' </summary>
    Friend Class RowSet
        Public Names As New List(Of String)
        Public Types As New List(Of DataTypeEnum)
        Public Rows As New List(Of Row)
        Public Table As String
    End Class

    Public Class Recordset
        Friend Data As New RowSet
        Private m_view As New List(Of Row)
        Private m_pos As Integer
        Private m_conn As Connection
        Private m_ownConn As Boolean
        Private m_open As Boolean
        Private m_filter As Object = FilterGroupEnum.adFilterNone
        Private m_sort As String = ""
        Private m_params As Parameters

        Public Property CursorLocation As CursorLocationEnum = CursorLocationEnum.adUseClient
        Public Property CursorType As CursorTypeEnum = CursorTypeEnum.adOpenForwardOnly
        Public Property LockType As LockTypeEnum = LockTypeEnum.adLockReadOnly
        Public Property MarshalOptions As MarshalOptionsEnum
        Public Property Source As String

        ''' <summary>
        ''' A Connection, a connection string (the recordset then opens its own connection) or
        ''' Nothing, which detaches the rows from the database.
        ''' </summary>
        Public Property ActiveConnection As Object
            Get
                Return m_conn
            End Get
            Set(ByVal value As Object)
                let_ActiveConnection(value)
            End Set
        End Property

        Public Sub let_ActiveConnection(ByVal value As Object)
            If m_ownConn AndAlso m_conn.State = ObjectStateEnum.adStateOpen Then m_conn.Close()
            m_ownConn = TypeOf value Is String
            If m_ownConn Then
                m_conn = New Connection
                m_conn.Open(CStr(value))
            Else
                m_conn = CType(value, Connection)
            End If
        End Sub

        Public ReadOnly Property State As ObjectStateEnum
            Get
                Return If(m_open, ObjectStateEnum.adStateOpen, ObjectStateEnum.adStateClosed)
            End Get
        End Property

        Public ReadOnly Property Fields As Fields
            Get
                Return New Fields(Me)
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal Index As Object) As Field
            Get
                Return Fields(Index)
            End Get
        End Property

        ''' <summary>
        ''' A SELECT (or a table name) loads its rows; any other statement just runs, and the
        ''' recordset stays closed. With no source at all, the recordset is the one built with
        ''' Fields.Append. A Command as the source gives its text, its parameters and its connection.
        ''' </summary>
        Public Sub Open(Optional ByVal Source As Object = Nothing, Optional ByVal ActiveConnection As Object = Nothing, Optional ByVal CursorType As Integer = -1, Optional ByVal LockType As Integer = -1, Optional ByVal Options As Integer = -1)
            Dim cmd As Command = TryCast(Source, Command)
            If cmd IsNot Nothing Then
                ActiveConnection = cmd.ActiveConnection
                Source = cmd.CommandText
            End If
            m_params = If(cmd Is Nothing, Nothing, cmd.Parameters)
            If Source IsNot Nothing Then Me.Source = CStr(Source)
            If ActiveConnection IsNot Nothing Then let_ActiveConnection(ActiveConnection)
            If CursorType <> -1 Then Me.CursorType = CType(CursorType, CursorTypeEnum)
            If LockType <> -1 Then Me.LockType = CType(LockType, LockTypeEnum)
            If String.IsNullOrEmpty(Me.Source) Then
                Data.Rows.Clear()
            Else
                Dim sql As String = Me.Source.Trim()
                If Not sql.Contains(" ") Then sql = "SELECT * FROM " & sql
                If Not JetSql.IsQuery(sql) Then
                    m_conn.Exec(sql)
                    Return
                End If
                Data = m_conn.Query(sql, m_params)
            End If
            m_open = True
            m_filter = FilterGroupEnum.adFilterNone
            m_sort = ""
            Refresh()
        End Sub

        Public Sub Close()
            m_open = False
            m_view = New List(Of Row)
            If m_ownConn Then
                If m_conn.State = ObjectStateEnum.adStateOpen Then m_conn.Close()
                m_conn = Nothing
                m_ownConn = False
            End If
        End Sub

        Public Sub Requery(Optional ByVal Options As Integer = -1)
            Data = m_conn.Query(Source, m_params)
            Refresh()
        End Sub

        ''' <summary>
        ''' A second cursor over the same rows, without the filter or sort of this one.
        ''' </summary>
        Public Function Clone(Optional ByVal LockType As Integer = -1) As Recordset
            Dim c As New Recordset
            c.Data = Data
            c.m_conn = m_conn
            c.Source = Source
            c.LockType = If(LockType = -1, Me.LockType, CType(LockType, LockTypeEnum))
            c.m_open = True
            c.Refresh()
            Return c
        End Function

        Public ReadOnly Property BOF As Boolean
            Get
                Return m_pos < 0 OrElse m_view.Count = 0
            End Get
        End Property

        Public ReadOnly Property EOF As Boolean
            Get
                Return m_pos >= m_view.Count
            End Get
        End Property

        Public ReadOnly Property RecordCount As Integer
            Get
                Return m_view.Count
            End Get
        End Property

        ''' <summary>
        ''' 1 for the first row; -2 before the first (BOF), -3 after the last (EOF).
        ''' </summary>
        Public ReadOnly Property AbsolutePosition As Integer
            Get
                If BOF Then Return -2
                If EOF Then Return -3
                Return m_pos + 1
            End Get
        End Property

        Public Property Bookmark As Object
            Get
                Return CurrentRow
            End Get
            Set(ByVal value As Object)
                m_pos = m_view.IndexOf(CType(value, Row))
            End Set
        End Property

        ''' <summary>
        ''' Moves NumRecords rows from the current row, or from the first row when Start is
        ''' adBookmarkFirst. Moving past either end leaves BOF or EOF.
        ''' </summary>
        Public Sub Move(ByVal NumRecords As Integer, Optional ByVal Start As Object = Nothing)
            Dim from As Integer = If(Start IsNot Nothing AndAlso CInt(Start) = BookmarkEnum.adBookmarkFirst, 0, m_pos)
            m_pos = Math.Max(-1, Math.Min(m_view.Count, from + NumRecords))
        End Sub

        Public Sub MoveFirst()
            m_pos = 0
        End Sub

        Public Sub MoveLast()
            m_pos = Math.Max(0, m_view.Count - 1)
        End Sub

        Public Sub MoveNext()
            If EOF Then Throw New InvalidOperationException(NoCurrentRow)
            m_pos += 1
        End Sub

        Public Sub MovePrevious()
            If BOF Then Throw New InvalidOperationException(NoCurrentRow)
            m_pos -= 1
        End Sub

        ''' <summary>
        ''' adFilterNone (or "") shows every row; a string "Column = value" shows the rows whose
        ''' column equals the value (a number, or text in single quotes, compared without regard
        ''' to case). Setting it moves to the first row shown.
        ''' </summary>
        Public Property Filter As Object
            Get
                Return m_filter
            End Get
            Set(ByVal value As Object)
                m_filter = value
                Refresh()
            End Set
        End Property

        ''' <summary>
        ''' Column names separated by commas, each optionally followed by ASC or DESC.
        ''' </summary>
        Public Property Sort As String
            Get
                Return m_sort
            End Get
            Set(ByVal value As String)
                m_sort = value
                Refresh()
            End Set
        End Property

        ''' <summary>
        ''' A new row at the end, current and empty until its fields are set. It reaches the table
        ''' with Update or UpdateBatch.
        ''' </summary>
        Public Sub AddNew(Optional ByVal FieldList As Object = Nothing, Optional ByVal Values As Object = Nothing)
            Dim r As New Row
            ReDim r.Values(Data.Names.Count - 1)
            For i As Integer = 0 To r.Values.Length - 1
                r.Values(i) = DBNull.Value
            Next
            r.Dirty = True
            Data.Rows.Add(r)
            m_view.Add(r)
            m_pos = m_view.Count - 1
        End Sub

        ''' <summary>
        ''' Writes the current row to the table at once, unless the lock type is batch optimistic,
        ''' which keeps it for UpdateBatch.
        ''' </summary>
        Public Sub Update(Optional ByVal Fields As Object = Nothing, Optional ByVal Values As Object = Nothing)
            If LockType <> LockTypeEnum.adLockBatchOptimistic Then Save(CurrentRow)
        End Sub

        Public Sub UpdateBatch(Optional ByVal AffectRecords As AffectEnum = AffectEnum.adAffectAll)
            If AffectRecords = AffectEnum.adAffectCurrent Then
                Save(CurrentRow)
            Else
                For Each r As Row In Data.Rows.ToArray()
                    Save(r)
                Next
            End If
        End Sub

        ''' <summary>
        ''' Drops the changes to the current row, or the row itself if it is new.
        ''' </summary>
        Public Sub CancelUpdate()
            Dim r As Row = CurrentRow
            If r.Orig Is Nothing Then
                Data.Rows.Remove(r)
                m_view.Remove(r)
            Else
                r.Values = CType(r.Orig.Clone(), Object())
                r.Dirty = False
            End If
        End Sub

        Private Const NoCurrentRow As String = "Either BOF or EOF is True, or the current record has been deleted."

        Friend ReadOnly Property CurrentRow As Row
            Get
                If BOF OrElse EOF Then Throw New InvalidOperationException(NoCurrentRow)
                Return m_view(m_pos)
            End Get
        End Property

        ''' <summary>
        ''' Writes a changed row to its table with parameters: an INSERT for a new row, an UPDATE
        ''' of the changed columns by rowid for one read from the table. Rows of a recordset with
        ''' no table or no connection are only kept in memory.
        ''' </summary>
        Private Sub Save(ByVal r As Row)
            If Not r.Dirty Then Return
            If m_conn IsNot Nothing AndAlso Data.Table IsNot Nothing Then
                Using cmd As New SqliteCommand("", m_conn.Db)
                    Dim cols As New List(Of String)
                    For i As Integer = 0 To Data.Names.Count - 1
                        If If(r.Orig Is Nothing, IsDBNull(r.Values(i)), Equals(r.Values(i), r.Orig(i))) Then Continue For
                        cols.Add("[" & Data.Names(i) & "]")
                        cmd.Parameters.AddWithValue("@p" & cols.Count, JetSql.ToParameter(r.Values(i)))
                    Next
                    If r.Orig Is Nothing Then
                        Dim names As New List(Of String)
                        For i As Integer = 1 To cols.Count
                            names.Add("@p" & i)
                        Next
                        cmd.CommandText = "INSERT INTO " & Data.Table & If(cols.Count = 0, " DEFAULT VALUES", " (" & String.Join(", ", cols) & ") VALUES (" & String.Join(", ", names) & ")")
                        cmd.ExecuteNonQuery()
                        cmd.CommandText = "SELECT last_insert_rowid()"
                        r.RowId = cmd.ExecuteScalar()
                    ElseIf cols.Count > 0 Then
                        For i As Integer = 0 To cols.Count - 1
                            cols(i) = cols(i) & " = @p" & (i + 1)
                        Next
                        cmd.CommandText = "UPDATE " & Data.Table & " SET " & String.Join(", ", cols) & " WHERE rowid = @rowid"
                        cmd.Parameters.AddWithValue("@rowid", r.RowId)
                        cmd.ExecuteNonQuery()
                    End If
                End Using
            End If
            r.Orig = CType(r.Values.Clone(), Object())
            r.Dirty = False
        End Sub

        ''' <summary>
        ''' Rebuilds the rows this cursor shows from the filter and sort, and moves to the first.
        ''' </summary>
        Private Sub Refresh()
            m_view = New List(Of Row)
            Dim col As Integer = -1
            Dim text As String = Nothing
            Dim quoted As Boolean
            If TypeOf m_filter Is String AndAlso CStr(m_filter).Trim() <> "" Then
                Dim m As Match = Regex.Match(CStr(m_filter), "^\s*\[?(\w+)\]?\s*=\s*('(?:[^']|'')*'|\S+)\s*$")
                If Not m.Success Then Throw New ArgumentException("Filter not understood: " & CStr(m_filter))
                col = Fields(m.Groups(1).Value).Index
                text = m.Groups(2).Value
                quoted = text.StartsWith("'")
                If quoted Then text = text.Substring(1, text.Length - 2).Replace("''", "'")
            End If
            For Each r As Row In Data.Rows
                If col < 0 Then
                    m_view.Add(r)
                ElseIf Not IsDBNull(r.Values(col)) Then
                    Dim v As Object = r.Values(col)
                    If String.Equals(Convert.ToString(v, CultureInfo.InvariantCulture), text, StringComparison.OrdinalIgnoreCase) OrElse
                       (Not quoted AndAlso Not TypeOf v Is String AndAlso IsNumeric(v) AndAlso IsNumeric(text) AndAlso CDbl(v) = Val(text)) Then m_view.Add(r)
                End If
            Next
            If m_sort.Trim() <> "" Then
                Dim keys As New List(Of Integer)
                Dim desc As New List(Of Boolean)
                For Each part As String In m_sort.Split(","c)
                    Dim words() As String = part.Trim().Split({" "c}, StringSplitOptions.RemoveEmptyEntries)
                    keys.Add(Fields(words(0)).Index)
                    desc.Add(words.Length > 1 AndAlso words(1).ToUpperInvariant() = "DESC")
                Next
                m_view = System.Linq.Enumerable.ToList(System.Linq.Enumerable.OrderBy(m_view, Function(r) r, Comparer(Of Row).Create(
                    Function(a, b)
                        For k As Integer = 0 To keys.Count - 1
                            Dim c As Integer = CompareValues(a.Values(keys(k)), b.Values(keys(k)))
                            If c <> 0 Then Return If(desc(k), -c, c)
                        Next
                        Return 0
                    End Function)))
            End If
            m_pos = 0
        End Sub

        Private Shared Function CompareValues(ByVal a As Object, ByVal b As Object) As Integer
            If IsDBNull(a) OrElse IsDBNull(b) Then Return If(IsDBNull(a), 0, 1) - If(IsDBNull(b), 0, 1)
            If TypeOf a Is String OrElse TypeOf b Is String Then Return String.Compare(CStr(a), CStr(b), StringComparison.CurrentCultureIgnoreCase)
            Return Collections.Comparer.Default.Compare(a, b)
        End Function
    End Class

    Public Class Fields
        Private ReadOnly m_rs As Recordset

        Friend Sub New(ByVal rs As Recordset)
            m_rs = rs
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return m_rs.Data.Names.Count
            End Get
        End Property

        ''' <summary>
        ''' A field by its name (without regard to case) or by its position from 0.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal Index As Object) As Field
            Get
                Dim i As Integer
                If TypeOf Index Is String Then
                    i = m_rs.Data.Names.FindIndex(Function(n) String.Equals(n, CStr(Index), StringComparison.OrdinalIgnoreCase))
                Else
                    i = CInt(Index)
                End If
                If i < 0 OrElse i >= Count Then Throw New IndexOutOfRangeException("Item cannot be found in the collection corresponding to the requested name or ordinal: " & CStr(Index))
                Return New Field(m_rs, i)
            End Get
        End Property

        ''' <summary>
        ''' Adds a column to a recordset that is then opened with no source, to hold rows in
        ''' memory only.
        ''' </summary>
        Public Sub Append(ByVal Name As String, ByVal Type As DataTypeEnum, Optional ByVal DefinedSize As Integer = 0, Optional ByVal Attrib As Integer = -1)
            m_rs.Data.Names.Add(Name)
            m_rs.Data.Types.Add(Type)
        End Sub
    End Class

    Public Class Field
        Private ReadOnly m_rs As Recordset
        Friend ReadOnly Index As Integer

        Friend Sub New(ByVal rs As Recordset, ByVal i As Integer)
            m_rs = rs
            Index = i
        End Sub

        Public ReadOnly Property Name As String
            Get
                Return m_rs.Data.Names(Index)
            End Get
        End Property

        Public ReadOnly Property Type As DataTypeEnum
            Get
                Return m_rs.Data.Types(Index)
            End Get
        End Property

        ''' <summary>
        ''' The current row's value; a value set is converted to the field's type, as ADO does.
        ''' </summary>
        Public Property Value As Object
            Get
                Return m_rs.CurrentRow.Values(Index)
            End Get
            Set(ByVal v As Object)
                Dim r As Row = m_rs.CurrentRow
                r.Values(Index) = AsType(v, Type)
                r.Dirty = True
            End Set
        End Property

        ''' <summary>
        ''' The value as the table holds it, before changes not yet written.
        ''' </summary>
        Public ReadOnly Property UnderlyingValue As Object
            Get
                Dim r As Row = m_rs.CurrentRow
                If r.Orig Is Nothing Then Return DBNull.Value
                Return r.Orig(Index)
            End Get
        End Property

        Friend Shared Function AsType(ByVal v As Object, ByVal t As DataTypeEnum) As Object
            If v Is Nothing OrElse IsDBNull(v) Then Return DBNull.Value
            Select Case t
                Case DataTypeEnum.adInteger : Return CInt(v)
                Case DataTypeEnum.adDouble : Return CDbl(v)
                Case DataTypeEnum.adBoolean : Return CBool(v)
                Case DataTypeEnum.adDate : Return CDate(v)
                Case DataTypeEnum.adVarChar, DataTypeEnum.adVarWChar, DataTypeEnum.adLongVarWChar : Return CStr(v)
            End Select
            Return v
        End Function
    End Class

    ''' <summary>
    ''' Turns the Jet SQL that the programs write into SQLite SQL.
    ''' </summary>
    Friend Module JetSql

        Function IsQuery(ByVal sql As String) As Boolean
            Return Regex.IsMatch(sql, "^\s*SELECT\b", RegexOptions.IgnoreCase)
        End Function

        ''' <summary>
        ''' Double-quoted strings become single-quoted, #m/d/yyyy# dates become 'yyyy-mm-dd',
        ''' "DELETE * FROM" loses its star, "UPDATE T SET T.Col" its table prefixes, and Jet type
        ''' names in CREATE and ALTER TABLE become SQLite ones (a Jet BIT is never Null: it starts
        ''' False). ALTER COLUMN, which only retypes a column and has no SQLite form, gives
        ''' Nothing: there is nothing to run.
        ''' </summary>
        Function ToSqlite(ByVal sql As String) As String
            Dim s As String = sql.Trim()
            If Regex.IsMatch(s, "^ALTER\s+TABLE\s+\S+\s+ALTER\s+COLUMN\b", RegexOptions.IgnoreCase) Then Return Nothing
            s = Regex.Replace(s, "^DELETE\s+\*\s+FROM\b", "DELETE FROM", RegexOptions.IgnoreCase)
            Dim upd As Match = Regex.Match(s, "^UPDATE\s+(\w+)\s", RegexOptions.IgnoreCase)
            Dim ddl As Boolean = Regex.IsMatch(s, "^(CREATE|ALTER)\s+TABLE\b", RegexOptions.IgnoreCase)
            Dim sb As New StringBuilder
            Dim code As New StringBuilder
            Dim i As Integer = 0
            While i < s.Length
                Dim c As Char = s(i)
                If c = "'"c OrElse c = """"c OrElse (c = "#"c AndAlso s.IndexOf("#"c, i + 1) > i + 1) Then
                    Dim text As New StringBuilder
                    Dim close As Char = c
                    i += 1
                    While i < s.Length
                        If s(i) = close Then
                            If close <> "#"c AndAlso i + 1 < s.Length AndAlso s(i + 1) = close Then
                                i += 1
                            Else
                                Exit While
                            End If
                        End If
                        text.Append(s(i))
                        i += 1
                    End While
                    i += 1
                    Dim value As String = text.ToString()
                    If c = "#"c Then value = IsoDate(Date.Parse(value, CultureInfo.InvariantCulture))
                    sb.Append(TranslateCode(code.ToString(), upd, ddl))
                    code.Clear()
                    sb.Append("'").Append(value.Replace("'", "''")).Append("'")
                Else
                    code.Append(c)
                    i += 1
                End If
            End While
            sb.Append(TranslateCode(code.ToString(), upd, ddl))
            Return sb.ToString()
        End Function

        Private Function TranslateCode(ByVal s As String, ByVal upd As Match, ByVal ddl As Boolean) As String
            If upd.Success Then s = Regex.Replace(s, "\b" & upd.Groups(1).Value & "\.", "", RegexOptions.IgnoreCase)
            If ddl Then
                s = Regex.Replace(s, "\bNote\b", "TEXT", RegexOptions.IgnoreCase)
                s = Regex.Replace(s, "\bLONG\b", "INTEGER", RegexOptions.IgnoreCase)
                s = Regex.Replace(s, "\bBIT\b", "BIT NOT NULL DEFAULT 0", RegexOptions.IgnoreCase)
            End If
            Return s
        End Function

        Function IsoDate(ByVal d As Date) As String
            Return d.ToString(If(d.TimeOfDay = TimeSpan.Zero, "yyyy-MM-dd", "yyyy-MM-dd HH:mm:ss"), CultureInfo.InvariantCulture)
        End Function

        ''' <summary>
        ''' Dates are stored as ISO text and Booleans as 1 and 0, the forms the columns read back.
        ''' </summary>
        Function ToParameter(ByVal v As Object) As Object
            If TypeOf v Is Date Then Return IsoDate(CDate(v))
            If TypeOf v Is Boolean Then Return If(CBool(v), 1, 0)
            Return v
        End Function

        ''' <summary>
        ''' The ADO type of a column from its declared type.
        ''' </summary>
        Function FieldType(ByVal declared As String) As DataTypeEnum
            Dim d As String = If(declared, "").ToUpperInvariant()
            If d.Contains("INT") OrElse d.Contains("LONG") OrElse d.Contains("COUNTER") Then Return DataTypeEnum.adInteger
            If d.Contains("BIT") OrElse d.Contains("BOOL") OrElse d.Contains("YESNO") Then Return DataTypeEnum.adBoolean
            If d.Contains("DATE") OrElse d.Contains("TIME") Then Return DataTypeEnum.adDate
            If d.Contains("DOUB") OrElse d.Contains("REAL") OrElse d.Contains("FLOA") OrElse d.Contains("NUMERIC") Then Return DataTypeEnum.adDouble
            If d.Contains("NOTE") OrElse d.Contains("MEMO") Then Return DataTypeEnum.adLongVarWChar
            If d.Contains("CHAR") OrElse d.Contains("TEXT") OrElse d.Contains("STRING") Then Return DataTypeEnum.adVarWChar
            Return DataTypeEnum.adVariant
        End Function
    End Module

End Namespace
