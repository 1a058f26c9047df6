Imports System.IO
Imports System.Data.OleDb

'建立空白账套：账套结构脚本（账套.sql，随程序嵌入）逐句在新账套文件上执行
Friend Module 账套

    Public Sub 创建账套(ByVal 路径 As String)
        Dim 脚本 As String
        ' The resource name has to match the embedded script's name in the assembly exactly.
        Using s As Stream = GetType(账套).Assembly.GetManifestResourceStream("jalbelor.账套.sql")
            Using r As New StreamReader(s, System.Text.Encoding.UTF8)
                脚本 = r.ReadToEnd
            End Using
        End Using
        '空文件即是空的 SQLite 数据库
        File.WriteAllBytes(路径, New Byte() {})
        Dim Con As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & 路径)
        Con.Open()
        Try
            ' Statements run one at a time in script order. If one fails, the exception leaves
            ' this Sub after the connection is closed, and the statements before it stay applied.
            For Each 语句 As String In 分句(脚本)
                Dim Cmd As New OleDbCommand(语句, Con)
                Cmd.ExecuteNonQuery()
            Next
        Finally
            Con.Close()
        End Try
    End Sub

    '去掉 -- 注释行，按引号与方括号之外的分号分句
    Private Function 分句(ByVal 脚本 As String) As List(Of String)
        Dim 结果 As New List(Of String)
        Dim sb As New System.Text.StringBuilder
        ' Line endings become LF only. Only whole lines starting with -- are dropped, so a --
        ' comment after code on the same line stays in the statement.
        For Each 行 As String In 脚本.Replace(vbCr, "").Split(vbLf(0))
            If 行.TrimStart.StartsWith("--") Then Continue For
            sb.Append(行).Append(vbLf)
        Next
        Dim 文本 As String = sb.ToString
        Dim 起点 As Integer = 0
        Dim 引号 As Char = Nothing
        For i As Integer = 0 To 文本.Length - 1
            Dim c As Char = 文本(i)
            ' Inside a quoted string or a bracketed name, semicolons are ignored until the closing
            ' character, so INSERT INTO t VALUES('a;b'); gives one statement.
            If 引号 <> Nothing Then
                If c = 引号 Then 引号 = Nothing
            ElseIf c = "'"c OrElse c = """"c Then
                引号 = c
            ElseIf c = "["c Then
                引号 = "]"c
            ElseIf c = ";"c Then
                Dim 语句 As String = 文本.Substring(起点, i - 起点).Trim
                If 语句 <> "" Then 结果.Add(语句)
                起点 = i + 1
            End If
        Next
        ' A last statement without a closing semicolon is kept too.
        Dim 末句 As String = 文本.Substring(起点).Trim
        If 末句 <> "" Then 结果.Add(末句)
        Return 结果
    End Function

End Module
