' Stands in for System.Data.OleDb.OleDbDataReader over the Jet stand-in (OleDbCommand.vb): the rows are
' read whole when the command runs, so other commands may run on the connection while it is open.
Imports System.Collections.Generic

Namespace Global.System.Data.OleDb

    Public Class OleDbDataReader
        Private ReadOnly Res As JetResult
        Private Pos As Integer = -1
        Private _closed As Boolean

        Friend Sub New(ByVal res As JetResult)
            Me.Res = res
        End Sub

        Public Function Read() As Boolean
            If _closed Then Throw New InvalidOperationException("阅读器关闭时 Read 的尝试无效。")
            Pos += 1
            Return Pos < Res.Rows.Count
        End Function

        Public Sub Close()
            _closed = True
        End Sub

        Public ReadOnly Property IsClosed As Boolean
            Get
                Return _closed
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal name As String) As Object
            Get
                Return Item(Ordinal(name))
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal ordinal As Integer) As Object
            Get
                If _closed OrElse Pos < 0 OrElse Pos >= Res.Rows.Count Then Throw New InvalidOperationException("行/列中没有任何数据。")
                Return Res.Rows(Pos)(ordinal)
            End Get
        End Property

        Private Function Ordinal(ByVal name As String) As Integer
            For i As Integer = 0 To Res.Names.Count - 1
                If Res.Names(i) = name Then Return i
            Next
            For i As Integer = 0 To Res.Names.Count - 1
                If String.Equals(Res.Names(i), name, StringComparison.OrdinalIgnoreCase) Then Return i
            Next
            Throw New IndexOutOfRangeException(name)
        End Function

        ''' <summary>ColumnName, ColumnOrdinal and DataType of each column.</summary>
        Public Function GetSchemaTable() As DataTable
            ' The schema table here has only these four columns and marks every column as allowing
            ' DBNull, whereas OleDbDataReader's schema table carries many more columns and the
            ' provider's own nullability.
            Dim dt As New DataTable("SchemaTable")
            dt.Columns.Add("ColumnName", GetType(String))
            dt.Columns.Add("ColumnOrdinal", GetType(Integer))
            dt.Columns.Add("DataType", GetType(Type))
            dt.Columns.Add("AllowDBNull", GetType(Boolean))
            For i As Integer = 0 To Res.Names.Count - 1
                dt.Rows.Add(Res.Names(i), i, Res.Types(i), True)
            Next
            Return dt
        End Function
    End Class

End Namespace
