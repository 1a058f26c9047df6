' Stands in for System.Data.OleDb.OleDbCommand, OleDbParameter, OleDbParameterCollection and OleDbType
' over the Jet stand-in (OleDbConnection.vb): the Jet SQL is translated (JetTranslate.vb) and run on
' SQLite; "?" parameters are bound in the order they were added, whatever their names.
Imports System.Collections.Generic
Imports System.Globalization
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    ''' <summary>
    ''' Only VarBinary and Date are defined here, while the real OleDbType enum has many more
    ''' members.
    ''' </summary>
    Public Enum OleDbType
        VarBinary = 204
        [Date] = 7
    End Enum

    Public Class OleDbParameter
        Private _type As OleDbType
        Friend TypeGiven As Boolean

        Public Sub New()
        End Sub

        Public Sub New(ByVal name As String, ByVal dataType As OleDbType)
            ParameterName = name
            OleDbType = dataType
        End Sub

        Public Sub New(ByVal name As String, ByVal dataType As OleDbType, ByVal size As Integer, ByVal srcColumn As String)
            Me.New(name, dataType)
            Me.Size = size
            SourceColumn = srcColumn
        End Sub

        Public Property ParameterName As String
        Public Property Value As Object
        Public Property Size As Integer
        Public Property SourceColumn As String

        Public Property OleDbType As OleDbType
            Get
                Return _type
            End Get
            Set(ByVal v As OleDbType)
                _type = v
                TypeGiven = True
            End Set
        End Property
    End Class

    Public Class OleDbParameterCollection
        Private ReadOnly Items As New List(Of OleDbParameter)

        Public Function AddWithValue(ByVal parameterName As String, ByVal value As Object) As OleDbParameter
            Return Add(New OleDbParameter With {.ParameterName = parameterName, .Value = value})
        End Function

        Public Function Add(ByVal parameterName As String, ByVal oleDbType As OleDbType) As OleDbParameter
            Return Add(New OleDbParameter(parameterName, oleDbType))
        End Function

        Public Function Add(ByVal value As OleDbParameter) As OleDbParameter
            Items.Add(value)
            Return value
        End Function

        Public Sub Clear()
            Items.Clear()
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return Items.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As OleDbParameter
            Get
                Return Items(index)
            End Get
        End Property
    End Class

    Public Class OleDbCommand
        Private ReadOnly _parameters As New OleDbParameterCollection

        Public Sub New(ByVal cmdText As String, ByVal connection As OleDbConnection)
            CommandText = cmdText
            Me.Connection = connection
        End Sub

        ''' <summary>A transaction stands for the whole connection, so the command runs in it as any other does.</summary>
        Public Sub New(ByVal cmdText As String, ByVal connection As OleDbConnection, ByVal transaction As OleDbTransaction)
            ' The transaction argument is dropped and there is no Transaction property, unlike the
            ' real OleDbCommand, which keeps the transaction it is given.
            Me.New(cmdText, connection)
        End Sub

        Public Property CommandText As String
        Public Property Connection As OleDbConnection

        Public ReadOnly Property Parameters As OleDbParameterCollection
            Get
                Return _parameters
            End Get
        End Property

        Public Function ExecuteNonQuery() As Integer
            Return CInt(Run(False).RowsAffected)
        End Function

        Public Function ExecuteScalar() As Object
            Dim r As JetResult = Run(True)
            If r.Rows.Count = 0 OrElse r.Names.Count = 0 Then Return Nothing
            Return r.Rows(0)(0)
        End Function

        Public Function ExecuteReader() As OleDbDataReader
            Return New OleDbDataReader(Run(True))
        End Function

        Friend Function Run(ByVal wantRows As Boolean) As JetResult
            If Connection Is Nothing Then Throw New InvalidOperationException("ExecuteReader: 尚未初始化 Connection 属性。")
            Connection.RequireOpen("ExecuteReader")
            Dim tr As New JetTranslator(Connection, Parameters)
            Dim sql As String = tr.Translate(If(CommandText, ""))
            Dim res As New JetResult
            Try
                Using sc As New SqliteCommand(sql, Connection.Sqlite)
                    For i As Integer = 0 To tr.Values.Count - 1
                        sc.Parameters.Add(New SqliteParameter("@p" & i.ToString(CultureInfo.InvariantCulture), tr.Values(i)))
                    Next
                    Using rd As SqliteDataReader = sc.ExecuteReader()
                        Dim n As Integer = rd.FieldCount
                        Dim decl(n - 1) As String
                        For i As Integer = 0 To n - 1
                            res.Names.Add(rd.GetName(i))
                            decl(i) = rd.GetDataTypeName(i)
                        Next
                        While rd.Read()
                            Dim row(n - 1) As Object
                            For i As Integer = 0 To n - 1
                                Try
                                    row(i) = rd.GetValue(i)
                                Catch ex As FormatException
                                    ' Text in a date column that Mono.Data.Sqlite can't read as a date.
                                    row(i) = DBNull.Value
                                End Try
                            Next
                            res.Rows.Add(row)
                        End While
                        res.RowsAffected = rd.RecordsAffected
                        res.Finish(decl, tr.OutTypes)
                    End Using
                End Using
            Catch ex As SqliteException
                ' The real OleDb provider reports engine errors as OleDbException, but this stub
                ' throws InvalidOperationException with a Jet-style message, so code that catches
                ' OleDbException will not catch these errors.
                Throw New InvalidOperationException(JetResult.JetMessage(ex.Message), ex)
            Finally
                If tr.SchemaChanged Then Connection.SchemaChanged()
            End Try
            Return res
        End Function
    End Class

    ''' <summary>A result read whole (so other commands may run while a reader is open), typed as Jet types it.</summary>
    Friend Class JetResult
        Public Names As New List(Of String)
        Public Types As New List(Of Type)
        Public Rows As New List(Of Object())
        Public RowsAffected As Integer

        Public Shared Function JetMessage(ByVal m As String) As String
            Dim msg As String = m.Replace("SQLite error", "").Trim
            If msg.StartsWith("no such column", StringComparison.OrdinalIgnoreCase) Then Return "至少一个参数没有被指定值。(" & msg & ")"
            If msg.StartsWith("no such table", StringComparison.OrdinalIgnoreCase) Then Return "Microsoft Jet 数据库引擎找不到输入表或查询。(" & msg & ")"
            If msg.IndexOf("UNIQUE constraint", StringComparison.OrdinalIgnoreCase) >= 0 Then Return "由于将在索引、主关键字或关系中创建重复的值，请求对表的改变没有成功。"
            Return msg
        End Function

        ''' <summary>Converts the values to the column types: the statement's own types, else the declared ones, else the values'.</summary>
        Public Sub Finish(ByVal decl As String(), ByVal outTypes As List(Of JetType))
            For i As Integer = 0 To Names.Count - 1
                Dim t As JetType = JetType.Unknown
                If outTypes IsNot Nothing AndAlso i < outTypes.Count Then t = outTypes(i)
                If t = JetType.Unknown OrElse t = JetType.Null OrElse t = JetType.Mixed Then
                    Dim d As JetType = JetConvert.TypeOfDecl(decl(i))
                    If d <> JetType.Unknown Then t = d
                End If
                Dim nt As Type = Nothing
                Select Case t
                    Case JetType.Bool : nt = GetType(Boolean)
                    Case JetType.DateT : nt = GetType(DateTime)
                    Case JetType.Num : nt = GetType(Double)
                    Case JetType.Int : nt = GetType(Integer)
                    Case JetType.Text : nt = GetType(String)
                    Case JetType.Blob : nt = GetType(Byte())
                End Select
                If nt Is Nothing Then
                    ' Type from the values: whole numbers as Integer, numbers as Double, else text.
                    Dim allInt As Boolean = True
                    Dim allNum As Boolean = True
                    Dim any As Boolean = False
                    Dim firstType As Type = Nothing
                    Dim same As Boolean = True
                    For Each row As Object() In Rows
                        Dim v As Object = row(i)
                        If v Is Nothing OrElse TypeOf v Is DBNull Then Continue For
                        any = True
                        If firstType Is Nothing Then firstType = v.GetType
                        If v.GetType IsNot firstType Then same = False
                        If TypeOf v Is Long Then
                            If CLng(v) > Integer.MaxValue OrElse CLng(v) < Integer.MinValue Then allInt = False
                        ElseIf TypeOf v Is Integer Then
                        ElseIf TypeOf v Is Double Then
                            allInt = False
                        Else
                            allInt = False
                            allNum = False
                        End If
                    Next
                    If Not any Then
                        nt = GetType(String)
                    ElseIf allNum AndAlso allInt Then
                        nt = GetType(Integer)
                    ElseIf allNum Then
                        nt = GetType(Double)
                    ElseIf same Then
                        nt = firstType
                    Else
                        nt = GetType(String)
                    End If
                End If
                Types.Add(nt)
                For Each row As Object() In Rows
                    row(i) = ConvertTo(row(i), nt)
                Next
            Next
        End Sub

        Public Shared Function ConvertTo(ByVal v As Object, ByVal nt As Type) As Object
            If v Is Nothing OrElse TypeOf v Is DBNull Then Return DBNull.Value
            If v.GetType Is nt Then Return v
            Try
                If nt Is GetType(Boolean) Then
                    If TypeOf v Is String Then
                        Dim b As Long
                        If JetConvert.TryParseBool(CStr(v), b) Then Return b <> 0
                        Return DBNull.Value
                    End If
                    Return Convert.ToDouble(v, CultureInfo.InvariantCulture) <> 0
                ElseIf nt Is GetType(DateTime) Then
                    Dim d As DateTime
                    If JetConvert.ToDate(v, d) Then Return d
                    Return DBNull.Value
                ElseIf nt Is GetType(Double) Then
                    Dim d As Double
                    If JetConvert.ToDbl(v, d) Then Return d
                    If TypeOf v Is Boolean Then Return If(CBool(v), -1.0, 0.0)
                    Return DBNull.Value
                ElseIf nt Is GetType(Integer) Then
                    Dim d As Double
                    If TypeOf v Is Boolean Then Return If(CBool(v), -1, 0)
                    If JetConvert.ToDbl(v, d) Then Return CInt(Math.Round(d, MidpointRounding.ToEven))
                    Return DBNull.Value
                ElseIf nt Is GetType(String) Then
                    If TypeOf v Is Boolean Then Return If(CBool(v), "True", "False")
                    Return JetConvert.ToJetText(v)
                End If
            Catch
                Return DBNull.Value
            End Try
            Return v
        End Function
    End Class

End Namespace
