' Stands in for the SQL dialect of the Jet 4.0 database engine (Microsoft.Jet.OLEDB.4.0): reads the
' Jet SQL the program sends and writes the SQLite statement that gives Jet's result (see JetFunctions.vb
' for the Jet functions SQLite lacks). Used by the System.Data.OleDb stand-in in this folder.
Imports System.Collections.Generic
Imports System.Globalization
Imports System.Text

Namespace Global.System.Data.OleDb

    ''' <summary>The static type of an expression, as far as the statement shows it.</summary>
    Friend Enum JetType
        Unknown
        Null
        Text
        Num
        Int
        Bool
        DateT
        Blob
        Mixed
    End Enum

    Friend Enum TokKind
        Ident
        Number
        Str
        DateLit
        Param
        Op
        EOF
    End Enum

    Friend Class JetToken
        Public Kind As TokKind
        Public Text As String
        Public Bracketed As Boolean

        Public Function IsWord(ByVal w As String) As Boolean
            Return Kind = TokKind.Ident AndAlso Not Bracketed AndAlso String.Equals(Text, w, StringComparison.OrdinalIgnoreCase)
        End Function

        Public Function IsOp(ByVal o As String) As Boolean
            Return Kind = TokKind.Op AndAlso Text = o
        End Function
    End Class

    Friend Class JetLexer
        Public Shared Function Lex(ByVal s As String) As List(Of JetToken)
            Dim L As New List(Of JetToken)
            Dim i As Integer = 0
            Dim n As Integer = s.Length
            While i < n
                Dim c As Char = s(i)
                If Char.IsWhiteSpace(c) Then
                    i += 1
                ElseIf c = "'"c OrElse c = """"c Then
                    Dim sb As New StringBuilder
                    i += 1
                    While True
                        If i >= n Then Throw JetError.Syntax("字符串缺少结束引号")
                        If s(i) = c Then
                            If i + 1 < n AndAlso s(i + 1) = c Then
                                sb.Append(c) : i += 2
                            Else
                                i += 1 : Exit While
                            End If
                        Else
                            sb.Append(s(i)) : i += 1
                        End If
                    End While
                    L.Add(New JetToken With {.Kind = TokKind.Str, .Text = sb.ToString})
                ElseIf c = "["c Then
                    Dim j As Integer = s.IndexOf("]"c, i + 1)
                    If j < 0 Then Throw JetError.Syntax("名称缺少 ]")
                    L.Add(New JetToken With {.Kind = TokKind.Ident, .Text = s.Substring(i + 1, j - i - 1), .Bracketed = True})
                    i = j + 1
                ElseIf c = "#"c Then
                    Dim j As Integer = s.IndexOf("#"c, i + 1)
                    If j < 0 Then Throw JetError.Syntax("日期缺少 #")
                    L.Add(New JetToken With {.Kind = TokKind.DateLit, .Text = s.Substring(i + 1, j - i - 1)})
                    i = j + 1
                ElseIf c = "?"c Then
                    L.Add(New JetToken With {.Kind = TokKind.Param, .Text = "?"})
                    i += 1
                ElseIf Char.IsDigit(c) OrElse (c = "."c AndAlso i + 1 < n AndAlso Char.IsDigit(s(i + 1)) AndAlso Not PrevIsName(L)) Then
                    Dim j As Integer = i
                    While j < n AndAlso Char.IsDigit(s(j))
                        j += 1
                    End While
                    If j < n AndAlso s(j) = "."c Then
                        j += 1
                        While j < n AndAlso Char.IsDigit(s(j))
                            j += 1
                        End While
                    End If
                    If j < n AndAlso (s(j) = "e"c OrElse s(j) = "E"c) AndAlso j + 1 < n AndAlso (Char.IsDigit(s(j + 1)) OrElse ((s(j + 1) = "+"c OrElse s(j + 1) = "-"c) AndAlso j + 2 < n AndAlso Char.IsDigit(s(j + 2)))) Then
                        j += 2
                        While j < n AndAlso Char.IsDigit(s(j))
                            j += 1
                        End While
                    End If
                    L.Add(New JetToken With {.Kind = TokKind.Number, .Text = s.Substring(i, j - i)})
                    i = j
                ElseIf IsNameChar(c) Then
                    Dim j As Integer = i
                    While j < n AndAlso IsNameChar(s(j))
                        j += 1
                    End While
                    L.Add(New JetToken With {.Kind = TokKind.Ident, .Text = s.Substring(i, j - i)})
                    i = j
                Else
                    Dim two As String = If(i + 1 < n, s.Substring(i, 2), "")
                    If two = "<>" OrElse two = "<=" OrElse two = ">=" OrElse two = "!=" Then
                        L.Add(New JetToken With {.Kind = TokKind.Op, .Text = If(two = "!=", "<>", two)})
                        i += 2
                    Else
                        L.Add(New JetToken With {.Kind = TokKind.Op, .Text = c.ToString})
                        i += 1
                    End If
                End If
            End While
            L.Add(New JetToken With {.Kind = TokKind.EOF, .Text = ""})
            Return L
        End Function

        Private Shared Function PrevIsName(ByVal L As List(Of JetToken)) As Boolean
            If L.Count = 0 Then Return False
            Dim t As JetToken = L(L.Count - 1)
            Return t.Kind = TokKind.Ident OrElse t.IsOp(")")
        End Function

        Public Shared Function IsNameChar(ByVal c As Char) As Boolean
            Return Char.IsLetterOrDigit(c) OrElse c = "_"c OrElse AscW(c) > 127 AndAlso Not Char.IsWhiteSpace(c)
        End Function
    End Class

    ''' <summary>An expression node.</summary>
    Friend Class JNode
        ' num str date param null bool col func bin not neg between in insel isnull like exists subq paren star
        Public Kind As String
        Public Text As String
        Public Qual As String
        Public Index As Integer
        Public A As JNode
        Public B As JNode
        Public C As JNode
        Public Args As List(Of JNode)
        Public Q As JQuery
        Public Negated As Boolean
    End Class

    Friend Class JSelItem
        Public Expr As JNode
        Public AliasName As String
        Public Star As Boolean
        Public StarQual As String
    End Class

    Friend Class JOrder
        Public Expr As JNode
        Public Desc As Boolean
    End Class

    ''' <summary>A FROM element: a table, a derived table or a join of two elements.</summary>
    Friend Class JFrom
        Public Kind As String ' table derived join
        Public Name As String
        Public AliasName As String
        Public Q As JQuery
        Public JoinType As String
        Public Left As JFrom
        Public Right As JFrom
        Public OnExpr As JNode
    End Class

    Friend Class JCore
        Public Distinct As Boolean
        Public Top As String
        Public Items As New List(Of JSelItem)
        Public From As New List(Of JFrom)
        Public Where As JNode
        Public GroupBy As New List(Of JNode)
        Public Having As JNode
        Public OrderBy As New List(Of JOrder)
    End Class

    ''' <summary>A SELECT, or several joined by UNION; a member is a core or a query in parentheses.</summary>
    Friend Class JQuery
        Public Cores As New List(Of Object)
        Public Ops As New List(Of String)
        Public OrderBy As New List(Of JOrder)
    End Class

    Friend Class JetParser
        Private T As List(Of JetToken)
        Private P As Integer
        Private ParamCount As Integer

        Private Shared ReadOnly Reserved As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {
            "SELECT", "FROM", "WHERE", "GROUP", "HAVING", "ORDER", "UNION", "AS", "ON", "INNER", "LEFT", "RIGHT", "JOIN",
            "OUTER", "AND", "OR", "NOT", "BY", "INTO", "VALUES", "SET", "LIKE", "BETWEEN", "IN", "IS", "ASC", "DESC", "FULL", "CROSS"}

        Public Sub New(ByVal sql As String, Optional ByVal firstParam As Integer = 0)
            T = JetLexer.Lex(sql)
            P = 0
            ParamCount = firstParam
        End Sub

        Public ReadOnly Property ParamsSeen As Integer
            Get
                Return ParamCount
            End Get
        End Property

        Public ReadOnly Property Cur As JetToken
            Get
                Return T(P)
            End Get
        End Property

        Private Function Peek(ByVal k As Integer) As JetToken
            Return T(Math.Min(P + k, T.Count - 1))
        End Function

        Public ReadOnly Property AtEnd As Boolean
            Get
                Return Cur.Kind = TokKind.EOF OrElse (Cur.IsOp(";") AndAlso Peek(1).Kind = TokKind.EOF)
            End Get
        End Property

        Private Function Take() As JetToken
            Dim t0 As JetToken = T(P)
            If t0.Kind <> TokKind.EOF Then P += 1
            Return t0
        End Function

        Private Sub Expect(ByVal w As String)
            If Cur.IsWord(w) OrElse Cur.IsOp(w) Then
                P += 1
            Else
                Throw JetError.Syntax("缺少 " & w & "，在 " & Near() & " 处")
            End If
        End Sub

        Private Function Accept(ByVal w As String) As Boolean
            If Cur.IsWord(w) OrElse Cur.IsOp(w) Then
                P += 1
                Return True
            End If
            Return False
        End Function

        Public Function Near() As String
            Dim sb As New StringBuilder
            For k As Integer = P To Math.Min(P + 5, T.Count - 1)
                sb.Append(T(k).Text).Append(" ")
            Next
            Return "'" & sb.ToString.Trim & "'"
        End Function

        Public Function TakeName() As String
            Dim t0 As JetToken = Cur
            If t0.Kind = TokKind.Ident OrElse t0.Kind = TokKind.Str Then
                P += 1
                Return t0.Text
            End If
            Throw JetError.Syntax("缺少名称，在 " & Near() & " 处")
        End Function

        ' ---------- queries ----------

        Public Function ParseQuery() As JQuery
            Dim q As New JQuery
            q.Cores.Add(ParseMember())
            While Cur.IsWord("UNION")
                P += 1
                If Accept("ALL") Then
                    q.Ops.Add("UNION ALL")
                Else
                    q.Ops.Add("UNION")
                End If
                q.Cores.Add(ParseMember())
            End While
            If q.Cores.Count > 1 Then
                Dim last As JCore = TryCast(q.Cores(q.Cores.Count - 1), JCore)
                ' ORDER BY after the last member sorts the whole union.
                If last IsNot Nothing AndAlso last.OrderBy.Count > 0 Then
                    q.OrderBy = last.OrderBy
                    last.OrderBy = New List(Of JOrder)
                End If
            End If
            If Cur.IsWord("ORDER") Then q.OrderBy = ParseOrderBy()
            Return q
        End Function

        Private Function ParseMember() As Object
            If Cur.IsOp("(") Then
                Dim k As Integer = 1
                While Peek(k).IsOp("(")
                    k += 1
                End While
                If Peek(k).IsWord("SELECT") Then
                    P += 1
                    Dim q As JQuery = ParseQuery()
                    Expect(")")
                    Return q
                End If
            End If
            Return ParseCore()
        End Function

        Private Function ParseCore() As JCore
            Expect("SELECT")
            Dim c As New JCore
            ' DISTINCTROW and ALL are accepted and then ignored, so DISTINCTROW makes no
            ' difference in this stub. In Jet, DISTINCTROW drops rows that duplicate whole
            ' underlying records, which changes the result when a join repeats records.
            If Accept("DISTINCT") Then
                c.Distinct = True
            ElseIf Accept("DISTINCTROW") Then
            ElseIf Accept("ALL") Then
            End If
            If Cur.IsWord("TOP") Then
                P += 1
                c.Top = Take().Text
                ' TOP n PERCENT raises a syntax error in this stub, whereas Jet accepts it and
                ' returns that percentage of the rows.
                If Accept("PERCENT") Then Throw JetError.Syntax("不支持 TOP … PERCENT")
            End If
            Do
                c.Items.Add(ParseSelItem())
            Loop While Accept(",")
            ' No INTO clause is read after the select list, so a Jet make-table query (SELECT …
            ' INTO newtable FROM …) leaves INTO unconsumed here, while Jet runs it.
            If Accept("FROM") Then
                Do
                    c.From.Add(ParseJoinChain())
                Loop While Accept(",")
            End If
            If Accept("WHERE") Then c.Where = ParseExpr()
            If Cur.IsWord("GROUP") Then
                P += 1
                Expect("BY")
                Do
                    c.GroupBy.Add(ParseExpr())
                Loop While Accept(",")
            End If
            If Accept("HAVING") Then c.Having = ParseExpr()
            If Cur.IsWord("ORDER") Then c.OrderBy = ParseOrderBy()
            Return c
        End Function

        Private Function ParseOrderBy() As List(Of JOrder)
            Expect("ORDER")
            Expect("BY")
            Dim L As New List(Of JOrder)
            Do
                Dim o As New JOrder With {.Expr = ParseExpr()}
                If Accept("DESC") Then
                    o.Desc = True
                Else
                    Accept("ASC")
                End If
                L.Add(o)
            Loop While Accept(",")
            Return L
        End Function

        Private Function ParseSelItem() As JSelItem
            Dim it As New JSelItem
            If Cur.IsOp("*") Then
                P += 1
                it.Star = True
                Return it
            End If
            If Cur.Kind = TokKind.Ident AndAlso Peek(1).IsOp(".") AndAlso Peek(2).IsOp("*") Then
                it.Star = True
                it.StarQual = Cur.Text
                P += 3
                Return it
            End If
            it.Expr = ParseExpr()
            If Accept("AS") Then
                it.AliasName = TakeName()
            ElseIf Cur.Kind = TokKind.Ident AndAlso (Cur.Bracketed OrElse Not Reserved.Contains(Cur.Text)) Then
                it.AliasName = TakeName()
            End If
            Return it
        End Function

        Private Function ParseJoinChain() As JFrom
            Dim left As JFrom = ParseFromPrimary()
            Do
                Dim jt As String = Nothing
                If Cur.IsWord("INNER") AndAlso Peek(1).IsWord("JOIN") Then
                    jt = "INNER JOIN" : P += 2
                ElseIf Cur.IsWord("JOIN") Then
                    jt = "INNER JOIN" : P += 1
                ElseIf (Cur.IsWord("LEFT") OrElse Cur.IsWord("RIGHT")) AndAlso (Peek(1).IsWord("JOIN") OrElse (Peek(1).IsWord("OUTER") AndAlso Peek(2).IsWord("JOIN"))) Then
                    jt = Cur.Text.ToUpperInvariant & " JOIN"
                    P += If(Peek(1).IsWord("OUTER"), 3, 2)
                End If
                If jt Is Nothing Then Exit Do
                Dim right As JFrom = ParseFromPrimary()
                Expect("ON")
                Dim cond As JNode = ParseExpr()
                left = New JFrom With {.Kind = "join", .JoinType = jt, .Left = left, .Right = right, .OnExpr = cond}
            Loop
            Return left
        End Function

        Private Function ParseFromPrimary() As JFrom
            Dim f As JFrom
            If Cur.IsOp("(") Then
                Dim k As Integer = 1
                While Peek(k).IsOp("(")
                    k += 1
                End While
                If Peek(1).IsWord("SELECT") OrElse (Peek(k).IsWord("SELECT") AndAlso IsParenQuery()) Then
                    P += 1
                    f = New JFrom With {.Kind = "derived", .Q = ParseQuery()}
                    Expect(")")
                Else
                    P += 1
                    f = ParseJoinChain()
                    Expect(")")
                    Return f
                End If
            ElseIf Cur.Kind = TokKind.Ident AndAlso Cur.Bracketed AndAlso Peek(1).IsOp(".") AndAlso Cur.Text.TrimStart.StartsWith("SELECT", StringComparison.OrdinalIgnoreCase) Then
                ' Jet's old derived-table form [SELECT …]. AS x
                Dim inner As New JetParser(Cur.Text, ParamCount)
                Dim q As JQuery = inner.ParseQuery()
                If Not inner.AtEnd Then Throw JetError.Syntax("子查询语法错误，在 " & inner.Near() & " 处")
                ParamCount = inner.ParamsSeen
                P += 2
                f = New JFrom With {.Kind = "derived", .Q = q}
            ElseIf Cur.Kind = TokKind.Ident Then
                f = New JFrom With {.Kind = "table", .Name = Take().Text}
            Else
                Throw JetError.Syntax("FROM 子句语法错误，在 " & Near() & " 处")
            End If
            If Accept("AS") Then
                f.AliasName = TakeName()
            ElseIf Cur.Kind = TokKind.Ident AndAlso (Cur.Bracketed OrElse Not Reserved.Contains(Cur.Text)) Then
                f.AliasName = TakeName()
            End If
            Return f
        End Function

        ' True when the "((…SELECT" at P opens a query in parentheses rather than a join whose first
        ' element is a derived table: look for the matching ")" of the first "(" after the SELECT.
        Private Function IsParenQuery() As Boolean
            ' "((SELECT …) AS x …JOIN…)" : the inner "(SELECT …)" is followed by an alias.
            Dim depth As Integer
            Dim k As Integer
            Dim j As Integer = P
            While T(j + 1).IsOp("(")
                j += 1
            End While
            ' j is the "(" before SELECT; find its closing ")"
            depth = 0
            k = j
            While k < T.Count
                If T(k).IsOp("(") Then depth += 1
                If T(k).IsOp(")") Then
                    depth -= 1
                    If depth = 0 Then Exit While
                End If
                k += 1
            End While
            If k + 1 >= T.Count Then Return True
            Dim nx As JetToken = T(k + 1)
            ' followed by an alias or a join: the parentheses hold a join chain
            If nx.IsWord("AS") OrElse nx.IsWord("INNER") OrElse nx.IsWord("LEFT") OrElse nx.IsWord("RIGHT") OrElse nx.IsWord("JOIN") Then Return False
            If nx.Kind = TokKind.Ident AndAlso Not Reserved.Contains(nx.Text) Then Return False
            Return True
        End Function

        ' ---------- statements ----------

        Public Function ParseInsert() As Object()
            Expect("INSERT")
            Expect("INTO")
            Dim table As String = TakeName()
            Dim cols As List(Of String) = Nothing
            If Cur.IsOp("(") AndAlso Not Peek(1).IsWord("SELECT") Then
                P += 1
                cols = New List(Of String)
                Do
                    cols.Add(TakeName())
                Loop While Accept(",")
                Expect(")")
            End If
            If Accept("VALUES") Then
                Expect("(")
                Dim vals As New List(Of JNode)
                Do
                    vals.Add(ParseExpr())
                Loop While Accept(",")
                Expect(")")
                Return New Object() {table, cols, vals, Nothing}
            End If
            Dim q As JQuery = ParseQuery()
            Return New Object() {table, cols, Nothing, q}
        End Function

        Public Function ParseUpdate() As Object()
            Expect("UPDATE")
            Dim table As String = TakeName()
            Dim tableAlias As String = Nothing
            ' Only one table name, with an optional alias after AS, is read before SET. Jet's
            ' UPDATE over a join (UPDATE a INNER JOIN b ON … SET …) therefore fails at
            ' Expect("SET") in this stub, while Jet accepts it.
            If Accept("AS") Then tableAlias = TakeName()
            Expect("SET")
            Dim cols As New List(Of String)
            Dim vals As New List(Of JNode)
            Do
                Dim nm As String = TakeName()
                If Accept(".") Then nm = TakeName()
                cols.Add(nm)
                Expect("=")
                vals.Add(ParseExpr())
            Loop While Accept(",")
            Dim where As JNode = Nothing
            If Accept("WHERE") Then where = ParseExpr()
            Return New Object() {table, cols, vals, where, tableAlias}
        End Function

        Public Function ParseDelete() As Object()
            Expect("DELETE")
            If Accept("*") Then
            ElseIf Cur.Kind = TokKind.Ident AndAlso Peek(1).IsOp(".") AndAlso Peek(2).IsOp("*") Then
                ' The qualifier before .* is skipped and not kept, and only one table name is read
                ' after FROM. So in Jet's DELETE t.* FROM t INNER JOIN … ON … form, which Jet
                ' accepts, the join is left unconsumed here.
                P += 3
            End If
            Expect("FROM")
            Dim table As String = TakeName()
            Dim where As JNode = Nothing
            If Accept("WHERE") Then where = ParseExpr()
            Return New Object() {table, where}
        End Function

        ' ---------- expressions ----------

        Public Function ParseExpr() As JNode
            Return ParseOr()
        End Function

        Private Function Bin(ByVal op As String, ByVal a As JNode, ByVal b As JNode) As JNode
            Return New JNode With {.Kind = "bin", .Text = op, .A = a, .B = b}
        End Function

        Private Function ParseOr() As JNode
            Dim a As JNode = ParseAnd()
            While Cur.IsWord("OR") OrElse Cur.IsWord("XOR")
                Dim op As String = Take().Text.ToUpperInvariant
                a = Bin(op, a, ParseAnd())
            End While
            Return a
        End Function

        Private Function ParseAnd() As JNode
            Dim a As JNode = ParseNot()
            While Cur.IsWord("AND")
                P += 1
                a = Bin("AND", a, ParseNot())
            End While
            Return a
        End Function

        Private Function ParseNot() As JNode
            If Cur.IsWord("NOT") Then
                P += 1
                Return New JNode With {.Kind = "not", .A = ParseNot()}
            End If
            Return ParseCompare()
        End Function

        Private Function ParseCompare() As JNode
            Dim a As JNode = ParseConcat()
            Do
                Dim t0 As JetToken = Cur
                If t0.Kind = TokKind.Op AndAlso (t0.Text = "=" OrElse t0.Text = "<>" OrElse t0.Text = "<" OrElse t0.Text = ">" OrElse t0.Text = "<=" OrElse t0.Text = ">=") Then
                    P += 1
                    a = Bin(t0.Text, a, ParseConcat())
                    Continue Do
                End If
                Dim neg As Boolean = False
                If t0.IsWord("NOT") AndAlso (Peek(1).IsWord("LIKE") OrElse Peek(1).IsWord("BETWEEN") OrElse Peek(1).IsWord("IN")) Then
                    neg = True
                    P += 1
                End If
                If Accept("LIKE") Then
                    a = New JNode With {.Kind = "like", .A = a, .B = ParseConcat(), .Negated = neg}
                ElseIf Accept("BETWEEN") Then
                    Dim lo As JNode = ParseConcat()
                    Expect("AND")
                    Dim hi As JNode = ParseConcat()
                    a = New JNode With {.Kind = "between", .A = a, .B = lo, .C = hi, .Negated = neg}
                ElseIf Accept("IN") Then
                    Expect("(")
                    If Cur.IsWord("SELECT") Then
                        a = New JNode With {.Kind = "insel", .A = a, .Q = ParseQuery(), .Negated = neg}
                    Else
                        Dim L As New List(Of JNode)
                        Do
                            L.Add(ParseExpr())
                        Loop While Accept(",")
                        a = New JNode With {.Kind = "in", .A = a, .Args = L, .Negated = neg}
                    End If
                    Expect(")")
                ElseIf Cur.IsWord("IS") Then
                    P += 1
                    Dim n0 As Boolean = Accept("NOT")
                    Expect("NULL")
                    a = New JNode With {.Kind = "isnull", .A = a, .Negated = n0}
                Else
                    Exit Do
                End If
            Loop
            Return a
        End Function

        Private Function ParseConcat() As JNode
            Dim a As JNode = ParseAdd()
            While Cur.IsOp("&")
                P += 1
                a = Bin("&", a, ParseAdd())
            End While
            Return a
        End Function

        Private Function ParseAdd() As JNode
            Dim a As JNode = ParseMod()
            While Cur.IsOp("+") OrElse Cur.IsOp("-")
                Dim op As String = Take().Text
                a = Bin(op, a, ParseMod())
            End While
            Return a
        End Function

        Private Function ParseMod() As JNode
            Dim a As JNode = ParseIntDiv()
            While Cur.IsWord("MOD")
                P += 1
                a = Bin("MOD", a, ParseIntDiv())
            End While
            Return a
        End Function

        Private Function ParseIntDiv() As JNode
            Dim a As JNode = ParseMul()
            While Cur.IsOp("\")
                P += 1
                a = Bin("\", a, ParseMul())
            End While
            Return a
        End Function

        Private Function ParseMul() As JNode
            Dim a As JNode = ParseUnary()
            While Cur.IsOp("*") OrElse Cur.IsOp("/")
                Dim op As String = Take().Text
                a = Bin(op, a, ParseUnary())
            End While
            Return a
        End Function

        Private Function ParseUnary() As JNode
            If Cur.IsOp("-") Then
                P += 1
                Return New JNode With {.Kind = "neg", .A = ParseUnary()}
            End If
            If Cur.IsOp("+") Then
                P += 1
                Return ParseUnary()
            End If
            Return ParsePow()
        End Function

        Private Function ParsePow() As JNode
            Dim a As JNode = ParsePrimary()
            While Cur.IsOp("^")
                P += 1
                a = Bin("^", a, ParsePrimary())
            End While
            Return a
        End Function

        Private Function ParsePrimary() As JNode
            Dim t0 As JetToken = Cur
            Select Case t0.Kind
                Case TokKind.Number
                    P += 1
                    Return New JNode With {.Kind = "num", .Text = t0.Text}
                Case TokKind.Str
                    P += 1
                    Return New JNode With {.Kind = "str", .Text = t0.Text}
                Case TokKind.DateLit
                    P += 1
                    Return New JNode With {.Kind = "date", .Text = t0.Text}
                Case TokKind.Param
                    P += 1
                    Dim n As New JNode With {.Kind = "param", .Index = ParamCount}
                    ParamCount += 1
                    Return n
                Case TokKind.Op
                    If t0.Text = "@" AndAlso Peek(1).IsOp("@") AndAlso Peek(2).IsWord("IDENTITY") Then
                        P += 3
                        Return New JNode With {.Kind = "identity"}
                    End If
                    If t0.Text = "(" Then
                        P += 1
                        If Cur.IsWord("SELECT") Then
                            Dim q As JQuery = ParseQuery()
                            Expect(")")
                            Return New JNode With {.Kind = "subq", .Q = q}
                        End If
                        Dim e As JNode = ParseExpr()
                        Expect(")")
                        Return New JNode With {.Kind = "paren", .A = e}
                    End If
                Case TokKind.Ident
                    If Not t0.Bracketed Then
                        If t0.IsWord("NULL") Then
                            P += 1
                            Return New JNode With {.Kind = "null"}
                        End If
                        If t0.IsWord("TRUE") Then
                            P += 1
                            Return New JNode With {.Kind = "bool", .Text = "-1"}
                        End If
                        If t0.IsWord("FALSE") Then
                            P += 1
                            Return New JNode With {.Kind = "bool", .Text = "0"}
                        End If
                        If t0.IsWord("EXISTS") AndAlso Peek(1).IsOp("(") Then
                            P += 2
                            Dim q As JQuery = ParseQuery()
                            Expect(")")
                            Return New JNode With {.Kind = "exists", .Q = q}
                        End If
                        If Peek(1).IsOp("(") Then
                            P += 2
                            Dim f As New JNode With {.Kind = "func", .Text = t0.Text.ToUpperInvariant, .Args = New List(Of JNode)}
                            If Cur.IsOp(")") Then
                                P += 1
                                Return f
                            End If
                            If Cur.IsOp("*") Then
                                P += 1
                                f.Args.Add(New JNode With {.Kind = "star"})
                            Else
                                If Accept("DISTINCT") Then f.Negated = True
                                Do
                                    f.Args.Add(ParseExpr())
                                Loop While Accept(",")
                            End If
                            Expect(")")
                            Return f
                        End If
                    End If
                    P += 1
                    Dim col As New JNode With {.Kind = "col", .Text = t0.Text}
                    If Cur.IsOp(".") AndAlso Peek(1).Kind = TokKind.Ident Then
                        P += 1
                        col.Qual = col.Text
                        col.Text = Take().Text
                    End If
                    Return col
            End Select
            Throw JetError.Syntax("表达式语法错误，在 " & Near() & " 处")
        End Function
    End Class

    ''' <summary>The Jet error messages the stand-in raises itself.</summary>
    Friend NotInheritable Class JetError
        ''' <summary>
        ''' Errors raised here come out as InvalidOperationException carrying the message text built
        ''' below. The real System.Data.OleDb provider reports Jet errors as OleDbException, so code
        ''' that catches only OleDbException does not see these.
        ''' </summary>
        Public Shared Function Syntax(ByVal detail As String) As Exception
            Return New InvalidOperationException("语法错误: " & detail)
        End Function

        Public Shared Function Mismatch() As Exception
            Return New InvalidOperationException("标准表达式中数据类型不匹配。")
        End Function
    End Class

End Namespace
