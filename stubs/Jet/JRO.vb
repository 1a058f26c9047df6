' Stands in for JRO.JetEngine (Jet and Replication Objects) of the Jet engine: CompactDatabase copies a
' ledger (an SQLite file, see OleDbConnection.vb) into a new compacted file with SQLite's VACUUM INTO.
Imports System.IO
Imports Mono.Data.Sqlite

Namespace Global.JRO

    Public Class JetEngine
        ''' <summary>Compacts the ledger named by "Data Source" of the first connection string into the one of the second, which must not exist.</summary>
        Public Sub CompactDatabase(ByVal SourceConnection As String, ByVal Destconnection As String)
            Dim src As String = Global.System.Data.OleDb.OleDbConnection.DataSourceOf(SourceConnection)
            Dim dst As String = Global.System.Data.OleDb.OleDbConnection.DataSourceOf(Destconnection)
            If Not File.Exists(src) Then Throw New InvalidOperationException("找不到文件 '" & src & "'。")
            If File.Exists(dst) Then Throw New InvalidOperationException("数据库已存在。")
            Dim b As New SqliteConnectionStringBuilder
            b.DataSource = Path.GetFullPath(src)
            Using c As New SqliteConnection(b.ConnectionString)
                c.Open()
                Using cmd As New SqliteCommand("VACUUM INTO '" & Path.GetFullPath(dst).Replace("'", "''") & "'", c)
                    cmd.ExecuteNonQuery()
                End Using
                c.Close()
            End Using
        End Sub
    End Class

End Namespace
