' Stands in for System.Data.OleDb.OleDbConnection and OleDbTransaction with the Microsoft.Jet.OLEDB.4.0
' provider (Mono's System.Data.OleDb throws NotImplementedException and the Jet engine can't be had): a
' ledger file is an SQLite database opened through Mono.Data.Sqlite; "Data Source" names the file, the
' provider and the Jet database password have no SQLite counterpart and are not checked.
Imports System.Collections.Generic
Imports System.IO
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Private _connectionString As String = ""
        Private _dataSource As String = ""
        Friend Sqlite As SqliteConnection
        Private ReadOnly Schema As New Dictionary(Of String, List(Of KeyValuePair(Of String, String)))(StringComparer.OrdinalIgnoreCase)

        Public Sub New(ByVal connectionString As String)
            Me.ConnectionString = connectionString
        End Sub

        Public Property ConnectionString As String
            Get
                Return _connectionString
            End Get
            Set(ByVal value As String)
                ' Assigning while the connection is open is accepted here and only changes
                ' DataSource, whereas OleDbConnection refuses with InvalidOperationException when
                ' the connection is open.
                _connectionString = If(value, "")
                _dataSource = DataSourceOf(_connectionString)
            End Set
        End Property

        ''' <summary>The ledger file as the connection string names it.</summary>
        Public ReadOnly Property DataSource As String
            Get
                Return _dataSource
            End Get
        End Property

        Public ReadOnly Property State As ConnectionState
            Get
                Return If(Sqlite Is Nothing, ConnectionState.Closed, ConnectionState.Open)
            End Get
        End Property

        ''' <summary>The value of "Data Source" in an OLE DB connection string.</summary>
        Friend Shared Function DataSourceOf(ByVal cs As String) As String
            Dim i As Integer = 0
            While i < cs.Length
                Dim eq As Integer = cs.IndexOf("="c, i)
                If eq < 0 Then Exit While
                Dim key As String = cs.Substring(i, eq - i).Trim
                Dim j As Integer = eq + 1
                While j < cs.Length AndAlso cs(j) = " "c
                    j += 1
                End While
                Dim value As String
                If j < cs.Length AndAlso (cs(j) = "'"c OrElse cs(j) = """"c) Then
                    Dim q As Char = cs(j)
                    Dim k As Integer = cs.IndexOf(q, j + 1)
                    If k < 0 Then k = cs.Length
                    value = cs.Substring(j + 1, k - j - 1)
                    i = cs.IndexOf(";"c, k)
                    If i < 0 Then i = cs.Length Else i += 1
                Else
                    Dim k As Integer = cs.IndexOf(";"c, j)
                    If k < 0 Then k = cs.Length
                    value = cs.Substring(j, k - j).Trim
                    i = k + 1
                End If
                If String.Equals(key, "Data Source", StringComparison.OrdinalIgnoreCase) Then Return value
            End While
            Return ""
        End Function

        Public Sub Open()
            If Sqlite IsNot Nothing Then Throw New InvalidOperationException("连接未关闭。连接的当前状态为打开。")
            ' A missing or unnamed file is reported here as InvalidOperationException, where the
            ' Jet provider reports it as an OleDbException.
            If _dataSource = "" OrElse Not File.Exists(_dataSource) Then Throw New InvalidOperationException("找不到文件 '" & _dataSource & "'。")
            JetConvert.RegisterFunctions()
            Dim b As New SqliteConnectionStringBuilder
            b.DataSource = Path.GetFullPath(_dataSource)
            Dim c As New SqliteConnection(b.ConnectionString)
            Try
                c.Open()
                Using cmd As New SqliteCommand("PRAGMA busy_timeout=5000", c)
                    cmd.ExecuteNonQuery()
                End Using
                Using cmd As New SqliteCommand("SELECT COUNT(*) FROM sqlite_master", c)
                    cmd.ExecuteScalar()
                End Using
            Catch ex As SqliteException
                c.Close()
                ' A file SQLite can't read also becomes InvalidOperationException, where the Jet
                ' provider raises OleDbException for an unrecognized database format.
                Throw New InvalidOperationException("不可识别的数据库格式 '" & _dataSource & "'。", ex)
            End Try
            Schema.Clear()
            Sqlite = c
        End Sub

        Public Sub Close()
            If Sqlite IsNot Nothing Then
                Sqlite.Close()
                Sqlite.Dispose()
                Sqlite = Nothing
            End If
        End Sub

        Public Function BeginTransaction() As OleDbTransaction
            RequireOpen("BeginTransaction")
            Return New OleDbTransaction(Me)
        End Function

        Friend Sub RequireOpen(ByVal what As String)
            If Sqlite Is Nothing Then Throw New InvalidOperationException(what & " 要求已打开且可用的连接。连接的当前状态为已关闭。")
        End Sub

        ''' <summary>The columns of a table (name, declared type) in their order, or Nothing if there is no such table.</summary>
        Friend Function TableColumns(ByVal table As String) As List(Of KeyValuePair(Of String, String))
            Dim L As List(Of KeyValuePair(Of String, String)) = Nothing
            If Schema.TryGetValue(table, L) Then Return L
            L = New List(Of KeyValuePair(Of String, String))
            Using cmd As New SqliteCommand("PRAGMA table_info(" & JetTranslator.Q(table) & ")", Sqlite)
                Using r As SqliteDataReader = cmd.ExecuteReader()
                    While r.Read()
                        L.Add(New KeyValuePair(Of String, String)(CStr(r.GetValue(1)), Convert.ToString(r.GetValue(2))))
                    End While
                End Using
            End Using
            If L.Count = 0 Then L = Nothing
            Schema(table) = L
            Return L
        End Function

        Friend Sub SchemaChanged()
            Schema.Clear()
        End Sub
    End Class

    ''' <summary>A transaction on the SQLite connection, from BEGIN to COMMIT or ROLLBACK; Connection is Nothing once it has ended.</summary>
    Public Class OleDbTransaction
        Private _connection As OleDbConnection

        Friend Sub New(ByVal connection As OleDbConnection)
            _connection = connection
            Execute("BEGIN")
        End Sub

        Public ReadOnly Property Connection As OleDbConnection
            Get
                Return _connection
            End Get
        End Property

        Public Sub Commit()
            Execute("COMMIT")
            _connection = Nothing
        End Sub

        Public Sub Rollback()
            Execute("ROLLBACK")
            _connection = Nothing
        End Sub

        Private Sub Execute(ByVal sql As String)
            If _connection Is Nothing Then Throw New InvalidOperationException("该 OleDbTransaction 已完成；它再也无法使用。")
            _connection.RequireOpen(sql)
            Using cmd As New SqliteCommand(sql, _connection.Sqlite)
                cmd.ExecuteNonQuery()
            End Using
        End Sub
    End Class

End Namespace
