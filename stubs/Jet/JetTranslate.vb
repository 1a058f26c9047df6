' Stands in for the Jet 4.0 engine's reading of a statement: turns the parsed Jet SQL (JetSql.vb) into
' SQLite SQL with Jet's results (string "+", TRUE = -1, #date#, TOP, IIF/Switch, aliases reused in the
' select list, ORDER BY before UNION, INSERT … SELECT matched by name, values converted to the column's
' type as Jet converts them). Used by OleDbCommand in this folder.
Imports System.Collections.Generic
Imports System.Globalization
Imports System.Text

Namespace Global.System.Data.OleDb

    ''' <summary>An emitted expression: its SQLite text and static type.</summary>
    Friend Class JR
        Public S As String
        Public T As JetType
        Public N As JNode
        ' A condition: SQLite gives 1/0 where Jet gives True (-1) / False (0); V() turns it into Jet's value.
        Public Cond As Boolean

        Public Sub New(ByVal s As String, ByVal t As JetType, Optional ByVal n As JNode = Nothing, Optional ByVal cond As Boolean = False)
            Me.S = s
            Me.T = t
            Me.N = n
            Me.Cond = cond
        End Sub

        Public ReadOnly Property V As String
            Get
                Return If(Cond, "(-" & S & ")", S)
            End Get
        End Property
    End Class

    Friend Class JSource
        Public Name As String
        Public Table As String
        Public ColNames As New List(Of String)
        Public Cols As New Dictionary(Of String, JetType)(StringComparer.OrdinalIgnoreCase)
        Public Inner As New List(Of String)
        Public Complete As Boolean = True

        Public Sub AddCol(ByVal n As String, ByVal t As JetType)
            If n Is Nothing Then
                Complete = False
                Return
            End If
            ColNames.Add(n)
            If Not Cols.ContainsKey(n) Then Cols(n) = t
        End Sub
    End Class

    Friend Class JScope
        Public Parent As JScope
        Public Sources As New List(Of JSource)
        Public ItemAliases As Dictionary(Of String, JSelItem)
        Public CurItem As JSelItem
        Public Expanding As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)

        Public Sub New(ByVal parent As JScope)
            Me.Parent = parent
        End Sub
    End Class

    ''' <summary>The output of a query: column names and static types (Nothing where unknown).</summary>
    Friend Class JOut
        Public Sql As String
        Public Names As New List(Of String)
        Public Types As New List(Of JetType)
        Public Complete As Boolean = True
        Public Inner As New List(Of String)
    End Class

    Friend Class JetTranslator
        Private ReadOnly Con As OleDbConnection
        Public ReadOnly Values As New List(Of Object)
        Public ReadOnly ValueTypes As New List(Of JetType)
        Public OutTypes As List(Of JetType)
        Public SchemaChanged As Boolean

        Public Sub New(ByVal con As OleDbConnection, ByVal params As OleDbParameterCollection)
            Me.Con = con
            If params IsNot Nothing Then
                For i As Integer = 0 To params.Count - 1
                    Dim t As JetType
                    Values.Add(JetConvert.ParamValue(params(i), t))
                    ValueTypes.Add(t)
                Next
            End If
        End Sub

        Public Function Translate(ByVal sql As String) As String
            Dim p As New JetParser(sql)
            Dim first As JetToken = p.Cur
            Dim result As String
            If first.IsWord("SELECT") OrElse first.IsOp("(") Then
                Dim q As JQuery = p.ParseQuery()
                Dim o As JOut = EmitQuery(q, Nothing, Nothing, True)
                OutTypes = If(o.Complete, o.Types, Nothing)
                result = o.Sql
            ElseIf first.IsWord("INSERT") Then
                result = EmitInsert(p.ParseInsert())
            ElseIf first.IsWord("UPDATE") Then
                result = EmitUpdate(p.ParseUpdate())
            ElseIf first.IsWord("DELETE") Then
                result = EmitDelete(p.ParseDelete())
            ElseIf first.IsWord("ALTER") Then
                SchemaChanged = True
                Return EmitAlter(JetLexer.Lex(sql))
            Else
                ' CREATE, DROP and the like (the ledger script) are passed on as they are.
                SchemaChanged = True
                Return sql
            End If
            If Not p.AtEnd Then Throw JetError.Syntax("语句结尾有多余的字符，在 " & p.Near() & " 处")
            If p.ParamsSeen > Values.Count Then Throw New InvalidOperationException("至少一个参数没有被指定值。")
            Return result
        End Function

        ' ---------- names ----------

        Public Shared Function Q(ByVal name As String) As String
            Return "[" & name & "]"
        End Function

        Private Shared Function Lit(ByVal s As String) As String
            Return "'" & s.Replace("'", "''") & "'"
        End Function

        Private Shared Function NumLit(ByVal d As Double) As String
            Return d.ToString("R", CultureInfo.InvariantCulture)
        End Function

        ' ---------- statements ----------

        Private Function EmitInsert(ByVal parts As Object()) As String
            Dim table As String = CStr(parts(0))
            Dim cols As List(Of String) = CType(parts(1), List(Of String))
            Dim vals As List(Of JNode) = CType(parts(2), List(Of JNode))
            Dim qy As JQuery = CType(parts(3), JQuery)
            Dim tcols As List(Of KeyValuePair(Of String, String)) = Con.TableColumns(table)
            If tcols Is Nothing Then Throw NoTable(table)
            If cols Is Nothing Then
                cols = New List(Of String)
                If qy IsNot Nothing Then
                    ' Jet matches the columns of INSERT INTO t SELECT … by the names of the select list.
                    For Each n As String In FirstNames(qy)
                        If n Is Nothing Then Throw JetError.Syntax("INSERT INTO 的字段名无效")
                        cols.Add(n)
                    Next
                Else
                    For Each kv In tcols
                        cols.Add(kv.Key)
                    Next
                End If
            End If
            Dim targets As New List(Of JetType)
            Dim sb As New StringBuilder
            sb.Append("INSERT INTO ").Append(Q(table)).Append(" (")
            For i As Integer = 0 To cols.Count - 1
                Dim t As JetType = JetType.Unknown
                Dim found As Boolean = False
                For Each kv In tcols
                    If String.Equals(kv.Key, cols(i), StringComparison.OrdinalIgnoreCase) Then
                        t = JetConvert.TypeOfDecl(kv.Value)
                        found = True
                    End If
                Next
                If Not found Then Throw New InvalidOperationException("INSERT INTO 语句包含以下未知字段名称: '" & cols(i) & "'。请确定您输入的名称是否正确，并重试此操作。")
                targets.Add(t)
                If i > 0 Then sb.Append(",")
                sb.Append(Q(cols(i)))
            Next
            sb.Append(") ")
            If vals IsNot Nothing Then
                If vals.Count <> cols.Count Then Throw New InvalidOperationException("查询值的数目与目标字段中的数目不同。")
                Dim sc As New JScope(Nothing)
                sb.Append("VALUES (")
                For i As Integer = 0 To vals.Count - 1
                    If i > 0 Then sb.Append(",")
                    sb.Append(CoerceWrite(Ex(vals(i), sc), targets(i)))
                Next
                sb.Append(")")
            Else
                Dim o As JOut = EmitQuery(qy, Nothing, targets, False)
                If o.Names.Count <> cols.Count AndAlso o.Complete Then Throw New InvalidOperationException("查询值的数目与目标字段中的数目不同。")
                sb.Append(o.Sql)
            End If
            Return sb.ToString
        End Function

        Private Function EmitUpdate(ByVal parts As Object()) As String
            Dim table As String = CStr(parts(0))
            Dim cols As List(Of String) = CType(parts(1), List(Of String))
            Dim vals As List(Of JNode) = CType(parts(2), List(Of JNode))
            Dim where As JNode = CType(parts(3), JNode)
            Dim sc As New JScope(Nothing)
            Dim src As JSource = TableSource(table, CStr(parts(4)))
            sc.Sources.Add(src)
            Dim sb As New StringBuilder
            sb.Append("UPDATE ").Append(Q(table)).Append(" SET ")
            For i As Integer = 0 To cols.Count - 1
                If i > 0 Then sb.Append(",")
                Dim t As JetType
                If Not src.Cols.TryGetValue(cols(i), t) Then Throw New InvalidOperationException("至少一个参数没有被指定值。")
                sb.Append(Q(cols(i))).Append("=").Append(CoerceWrite(Ex(vals(i), sc), t))
            Next
            If where IsNot Nothing Then sb.Append(" WHERE ").Append(Ex(where, sc).S)
            Return sb.ToString
        End Function

        Private Function EmitDelete(ByVal parts As Object()) As String
            Dim table As String = CStr(parts(0))
            Dim where As JNode = CType(parts(1), JNode)
            Dim sc As New JScope(Nothing)
            sc.Sources.Add(TableSource(table, Nothing))
            Dim s As String = "DELETE FROM " & Q(table)
            If where IsNot Nothing Then s &= " WHERE " & Ex(where, sc).S
            Return s
        End Function

        ' ALTER TABLE t ADD [COLUMN] c type[(n)] | DROP [COLUMN] c
        Private Function EmitAlter(ByVal t As List(Of JetToken)) As String
            Dim i As Integer = 0
            If Not (t(0).IsWord("ALTER") AndAlso t(1).IsWord("TABLE")) Then Throw JetError.Syntax("ALTER TABLE 语句错误")
            Dim table As String = t(2).Text
            i = 3
            If t(i).IsWord("ADD") Then
                i += 1
                If t(i).IsWord("COLUMN") Then i += 1
                Dim col As String = t(i).Text
                i += 1
                ' Only the type word is read, and any size such as TEXT(50) after it is ignored,
                ' so TEXT columns take strings of any length. In Jet, a TEXT field holds at most
                ' 255 characters and rejects a longer value.
                Dim typ As String = t(i).Text.ToUpperInvariant
                Dim decl As String
                Select Case typ
                    Case "TEXT", "VARCHAR", "CHAR", "STRING", "MEMO", "LONGTEXT", "NTEXT", "NVARCHAR"
                        decl = "TEXT"
                    Case "DATE", "DATETIME", "TIME", "TIMESTAMP"
                        decl = "DATETIME"
                    Case "INTEGER", "INT", "LONG", "SMALLINT", "SHORT", "BYTE", "TINYINT", "COUNTER", "AUTOINCREMENT"
                        ' COUNTER and AUTOINCREMENT become a plain INT column here, so new rows
                        ' get no number of their own unless a value is written. In Jet, such a
                        ' column numbers each new row itself.
                        decl = "INT"
                    Case "DOUBLE", "FLOAT", "REAL", "SINGLE", "NUMERIC", "DECIMAL", "CURRENCY", "MONEY", "NUMBER"
                        ' CURRENCY becomes a DOUBLE here, so its values take binary floating-point
                        ' rounding. Jet's Currency type is a scaled integer that keeps exactly
                        ' four decimal places.
                        decl = "DOUBLE"
                    Case "BIT", "YESNO", "LOGICAL", "BOOLEAN"
                        ' A Jet Yes/No field is never Null.
                        decl = "BIT DEFAULT 0"
                    Case "LONGBINARY", "BINARY", "VARBINARY", "IMAGE", "OLEOBJECT", "GENERAL"
                        decl = "BLOB"
                    Case Else
                        Throw JetError.Syntax("字段定义语法错误")
                End Select
                Return "ALTER TABLE " & Q(table) & " ADD COLUMN " & Q(col) & " " & decl
            ElseIf t(i).IsWord("DROP") Then
                i += 1
                If t(i).IsWord("COLUMN") Then i += 1
                Return "ALTER TABLE " & Q(table) & " DROP COLUMN " & Q(t(i).Text)
            End If
            ' Only ADD and DROP of a column are read here. Any other form, such as ALTER COLUMN or
            ' a constraint clause, throws a syntax error, although Jet 4.0 accepts ALTER COLUMN.
            Throw JetError.Syntax("ALTER TABLE 语句错误")
        End Function

        Private Shared Function NoTable(ByVal name As String) As Exception
            Return New InvalidOperationException("Microsoft Jet 数据库引擎找不到输入表或查询'" & name & "'。确定它是否存在，以及它的名称的拼写是否正确。")
        End Function

        Private Function TableSource(ByVal table As String, ByVal aliasName As String) As JSource
            Dim tcols As List(Of KeyValuePair(Of String, String)) = Con.TableColumns(table)
            If tcols Is Nothing Then Throw NoTable(table)
            Dim src As New JSource With {.Name = If(aliasName, table), .Table = table}
            For Each kv In tcols
                src.AddCol(kv.Key, JetConvert.TypeOfDecl(kv.Value))
            Next
            Return src
        End Function

        ' ---------- queries ----------

        ''' <summary>Output names of a query as the select list of its first member gives them.</summary>
        Private Shared Function FirstNames(ByVal qy As JQuery) As List(Of String)
            Dim m As Object = qy.Cores(0)
            If TypeOf m Is JQuery Then Return FirstNames(CType(m, JQuery))
            Dim L As New List(Of String)
            For Each it As JSelItem In CType(m, JCore).Items
                If it.AliasName IsNot Nothing Then
                    L.Add(it.AliasName)
                ElseIf it.Expr IsNot Nothing AndAlso it.Expr.Kind = "col" Then
                    L.Add(it.Expr.Text)
                Else
                    L.Add(Nothing)
                End If
            Next
            Return L
        End Function

        Private Function EmitQuery(ByVal qy As JQuery, ByVal parent As JScope, ByVal targets As List(Of JetType), ByVal isTop As Boolean) As JOut
            If qy.Cores.Count = 1 AndAlso TypeOf qy.Cores(0) Is JCore AndAlso qy.OrderBy.Count = 0 Then
                Return EmitCore(CType(qy.Cores(0), JCore), parent, targets, isTop)
            End If
            Dim res As New JOut
            Dim sb As New StringBuilder
            For i As Integer = 0 To qy.Cores.Count - 1
                Dim m As Object = qy.Cores(i)
                Dim o As JOut
                Dim s As String
                If TypeOf m Is JQuery Then
                    o = EmitQuery(CType(m, JQuery), parent, targets, isTop AndAlso i = 0)
                    s = "SELECT * FROM (" & o.Sql & ")"
                Else
                    Dim c As JCore = CType(m, JCore)
                    o = EmitCore(c, parent, targets, isTop AndAlso i = 0)
                    ' SQLite takes ORDER BY and LIMIT only after the last member: a member that has its
                    ' own (Jet's TOP, or ORDER BY before UNION) becomes a subquery.
                    If qy.Cores.Count > 1 AndAlso (c.Top IsNot Nothing OrElse c.OrderBy.Count > 0) Then
                        s = "SELECT * FROM (" & o.Sql & If(c.Top Is Nothing AndAlso isTop AndAlso i = 0, " LIMIT -1", "") & ")"
                    Else
                        s = o.Sql
                    End If
                End If
                If i > 0 Then sb.Append(" ").Append(qy.Ops(i - 1)).Append(" ")
                sb.Append(s)
                If i = 0 Then
                    res.Names.AddRange(o.Names)
                    res.Types.AddRange(o.Types)
                    res.Complete = o.Complete
                    res.Inner.AddRange(o.Inner)
                ElseIf o.Complete AndAlso res.Complete AndAlso o.Types.Count = res.Types.Count Then
                    For k As Integer = 0 To res.Types.Count - 1
                        res.Types(k) = JetConvert.Merge(res.Types(k), o.Types(k))
                    Next
                End If
            Next
            If qy.OrderBy.Count > 0 Then
                sb.Append(" ORDER BY ")
                For k As Integer = 0 To qy.OrderBy.Count - 1
                    Dim ob As JOrder = qy.OrderBy(k)
                    If k > 0 Then sb.Append(", ")
                    If ob.Expr.Kind = "col" Then
                        sb.Append(Q(ob.Expr.Text))
                    ElseIf ob.Expr.Kind = "num" Then
                        sb.Append(ob.Expr.Text)
                    Else
                        sb.Append(Ex(ob.Expr, New JScope(parent)).V)
                    End If
                    If ob.Desc Then sb.Append(" DESC")
                Next
                If Not isTop Then sb.Append(" LIMIT -1")
            End If
            res.Sql = sb.ToString
            Return res
        End Function

        Private Function EmitCore(ByVal c As JCore, ByVal parent As JScope, ByVal targets As List(Of JetType), ByVal isTop As Boolean) As JOut
            Dim sc As New JScope(parent)
            Dim res As New JOut
            Dim fromSql As New StringBuilder
            For i As Integer = 0 To c.From.Count - 1
                If i > 0 Then fromSql.Append(", ")
                fromSql.Append(EmitFrom(c.From(i), sc))
            Next
            For Each s As JSource In sc.Sources
                res.Inner.Add(s.Name)
            Next
            ' Jet lets an item of the select list use the alias of another item.
            Dim aliases As New Dictionary(Of String, JSelItem)(StringComparer.OrdinalIgnoreCase)
            For Each it As JSelItem In c.Items
                If it.AliasName IsNot Nothing AndAlso Not it.Star Then
                    If it.Expr.Kind = "col" AndAlso it.Expr.Qual Is Nothing AndAlso String.Equals(it.Expr.Text, it.AliasName, StringComparison.OrdinalIgnoreCase) Then Continue For
                    If Not aliases.ContainsKey(it.AliasName) Then aliases(it.AliasName) = it
                End If
            Next
            Dim sb As New StringBuilder
            sb.Append("SELECT ")
            If c.Distinct Then sb.Append("DISTINCT ")
            Dim exprNo As Integer = 1000
            Dim pos As Integer = 0
            For i As Integer = 0 To c.Items.Count - 1
                Dim it As JSelItem = c.Items(i)
                If i > 0 Then sb.Append(", ")
                If it.Star Then
                    If it.StarQual Is Nothing Then
                        sb.Append("*")
                    Else
                        sb.Append(Q(it.StarQual)).Append(".*")
                    End If
                    Dim any As Boolean = False
                    For Each s As JSource In sc.Sources
                        If it.StarQual Is Nothing OrElse String.Equals(s.Name, it.StarQual, StringComparison.OrdinalIgnoreCase) Then
                            any = True
                            If Not s.Complete Then res.Complete = False
                            For Each n As String In s.ColNames
                                res.Names.Add(n)
                                res.Types.Add(s.Cols(n))
                                pos += 1
                            Next
                        End If
                    Next
                    If Not any Then res.Complete = False
                    Continue For
                End If
                sc.ItemAliases = aliases
                sc.CurItem = it
                Dim r As JR = Ex(it.Expr, sc)
                sc.ItemAliases = Nothing
                sc.CurItem = Nothing
                Dim s1 As String = r.V
                Dim t1 As JetType = r.T
                If targets IsNot Nothing AndAlso pos < targets.Count Then
                    s1 = CoerceWrite(r, targets(pos))
                    t1 = targets(pos)
                End If
                Dim name As String = it.AliasName
                If name Is Nothing AndAlso it.Expr.Kind = "col" Then name = it.Expr.Text
                If name Is Nothing AndAlso isTop Then
                    name = "Expr" & exprNo.ToString(CultureInfo.InvariantCulture)
                    exprNo += 1
                End If
                sb.Append(s1)
                If name IsNot Nothing Then sb.Append(" AS ").Append(Q(name))
                res.Names.Add(name)
                res.Types.Add(t1)
                pos += 1
            Next
            If c.From.Count > 0 Then sb.Append(" FROM ").Append(fromSql.ToString)
            If c.Where IsNot Nothing Then sb.Append(" WHERE ").Append(Ex(c.Where, sc).S)
            If c.GroupBy.Count > 0 Then
                sb.Append(" GROUP BY ")
                For i As Integer = 0 To c.GroupBy.Count - 1
                    If i > 0 Then sb.Append(", ")
                    sb.Append(Ex(c.GroupBy(i), sc).V)
                Next
            End If
            If c.Having IsNot Nothing Then sb.Append(" HAVING ").Append(Ex(c.Having, sc).S)
            If c.OrderBy.Count > 0 Then
                sb.Append(" ORDER BY ")
                For i As Integer = 0 To c.OrderBy.Count - 1
                    If i > 0 Then sb.Append(", ")
                    sb.Append(Ex(c.OrderBy(i).Expr, sc).V)
                    If c.OrderBy(i).Desc Then sb.Append(" DESC")
                Next
            End If
            If c.Top IsNot Nothing Then
                ' TOP n becomes a plain LIMIT n, which stops at exactly n rows. Jet's TOP n with
                ' an ORDER BY also returns every further row that ties with the last one on the
                ' sort keys.
                sb.Append(" LIMIT ").Append(c.Top)
            ElseIf c.OrderBy.Count > 0 AndAlso Not isTop Then
                ' SQLite may drop the ORDER BY of a subquery that has no LIMIT; Jet keeps its order.
                sb.Append(" LIMIT -1")
            End If
            res.Sql = sb.ToString
            Return res
        End Function

        Private Function EmitFrom(ByVal f As JFrom, ByVal sc As JScope) As String
            Select Case f.Kind
                Case "table"
                    Dim src As JSource = TableSource(f.Name, f.AliasName)
                    sc.Sources.Add(src)
                    Return Q(f.Name) & If(f.AliasName IsNot Nothing, " AS " & Q(f.AliasName), "")
                Case "derived"
                    Dim o As JOut = EmitQuery(f.Q, sc.Parent, Nothing, False)
                    Dim nm As String = If(f.AliasName, "子查询" & sc.Sources.Count.ToString(CultureInfo.InvariantCulture))
                    Dim src As New JSource With {.Name = nm, .Complete = o.Complete}
                    For k As Integer = 0 To o.Names.Count - 1
                        src.AddCol(o.Names(k), o.Types(k))
                    Next
                    src.Inner.AddRange(o.Inner)
                    sc.Sources.Add(src)
                    Return "(" & o.Sql & ") AS " & Q(nm)
                Case Else
                    Dim l As String = EmitFrom(f.Left, sc)
                    Dim r As String = EmitFrom(f.Right, sc)
                    If f.Right.Kind = "join" Then r = "(" & r & ")"
                    Return l & " " & f.JoinType & " " & r & " ON " & Ex(f.OnExpr, sc).S
            End Select
        End Function

        ' ---------- expressions ----------

        Private Shared Function IsNumType(ByVal t As JetType) As Boolean
            Return t = JetType.Num OrElse t = JetType.Int OrElse t = JetType.Bool
        End Function

        Private Function Ex(ByVal n As JNode, ByVal sc As JScope) As JR
            Select Case n.Kind
                Case "num"
                    Dim isInt As Boolean = n.Text.IndexOfAny(New Char() {"."c, "e"c, "E"c}) < 0
                    Return New JR(n.Text, If(isInt, JetType.Int, JetType.Num), n)
                Case "str"
                    Return New JR(Lit(n.Text), JetType.Text, n)
                Case "date"
                    Dim d As DateTime
                    If Not JetConvert.TryParseDate(n.Text, True, d) Then Throw JetError.Syntax("日期 #" & n.Text & "# 无效")
                    Return New JR(Lit(JetConvert.Iso(d)), JetType.DateT, n)
                Case "param"
                    If n.Index >= Values.Count Then Throw New InvalidOperationException("至少一个参数没有被指定值。")
                    Return New JR("@p" & n.Index.ToString(CultureInfo.InvariantCulture), ValueTypes(n.Index), n)
                Case "null"
                    Return New JR("NULL", JetType.Null, n)
                Case "bool"
                    Return New JR(n.Text, JetType.Bool, n)
                Case "star"
                    Return New JR("*", JetType.Unknown, n)
                Case "identity"
                    Return New JR("last_insert_rowid()", JetType.Int, n)
                Case "col"
                    Return Resolve(n, sc)
                Case "paren"
                    Dim a As JR = Ex(n.A, sc)
                    Return New JR("(" & a.S & ")", a.T, n, a.Cond)
                Case "subq"
                    Dim o As JOut = EmitQuery(n.Q, sc, Nothing, False)
                    Return New JR("(" & o.Sql & ")", If(o.Types.Count > 0, o.Types(0), JetType.Unknown), n)
                Case "exists"
                    Return New JR("EXISTS (" & EmitQuery(n.Q, sc, Nothing, False).Sql & ")", JetType.Bool, n, True)
                Case "not"
                    Return New JR("(NOT " & Ex(n.A, sc).S & ")", JetType.Bool, n, True)
                Case "neg"
                    Dim a As JR = Ex(n.A, sc)
                    Return New JR("(-" & a.V & ")", If(a.T = JetType.Bool, JetType.Int, a.T), n)
                Case "isnull"
                    Return New JR("(" & Ex(n.A, sc).V & If(n.Negated, " IS NOT NULL)", " IS NULL)"), JetType.Bool, n, True)
                Case "like"
                    Dim a As JR = Ex(n.A, sc)
                    Dim b As JR = Ex(n.B, sc)
                    Return New JR("(" & a.V & If(n.Negated, " NOT LIKE ", " LIKE ") & b.V & ")", JetType.Bool, n, True)
                Case "between"
                    Dim a As JR = Ex(n.A, sc)
                    Dim lo As JR = Ex(n.B, sc)
                    Dim hi As JR = Ex(n.C, sc)
                    Dim p1 As String() = CmpPair(a, lo)
                    Dim p2 As String() = CmpPair(a, hi)
                    Return New JR("(" & p1(0) & If(n.Negated, " NOT BETWEEN ", " BETWEEN ") & p1(1) & " AND " & p2(1) & ")", JetType.Bool, n, True)
                Case "in"
                    Dim a As JR = Ex(n.A, sc)
                    Dim sb As New StringBuilder
                    sb.Append("(").Append(a.V).Append(If(n.Negated, " NOT IN (", " IN ("))
                    For i As Integer = 0 To n.Args.Count - 1
                        If i > 0 Then sb.Append(",")
                        sb.Append(CmpPair(a, Ex(n.Args(i), sc))(1))
                    Next
                    sb.Append("))")
                    Return New JR(sb.ToString, JetType.Bool, n, True)
                Case "insel"
                    Dim a As JR = Ex(n.A, sc)
                    Return New JR("(" & a.V & If(n.Negated, " NOT IN (", " IN (") & EmitQuery(n.Q, sc, Nothing, False).Sql & "))", JetType.Bool, n, True)
                Case "bin"
                    Return Binary(n, sc)
                Case "func"
                    Return Func(n, sc)
            End Select
            Throw JetError.Syntax("无法识别的表达式")
        End Function

        Private Function Resolve(ByVal n As JNode, ByVal sc As JScope) As JR
            If n.Qual Is Nothing Then
                ' An alias of another item of the same select list stands for that item's expression.
                If sc.ItemAliases IsNot Nothing AndAlso sc.ItemAliases.ContainsKey(n.Text) AndAlso Not sc.Expanding.Contains(n.Text) Then
                    Dim it As JSelItem = sc.ItemAliases(n.Text)
                    If it IsNot sc.CurItem Then
                        Dim saved As JSelItem = sc.CurItem
                        sc.Expanding.Add(n.Text)
                        sc.CurItem = it
                        Dim r As JR = Ex(it.Expr, sc)
                        sc.CurItem = saved
                        sc.Expanding.Remove(n.Text)
                        Return New JR("(" & r.S & ")", r.T, n, r.Cond)
                    End If
                End If
                Dim s0 As JScope = sc
                While s0 IsNot Nothing
                    For Each src As JSource In s0.Sources
                        Dim t As JetType
                        If src.Cols.TryGetValue(n.Text, t) Then Return New JR(Q(n.Text), t, n)
                    Next
                    s0 = s0.Parent
                End While
                ' An unknown unqualified name is passed to SQLite, which fails with its own
                ' no-such-column error. Jet takes such a name as a parameter and fails because no
                ' value was given for it.
                Return New JR(Q(n.Text), JetType.Unknown, n)
            End If
            Dim s1 As JScope = sc
            While s1 IsNot Nothing
                For Each src As JSource In s1.Sources
                    If String.Equals(src.Name, n.Qual, StringComparison.OrdinalIgnoreCase) Then
                        Dim t As JetType = JetType.Unknown
                        src.Cols.TryGetValue(n.Text, t)
                        Return New JR(Q(n.Qual) & "." & Q(n.Text), t, n)
                    End If
                Next
                s1 = s1.Parent
            End While
            ' Jet lets the outer query name a table of a derived table's SELECT * (T.x for C.x).
            Dim s2 As JScope = sc
            While s2 IsNot Nothing
                For Each src As JSource In s2.Sources
                    For Each inner As String In src.Inner
                        If String.Equals(inner, n.Qual, StringComparison.OrdinalIgnoreCase) Then
                            Dim t As JetType = JetType.Unknown
                            src.Cols.TryGetValue(n.Text, t)
                            Return New JR(Q(src.Name) & "." & Q(n.Text), t, n)
                        End If
                    Next
                Next
                s2 = s2.Parent
            End While
            Return New JR(Q(n.Qual) & "." & Q(n.Text), JetType.Unknown, n)
        End Function

        ''' <summary>The two sides of a comparison, each converted as Jet converts it against the other.</summary>
        Private Function CmpPair(ByVal l As JR, ByVal r As JR) As String()
            Dim ls As String = l.V
            Dim rs As String = r.V
            If l.T = JetType.DateT AndAlso (r.T = JetType.Text OrElse r.T = JetType.Num OrElse r.T = JetType.Int) Then
                rs = ToDate(r)
            ElseIf r.T = JetType.DateT AndAlso (l.T = JetType.Text OrElse l.T = JetType.Num OrElse l.T = JetType.Int) Then
                ls = ToDate(l)
            ElseIf IsNumType(l.T) AndAlso r.T = JetType.Text AndAlso Not IsColumn(r) Then
                rs = ToNum(r)
            ElseIf IsNumType(r.T) AndAlso l.T = JetType.Text AndAlso Not IsColumn(l) Then
                ls = ToNum(l)
            ElseIf l.T = JetType.Mixed AndAlso r.T = JetType.Text Then
                ls = "jetcstr(" & ls & ")"
            ElseIf r.T = JetType.Mixed AndAlso l.T = JetType.Text Then
                rs = "jetcstr(" & rs & ")"
            ElseIf IsNumType(l.T) AndAlso r.T = JetType.Mixed Then
                rs = "jetnum(" & rs & ")"
            ElseIf IsNumType(r.T) AndAlso l.T = JetType.Mixed Then
                ls = "jetnum(" & ls & ")"
            End If
            Return New String() {ls, rs}
        End Function

        Private Shared Function IsColumn(ByVal r As JR) As Boolean
            Return r.N IsNot Nothing AndAlso r.N.Kind = "col"
        End Function

        Private Function ToDate(ByVal r As JR) As String
            If r.N IsNot Nothing AndAlso r.N.Kind = "str" Then
                Dim d As DateTime
                If JetConvert.TryParseDate(r.N.Text, False, d) Then Return Lit(JetConvert.Iso(d))
                Throw JetError.Mismatch()
            End If
            If r.N IsNot Nothing AndAlso r.N.Kind = "param" Then
                Values(r.N.Index) = JetConvert.ToTarget(Values(r.N.Index), JetType.DateT)
                Return r.S
            End If
            Return "jetdate(" & r.V & ")"
        End Function

        Private Function ToNum(ByVal r As JR) As String
            If r.N IsNot Nothing AndAlso r.N.Kind = "str" Then
                Dim d As Double
                If JetConvert.TryParseNumber(r.N.Text, d) Then Return NumLit(d)
                Throw JetError.Mismatch()
            End If
            If r.N IsNot Nothing AndAlso r.N.Kind = "param" Then
                Values(r.N.Index) = JetConvert.ToTarget(Values(r.N.Index), JetType.Num)
                Return r.S
            End If
            Return "jetnum(" & r.V & ")"
        End Function

        ''' <summary>A value written to a column of type t, converted as Jet converts it.</summary>
        Private Function CoerceWrite(ByVal r As JR, ByVal t As JetType) As String
            If r.T = JetType.Null Then
                If t = JetType.Bool Then Return "0"
                Return r.S
            End If
            If r.Cond Then Return r.V
            If r.N IsNot Nothing AndAlso r.N.Kind = "param" Then
                Values(r.N.Index) = JetConvert.ToTarget(Values(r.N.Index), t)
                Return r.S
            End If
            If r.N IsNot Nothing AndAlso (r.N.Kind = "str" OrElse r.N.Kind = "num") Then
                Dim v As Object = JetConvert.ToTarget(If(r.N.Kind = "str", CObj(r.N.Text), CObj(Double.Parse(r.N.Text, CultureInfo.InvariantCulture))), t)
                If v Is DBNull.Value Then Return "NULL"
                If TypeOf v Is String Then Return Lit(CStr(v))
                If TypeOf v Is Double Then Return NumLit(CDbl(v))
                Return Convert.ToString(v, CultureInfo.InvariantCulture)
            End If
            Select Case t
                Case JetType.DateT
                    If r.T <> JetType.DateT Then Return "jetdate(" & r.S & ")"
                Case JetType.Bool
                    Return "jetbool(" & r.S & ")"
                Case JetType.Num
                    If r.T <> JetType.Num AndAlso r.T <> JetType.Int AndAlso r.T <> JetType.Bool Then Return "jetnum(" & r.S & ")"
                Case JetType.Int
                    If r.T <> JetType.Int AndAlso r.T <> JetType.Bool Then Return "jetlong(" & r.S & ")"
                Case JetType.Text
                    If r.T <> JetType.Text Then Return "jetcstr(" & r.S & ")"
            End Select
            Return r.S
        End Function

        Private Function Binary(ByVal n As JNode, ByVal sc As JScope) As JR
            Dim a As JR = Ex(n.A, sc)
            Dim b As JR = Ex(n.B, sc)
            Select Case n.Text
                Case "AND", "OR"
                    Return New JR("(" & a.S & " " & n.Text & " " & b.S & ")", JetType.Bool, n, True)
                Case "XOR"
                    Return New JR("(((" & a.S & ")<>0) <> ((" & b.S & ")<>0))", JetType.Bool, n, True)
                Case "=", "<>", "<", ">", "<=", ">="
                    Dim p As String() = CmpPair(a, b)
                    Return New JR("(" & p(0) & " " & n.Text & " " & p(1) & ")", JetType.Bool, n, True)
                Case "+"
                    If IsNumType(a.T) AndAlso IsNumType(b.T) Then
                        Return New JR("(" & a.V & " + " & b.V & ")", If(a.T = JetType.Num OrElse b.T = JetType.Num, JetType.Num, JetType.Int), n)
                    End If
                    If a.T = JetType.Text AndAlso b.T = JetType.Text Then
                        Return New JR("(" & a.S & " || " & b.S & ")", JetType.Text, n)
                    End If
                    If a.T = JetType.DateT AndAlso IsNumType(b.T) Then
                        Return New JR("jetdateadd('d'," & b.V & "," & a.S & ")", JetType.DateT, n)
                    End If
                    ' Jet joins two strings and adds anything else: decided on the values.
                    Return New JR("jetadd(" & a.V & "," & b.V & ")", If(a.T = JetType.Text OrElse b.T = JetType.Text, JetType.Mixed, JetType.Unknown), n)
                Case "-"
                    If a.T = JetType.DateT AndAlso IsNumType(b.T) Then
                        Return New JR("jetdateadd('d',-(" & b.V & ")," & a.S & ")", JetType.DateT, n)
                    End If
                    Return New JR("(" & NumSide(a) & " - " & NumSide(b) & ")", If(a.T = JetType.Int AndAlso b.T = JetType.Int, JetType.Int, JetType.Num), n)
                Case "*"
                    Return New JR("(" & NumSide(a) & " * " & NumSide(b) & ")", If(a.T = JetType.Int AndAlso b.T = JetType.Int, JetType.Int, JetType.Num), n)
                Case "/"
                    ' Jet's "/" always gives a fraction.
                    Return New JR("(CAST(" & NumSide(a) & " AS REAL) / " & NumSide(b) & ")", JetType.Num, n)
                Case "\"
                    Return New JR("(CAST(round(" & NumSide(a) & ") AS INTEGER) / CAST(round(" & NumSide(b) & ") AS INTEGER))", JetType.Int, n)
                Case "MOD"
                    Return New JR("(CAST(round(" & NumSide(a) & ") AS INTEGER) % CAST(round(" & NumSide(b) & ") AS INTEGER))", JetType.Int, n)
                Case "&"
                    Return New JR("(ifnull(jetcstr(" & a.V & "),'') || ifnull(jetcstr(" & b.V & "),''))", JetType.Text, n)
                Case "^"
                    Return New JR("jetpow(" & a.V & "," & b.V & ")", JetType.Num, n)
            End Select
            Throw JetError.Syntax("运算符 " & n.Text & " 无效")
        End Function

        Private Function NumSide(ByVal r As JR) As String
            If r.T = JetType.Text AndAlso r.N IsNot Nothing AndAlso (r.N.Kind = "str" OrElse r.N.Kind = "param") Then Return ToNum(r)
            If r.T = JetType.Text OrElse r.T = JetType.Mixed Then Return "jetnum(" & r.V & ")"
            Return r.V
        End Function

        Private Function Func(ByVal n As JNode, ByVal sc As JScope) As JR
            Dim name As String = n.Text
            If name = "DLOOKUP" Then Return DLookup(n, sc)
            Dim a As New List(Of JR)
            For Each x As JNode In n.Args
                a.Add(Ex(x, sc))
            Next
            Dim argList As String = String.Join(",", a.Select(Function(x) x.V).ToArray)
            Select Case name
                Case "IIF"
                    If a.Count <> 3 Then Throw WrongArgs(name)
                    Return New JR("(CASE WHEN " & a(0).S & " THEN " & a(1).V & " ELSE " & a(2).V & " END)", JetConvert.Merge(a(1).T, a(2).T), n)
                Case "SWITCH"
                    If a.Count < 2 OrElse a.Count Mod 2 <> 0 Then Throw WrongArgs(name)
                    Dim sb As New StringBuilder("(CASE")
                    Dim t As JetType = JetType.Null
                    For i As Integer = 0 To a.Count - 1 Step 2
                        sb.Append(" WHEN ").Append(a(i).S).Append(" THEN ").Append(a(i + 1).V)
                        t = JetConvert.Merge(t, a(i + 1).T)
                    Next
                    sb.Append(" END)")
                    Return New JR(sb.ToString, t, n)
                Case "SUM", "AVG"
                    Dim t As JetType = If(name = "SUM" AndAlso a.Count = 1 AndAlso (a(0).T = JetType.Int OrElse a(0).T = JetType.Bool), JetType.Int, JetType.Num)
                    ' A DISTINCT inside the aggregate is passed on to SQLite. Jet SQL rejects
                    ' DISTINCT inside an aggregate such as SUM(DISTINCT x) or COUNT(DISTINCT x).
                    Return New JR(name & "(" & If(n.Negated, "DISTINCT ", "") & NumSide(a(0)) & ")", t, n)
                Case "COUNT"
                    Return New JR("COUNT(" & If(n.Negated, "DISTINCT ", "") & argList & ")", JetType.Int, n)
                Case "MAX", "MIN"
                    If a.Count <> 1 Then Throw WrongArgs(name)
                    Return New JR(name & "(" & argList & ")", If(a(0).T = JetType.Null, JetType.Unknown, a(0).T), n)
                Case "FIRST", "LAST"
                    ' FIRST and LAST both give the largest value in the group here. Jet's First
                    ' and Last give the field's value from the first or last record of the group,
                    ' which need not be the largest.
                    Return New JR("MAX(" & argList & ")", a(0).T, n)
                Case "ABS"
                    Return New JR("abs(" & NumSide(a(0)) & ")", If(a(0).T = JetType.Int OrElse a(0).T = JetType.Bool, JetType.Int, JetType.Num), n)
                Case "SGN"
                    Return New JR("sign(" & NumSide(a(0)) & ")", JetType.Int, n)
                Case "ROUND"
                    Return New JR("jetround(" & argList & If(a.Count = 1, ",0", "") & ")", JetType.Num, n)
                Case "LEFT", "RIGHT"
                    Return New JR("jet" & name.ToLowerInvariant & "(" & argList & ")", JetType.Text, n)
                Case "MID"
                    Return New JR("jetmid(" & argList & If(a.Count = 2, ",NULL", "") & ")", JetType.Text, n)
                Case "LEN"
                    Return New JR("jetlen(" & argList & ")", JetType.Int, n)
                Case "STR"
                    Return New JR("jetstr(" & argList & ")", JetType.Text, n)
                Case "CSTR"
                    Return New JR("jetcstr(" & argList & ")", JetType.Text, n)
                Case "STRING"
                    Return New JR("jetstring(" & argList & ")", JetType.Text, n)
                Case "SPACE"
                    Return New JR("jetstring(" & argList & ",' ')", JetType.Text, n)
                Case "UCASE"
                    Return New JR("upper(" & argList & ")", JetType.Text, n)
                Case "LCASE"
                    Return New JR("lower(" & argList & ")", JetType.Text, n)
                Case "TRIM", "LTRIM", "RTRIM"
                    Return New JR(name.ToLowerInvariant & "(" & argList & ",' ')", JetType.Text, n)
                Case "INSTR"
                    Return New JR("jetinstr(" & argList & If(a.Count = 2, ",NULL", "") & ")", JetType.Int, n)
                Case "INT", "FIX"
                    Return New JR("jet" & name.ToLowerInvariant & "(" & argList & ")", If(a(0).T = JetType.Int OrElse a(0).T = JetType.Bool, JetType.Int, JetType.Num), n)
                Case "VAL", "CDBL", "CSNG", "CCUR", "CDEC"
                    Return New JR("jetnum(" & argList & ")", JetType.Num, n)
                Case "CINT", "CLNG"
                    Return New JR("jetlong(" & argList & ")", JetType.Int, n)
                Case "CBOOL"
                    Return New JR("jetbool(" & argList & ")", JetType.Bool, n)
                Case "CDATE", "DATEVALUE"
                    Return New JR("jetdate(" & argList & ")", JetType.DateT, n)
                Case "YEAR", "MONTH", "DAY"
                    Return New JR("jet" & name.ToLowerInvariant & "(" & argList & ")", JetType.Int, n)
                Case "DATESERIAL"
                    Return New JR("jetdateserial(" & argList & ")", JetType.DateT, n)
                Case "DATEADD"
                    Return New JR("jetdateadd(" & argList & ")", JetType.DateT, n)
                Case "DATEDIFF"
                    Return New JR("jetdatediff(" & argList & ")", JetType.Int, n)
                Case "NOW"
                    Return New JR(Lit(JetConvert.Iso(DateTime.Now)), JetType.DateT, n)
                Case "DATE"
                    Return New JR(Lit(JetConvert.Iso(DateTime.Today)), JetType.DateT, n)
                Case "FORMAT"
                    Return New JR("jetformat(" & argList & If(a.Count = 1, ",NULL", "") & ")", JetType.Text, n)
                Case "NZ"
                    Return New JR("ifnull(" & argList & If(a.Count = 1, ",''", "") & ")", If(a.Count = 2, JetConvert.Merge(a(0).T, a(1).T), a(0).T), n)
                Case "ISNULL"
                    Return New JR("(" & a(0).V & " IS NULL)", JetType.Bool, n, True)
            End Select
            Throw New InvalidOperationException("表达式中 '" & name & "' 函数未定义。")
        End Function

        Private Shared Function WrongArgs(ByVal name As String) As Exception
            Return New InvalidOperationException("表达式中 '" & name & "' 函数的参数个数错误。")
        End Function

        ' DLOOKUP("expr", "domain", "criteria") is read as the subquery it stands for.
        Private Function DLookup(ByVal n As JNode, ByVal sc As JScope) As JR
            For Each x As JNode In n.Args
                If x.Kind <> "str" Then Throw WrongArgs("DLOOKUP")
            Next
            Dim sql As String = "SELECT TOP 1 " & n.Args(0).Text & " FROM " & n.Args(1).Text
            If n.Args.Count > 2 AndAlso n.Args(2).Text.Trim <> "" Then sql &= " WHERE " & n.Args(2).Text
            Dim p As New JetParser(sql)
            Dim qy As JQuery = p.ParseQuery()
            Dim o As JOut = EmitQuery(qy, Nothing, Nothing, False)
            Return New JR("(" & o.Sql & ")", If(o.Types.Count > 0, o.Types(0), JetType.Unknown), n)
        End Function
    End Class

End Namespace
