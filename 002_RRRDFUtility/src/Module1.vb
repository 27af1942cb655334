' Shared ADO helpers that run SQL against a database: GetRS returns a disconnected recordset,
' GetCount returns a row count and GetMinMax returns a column's minimum or maximum. Each helper
' builds its SQL by joining the caller's strings, so table, field and clause text must already be
' valid SQL. GetRS and GetMinMax open their own connections from a connection string. GetCount
' uses a connection the caller has already opened and leaves it open. Errors inside the query
' steps become return values: Nothing from GetRS and -1 from the other two.
Option Explicit On

Imports ADODB
Imports IWshRuntimeLibrary
Imports System.Windows.Forms
Imports Microsoft.VisualBasic
Imports System.Math

Module Module1

#Region "Common to several functions"
    ''' <summary>
    ''' Opens a client-side cursor, then detaches it and closes the connection, so the caller gets a
    ''' scrollable disconnected recordset that the caller must close.
    ''' </summary>
    Public Function GetRS(ByRef SQL As String, Optional ByRef ConnXStr As String = "") As ADODB.Recordset
        Dim rs As New ADODB.Recordset
        Dim cn As New ADODB.Connection

        ' The connection opens before the error handler is set, so a bad connection string raises
        ' an error to the caller instead of returning Nothing.
        cn.Open(ConnXStr)

        On Error GoTo HandleErr

        With rs
            .ActiveConnection = cn
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .LockType = ADODB.LockTypeEnum.adLockOptimistic
            .CursorType = ADODB.CursorTypeEnum.adOpenDynamic 'The DB must allow 'adOpenDynamic scroll through the entire dataset (forward or backward)
            .Source = SQL
            .Open()
            ' Detaching before cn closes keeps the client-side rows usable after the connection is
            ' gone.
            .ActiveConnection = Nothing
        End With

        GetRS = rs
        rs = Nothing
        If Not cn Is Nothing Then
            If cn.State And ADODB.ObjectStateEnum.adStateOpen Then cn.Close()
            cn = Nothing
        End If
        Exit Function

' Any query failure, including the error code tested below, closes whatever was opened and returns
' Nothing.
HandleErr:
        If Not rs Is Nothing Then
            If rs.State And ADODB.ObjectStateEnum.adStateOpen Then rs.Close()
            rs = Nothing
        End If
        If Not cn Is Nothing Then
            If cn.State And ADODB.ObjectStateEnum.adStateOpen Then cn.Close()
            cn = Nothing
        End If
        If Err.Number = -2147217865 Then

            Err.Clear()
            Exit Function
        End If
        Err.Clear()
        Exit Function
    End Function

    ''' <summary>
    ''' The where clause is appended after a space exactly as given, so it must carry its own WHERE
    ''' keyword: table Orders with clause WHERE Qty &gt; 0 gives SELECT COUNT (*) FROM Orders WHERE
    ''' Qty &gt; 0.
    ''' </summary>
    Public Function GetCount(ByRef TableName As String, ByRef cn As ADODB.Connection, Optional ByRef GCWhereClause As String = "") As Integer
        '' Returns the number of entries in a table.

        On Error GoTo HandleErr

        Dim rs As New ADODB.Recordset
        Dim I As Integer = 0

        Dim SQL As String = ""

        If GCWhereClause <> "" Then
            SQL = "SELECT COUNT (*) FROM " & TableName & " " & GCWhereClause
        Else
            SQL = "SELECT COUNT (*) FROM " & TableName
        End If

        With rs
            .ActiveConnection = cn
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .LockType = ADODB.LockTypeEnum.adLockOptimistic
            .CursorType = ADODB.CursorTypeEnum.adOpenDynamic 'The DB must allow 'adOpenDynamic scroll through the entire dataset (forward or backward)
            .Source = SQL
            .Open()
            .ActiveConnection = Nothing
        End With

        ' An empty result counts as 0.
        If Not rs.BOF And Not rs.EOF Then
            I = CInt(rs(0).Value)
        Else
            I = 0
        End If

        If Not rs Is Nothing Then
            If rs.State And ADODB.ObjectStateEnum.adStateOpen Then
                rs.ActiveConnection = Nothing
                rs.Close()
            End If
            rs = Nothing
        End If
        GetCount = I

        Exit Function

HandleErr:
        Err.Clear()

        If Not rs Is Nothing Then
            If rs.State And ADODB.ObjectStateEnum.adStateOpen Then rs.Close()
            rs = Nothing
        End If
        Application.DoEvents()
        ' -1 marks a failure and cannot be confused with a real count of 0.
        GetCount = -1


    End Function

    Public Function GetMinMax(ByRef sFieldName As String, ByRef sTable As String, ByRef sConnectString As String, ByRef sMinMax As String) As Integer
        On Error GoTo HandleErr
        GetMinMax = 0

        Dim selqry As String = ""
        ' Only the exact text TheMin selects MIN; any other value, including an empty string,
        ' selects MAX.
        If sMinMax = "TheMin" Then
            selqry = "SELECT MIN(" & sFieldName & ") FROM " & sTable
        Else
            selqry = "SELECT MAX(" & sFieldName & ") FROM " & sTable
        End If

        Dim rs As New ADODB.Recordset

        ' Given a connection string, the recordset opens its own connection.
        rs.Open(selqry, sConnectString)

        ' MIN or MAX over an empty table is NULL and yields 0; other values go through CInt, so
        ' they must fit an Integer.
        If Not IsDBNull(rs(0).Value) Then
            GetMinMax = CInt(rs(0).Value)
        Else
            GetMinMax = 0
        End If
        rs.Close()
        rs.ActiveConnection = Nothing
        rs = Nothing
        Exit Function

HandleErr:
        ' The error is shown to the user before -1 is returned.
        MsgBox(CStr(Err.Number) & " - " & Err.Description)
        If Not rs Is Nothing Then
            If rs.State = 1 Then
                rs.Close()
            End If
            rs = Nothing
        End If
        GetMinMax = -1
    End Function
#End Region

End Module
