' Stand-in for JRO (Jet and Replication Objects), which does not exist here. It is a stand-in:
' CompactDatabase compacts the SQLite file that the ADODB stand-in uses, with VACUUM INTO.
Imports Mono.Data.Sqlite

Namespace JRO

    Public Class JetEngine

        ''' <summary>
        ''' Both arguments are Jet connection strings; only their Data Source is used. The
        ''' destination must not exist yet.
        ''' </summary>
        Public Sub CompactDatabase(ByVal SourceConnection As String, ByVal Destconnection As String)
            Using cn As New SqliteConnection(ADODB.Connection.SqliteConnectionString(SourceConnection))
                cn.Open()
                Using cmd As New SqliteCommand("VACUUM INTO @dest", cn)
                    cmd.Parameters.AddWithValue("@dest", ADODB.Connection.DataSource(Destconnection))
                    cmd.ExecuteNonQuery()
                End Using
            End Using
        End Sub
    End Class

End Namespace
