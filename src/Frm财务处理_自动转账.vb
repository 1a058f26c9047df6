Imports C1.Win.C1FlexGrid
Imports System.Data.OleDb

Public Class Frm财务处理_自动转账
    ''' <summary>
    ''' Command shared by ACCT, the load routine and every handler. A call to ACCT inside
    ''' BtnRun_Click replaces the command BtnRun_Click last built, so each caller creates a new
    ''' command before its next execute.
    ''' </summary>
    Private Cmd As OleDbCommand
    Private Myreader As OleDbDataReader
    ''' <summary>
    ''' Returns one figure for an ACCT formula. S holds comma-separated arguments by position: year,
    ''' start month, end month, data-type code and a code range "from:to". C is an extra SQL
    ''' condition spliced into the voucher filter; BtnRun_Click passes "AND 过账标志=TRUE " or nothing.
    ''' Tran lets the queries join the caller's transaction. Periods are compared as numbers
    ''' year.month, e.g. 2024.03.
    ''' </summary>
    Public Function ACCT(ByVal S As String, ByVal C As String, Optional ByVal Tran As OleDbTransaction = Nothing) As Double
        Dim F, N, B As String
        Dim F1 As Integer '记录参数序号
        Try
            F1 = 0
            '处理各项参数
            Dim Year As String = Format(CDate(FrmMdi.当前期间.Text), "yyyy")
            Dim 月1 As String = Format(CDate(FrmMdi.当前期间.Text), "MM")
            Dim 月2 As String = Format(CDate(FrmMdi.当前期间.Text), "MM")
            Dim 年差 As Integer = 0 '负的期间跨过年初时，年度随之往前推
            ' Arguments are consumed in order, with F1 counting the position. Any argument after
            ' the fifth matches no case and is ignored.
            For Each sibStr As String In S.Split(",")
                Select Case F1
                    Case 0
                        Select Case sibStr
                            ' A negative year is an offset from the current year (-1 means last
                            ' year); a positive one is taken as an absolute year.
                            Case Is < 0
                                Dim myDate As Date = CDate(Year & "-" & 月1)
                                Year = Format(myDate.AddYears(sibStr), "yyyy")
                            Case Is > 0
                                Year = Format(CDate(sibStr & "-" & 月1), "yyyy")
                        End Select
                    Case 1
                        Select Case sibStr
                            ' A negative month is an offset from the current month, and 年差 records
                            ' any year crossed. E.g. current month 01 with -1 gives 月1 = "12" and
                            ' 年差 = -1, so Year later drops by one. A positive month is absolute.
                            Case Is < 0
                                Dim myDate As Date = CDate(Year & "-" & 月1)
                                月1 = Format(myDate.AddMonths(sibStr), "MM")
                                年差 = myDate.AddMonths(sibStr).Year - myDate.Year
                            Case Is > 0
                                月1 = Format(CDate(Year & "-" & sibStr), "MM")
                        End Select
                    Case 2
                        Select Case sibStr
                            Case Is < 0
                                ' Same rule for the end month. Both month arguments write 年差, so
                                ' the last negative one decides the year shift, which then applies
                                ' to both months.
                                Dim myDate As Date = CDate(Year & "-" & 月2)
                                月2 = Format(myDate.AddMonths(sibStr), "MM")
                                年差 = myDate.AddMonths(sibStr).Year - myDate.Year
                            Case Is > 0
                                月2 = Format(CDate(Year & "-" & sibStr), "MM")
                        End Select
                    Case 3
                        ' Data-type code that chooses one of the queries below; an unknown code
                        ' yields 0.
                        B = sibStr
                    Case 4
                        ' The range argument is split at the first colon, e.g. "1001:1002" gives N
                        ' = "1001" and F = "1002". Without a colon IndexOf returns -1, so
                        ' Substring throws and the Catch is reached.
                        N = sibStr.Substring(0, sibStr.IndexOf(":"))
                        F = sibStr.Substring(sibStr.IndexOf(":") + 1, Len(sibStr) - sibStr.IndexOf(":") - 1)
                End Select
                F1 += 1
            Next
            ' The year shift is applied once, after all arguments are read, so only the year moves
            ' and the months keep their values.
            Year = CStr(CInt(Year) + 年差)
            N = SqlText(N)
            F = SqlText(F)
            '数据提取
            Select Case B
                Case "C" '期初余额
                    ' Opening balance before the start month: 期初余额 plus the net debit-minus-credit
                    ' movement of earlier periods, negated for accounts of direction 贷. It is
                    ' summed over accounts whose code lies between N and F or starts with F, so
                    ' "1001:1002" also takes 100201.
                    Cmd = New OleDbCommand("SELECT SUM(IIF(期初余额 IS NULL,0,期初余额)+IIF(借贷方向='贷',-1,1)*IIF(金额 IS NULL,0,金额)) FROM " & _
                    "(SELECT 借贷方向,期初余额,(SELECT SUM(借方金额)-SUM(贷方金额) FROM 记账凭证 WHERE 记账凭证.科目代码=会计科目.科目代码 " & C & _
                    " AND 作废标志=FALSE AND 会计期间<" & Year & "." & 月1 & ")  AS 金额 FROM 会计科目 WHERE 科目代码 IN (SELECT 科目代码 FROM 会计科目 WHERE (科目代码 BETWEEN '" & _
                    N & "' AND '" & F & "' OR 科目代码 LIKE '" & F & "%')))", FrmLogin.SystemCon, Tran)
                    ' The balance and net cases store ExecuteScalar directly, so unlike
                    ' JF/DF/JL/DL a NULL sum is not turned into 0 here.
                    ACCT = Cmd.ExecuteScalar
                Case "JC" '借方余额
                    ' Debit side only: 期初余额 counts just for accounts whose direction is not 贷,
                    ' plus all debit amounts before the start month.
                    Cmd = New OleDbCommand("SELECT SUM(IIF(借贷方向='贷',0,IIF(期初余额 IS NULL,0,期初余额))+IIF(金额 IS NULL,0,金额)) FROM " & _
                    "(SELECT 借贷方向,期初余额,(SELECT SUM(借方金额) FROM 记账凭证 WHERE 记账凭证.科目代码=会计科目.科目代码 " & C & _
                    " AND 作废标志=FALSE AND 会计期间<" & Year & "." & 月1 & ")  AS 金额 FROM 会计科目 WHERE 科目代码 IN (SELECT 科目代码 FROM 会计科目 WHERE (科目代码 BETWEEN '" & _
                    N & "' AND '" & F & "' OR 科目代码 LIKE '" & F & "%')))", FrmLogin.SystemCon, Tran)
                    ACCT = Cmd.ExecuteScalar
                Case "DC" '贷方余额=年初数+当期发生数
                    ' Mirror of JC for the credit side: 期初余额 only for accounts not of direction 借,
                    ' plus credit amounts before the start month.
                    Cmd = New OleDbCommand("SELECT SUM(IIF(借贷方向='借',0,IIF(期初余额 IS NULL,0,期初余额))+IIF(金额 IS NULL,0,金额)) FROM " & _
                    "(SELECT 借贷方向,期初余额,(SELECT SUM(贷方金额) FROM 记账凭证 WHERE 记账凭证.科目代码=会计科目.科目代码 " & C & _
                    " AND 作废标志=FALSE AND 会计期间<" & Year & "." & 月1 & ")  AS 金额 FROM 会计科目 WHERE 科目代码 IN (SELECT 科目代码 FROM 会计科目 WHERE (科目代码 BETWEEN '" & _
                    N & "' AND '" & F & "' OR 科目代码 LIKE '" & F & "%')))", FrmLogin.SystemCon, Tran)
                    ACCT = Cmd.ExecuteScalar
                Case "Y" '期末余额
                    ' Same as C, but movement runs up to and including the end month, which gives
                    ' the closing balance.
                    Cmd = New OleDbCommand("SELECT SUM(IIF(期初余额 IS NULL,0,期初余额)+IIF(借贷方向='贷',-1,1)*IIF(金额 IS NULL,0,金额)) FROM " & _
                    "(SELECT 借贷方向,期初余额,(SELECT SUM(借方金额)-SUM(贷方金额) FROM 记账凭证 WHERE 记账凭证.科目代码=会计科目.科目代码 " & C & _
                    " AND 作废标志=FALSE AND 会计期间<=" & Year & "." & 月2 & ")  AS 金额 FROM 会计科目 WHERE 科目代码 IN (SELECT 科目代码 FROM 会计科目 WHERE (科目代码 BETWEEN '" & _
                    N & "' AND '" & F & "' OR 科目代码 LIKE '" & F & "%')))", FrmLogin.SystemCon, Tran)
                    ACCT = Cmd.ExecuteScalar
                Case "JY" '期末借方余额
                    ' JY and DY repeat JC and DC with the end month included.
                    Cmd = New OleDbCommand("SELECT SUM(IIF(借贷方向='贷',0,IIF(期初余额 IS NULL,0,期初余额))+IIF(金额 IS NULL,0,金额)) FROM " & _
                    "(SELECT 借贷方向,期初余额,(SELECT SUM(借方金额) FROM 记账凭证 WHERE 记账凭证.科目代码=会计科目.科目代码 " & C & _
                    " AND 作废标志=FALSE AND 会计期间<=" & Year & "." & 月2 & ")  AS 金额 FROM 会计科目 WHERE 科目代码 IN (SELECT 科目代码 FROM 会计科目 WHERE (科目代码 BETWEEN '" & _
                    N & "' AND '" & F & "' OR 科目代码 LIKE '" & F & "%')))", FrmLogin.SystemCon, Tran)
                    ACCT = Cmd.ExecuteScalar
                Case "DY" '期末贷方余额=年初数+当期发生数
                    Cmd = New OleDbCommand("SELECT SUM(IIF(借贷方向='借',0,IIF(期初余额 IS NULL,0,期初余额))+IIF(金额 IS NULL,0,金额)) FROM " & _
                    "(SELECT 借贷方向,期初余额,(SELECT SUM(贷方金额) FROM 记账凭证 WHERE 记账凭证.科目代码=会计科目.科目代码 " & C & _
                    " AND 作废标志=FALSE AND 会计期间<=" & Year & "." & 月2 & ")  AS 金额 FROM 会计科目 WHERE 科目代码 IN (SELECT 科目代码 FROM 会计科目 WHERE (科目代码 BETWEEN '" & _
                    N & "' AND '" & F & "' OR 科目代码 LIKE '" & F & "%')))", FrmLogin.SystemCon, Tran)
                    ACCT = Cmd.ExecuteScalar
                Case "JF" '借方发生额
                    ' Gross debit (JF) or credit (DF) from the start month to the end month of
                    ' Year, with no opening balance or direction sign.
                    Cmd = New OleDbCommand("SELECT SUM(借方金额) FROM 记账凭证 WHERE 科目代码 IN (SELECT 科目代码 FROM 会计科目 WHERE (科目代码 BETWEEN '" & N & _
                    "' AND '" & F & "' OR 科目代码 LIKE '" & F & "%')) " & C & " AND 作废标志=FALSE AND (会计期间 BETWEEN " & Year & "." & 月1 & " AND " & Year & "." & 月2 & ")", FrmLogin.SystemCon, Tran)
                    ACCT = Val(Cmd.ExecuteScalar.ToString) '没有发生额时 SUM 为 NULL，取 0
                Case "DF" '贷方发生额
                    Cmd = New OleDbCommand("SELECT SUM(贷方金额) FROM 记账凭证 WHERE 科目代码 IN (SELECT 科目代码 FROM 会计科目 WHERE (科目代码 BETWEEN '" & N & _
                    "' AND '" & F & "' OR 科目代码 LIKE '" & F & "%')) " & C & " AND 作废标志=FALSE AND (会计期间 BETWEEN " & Year & "." & 月1 & " AND " & Year & "." & 月2 & ")", FrmLogin.SystemCon, Tran)
                    ACCT = Val(Cmd.ExecuteScalar.ToString) '没有发生额时 SUM 为 NULL，取 0
                Case "JL" '借方累计发生额
                    ' Year to date: the same sums as JF/DF, but from month 01 of Year to the end
                    ' month.
                    Cmd = New OleDbCommand("SELECT SUM(借方金额) FROM 记账凭证 WHERE 科目代码 IN (SELECT 科目代码 FROM 会计科目 WHERE (科目代码 BETWEEN '" & N & _
                    "' AND '" & F & "' OR 科目代码 LIKE '" & F & "%')) " & C & " AND 作废标志=FALSE AND (会计期间 BETWEEN " & Year & ".01 AND " & Year & "." & 月2 & ")", FrmLogin.SystemCon, Tran)
                    ACCT = Val(Cmd.ExecuteScalar.ToString) '没有发生额时 SUM 为 NULL，取 0
                Case "DL" '贷方累计发生额
                    Cmd = New OleDbCommand("SELECT SUM(贷方金额) FROM 记账凭证 WHERE 科目代码 IN (SELECT 科目代码 FROM 会计科目 WHERE (科目代码 BETWEEN '" & N & _
                    "' AND '" & F & "' OR 科目代码 LIKE '" & F & "%')) " & C & " AND 作废标志=FALSE AND (会计期间 BETWEEN " & Year & ".01 AND " & Year & "." & 月2 & ")", FrmLogin.SystemCon, Tran)
                    ACCT = Val(Cmd.ExecuteScalar.ToString) '没有发生额时 SUM 为 NULL，取 0
                Case "SY" '本期发生净额
                    ' Net movement within the month range, signed by account direction as in C; SL
                    ' takes it from month 01.
                    Cmd = New OleDbCommand("SELECT SUM(IIF(借贷方向='贷',-1,1)*IIF(金额 IS NULL,0,金额)) FROM " & _
                    "(SELECT 借贷方向,(SELECT SUM(借方金额)-SUM(贷方金额) FROM 记账凭证 WHERE 记账凭证.科目代码=会计科目.科目代码 " & C & _
                    " AND 作废标志=FALSE AND 会计期间 BETWEEN " & Year & "." & 月1 & " AND " & Year & "." & 月2 & _
                    ")  AS 金额 FROM 会计科目 WHERE 科目代码 IN (SELECT 科目代码 FROM 会计科目 WHERE (科目代码 BETWEEN '" & _
                  N & "' AND '" & F & "' OR 科目代码 LIKE '" & F & "%')))", FrmLogin.SystemCon, Tran)
                    ACCT = Cmd.ExecuteScalar
                Case "SL" '本年累计发生净额
                    Cmd = New OleDbCommand("SELECT SUM(IIF(借贷方向='贷',-1,1)*IIF(金额 IS NULL,0,金额)) FROM " & _
                    "(SELECT 借贷方向,(SELECT SUM(借方金额)-SUM(贷方金额) FROM 记账凭证 WHERE 记账凭证.科目代码=会计科目.科目代码 " & C & _
                    " AND 作废标志=FALSE AND 会计期间 BETWEEN " & Year & ".01 AND " & Year & "." & 月2 & _
                    ")  AS 金额 FROM 会计科目 WHERE 科目代码 IN (SELECT 科目代码 FROM 会计科目 WHERE (科目代码 BETWEEN '" & _
                    N & "' AND '" & F & "' OR 科目代码 LIKE '" & F & "%')))", FrmLogin.SystemCon, Tran)
                    ACCT = Cmd.ExecuteScalar
                Case Else
                    ' Nothing assigned to a Double becomes 0.
                    ACCT = Nothing
            End Select
            ' Rounds to two decimals through text, e.g. 1234.5678 becomes "1234.57" and then
            ' 1234.57.
            ACCT = Format(ACCT, "F2")
        Catch ex As Exception
            Throw '取不到数时交给调用者报错，不当作 0（自动转账不生成这张凭证，报表单元格不取 0）
        End Try
    End Function
    ''' <summary>
    ''' Opens the detail form empty; on OK the grid is reloaded so the new template shows.
    ''' </summary>
    Private Sub BtnAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnAdd.Click
        Try
            Dim myFrm As New Frm财务处理_自动转账_明细
            myFrm.Text = "自动转账 - 新增"
            If myFrm.ShowDialog = Windows.Forms.DialogResult.OK Then
                Call Frm自动转账_Load(sender, e)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds the grid from 自动转账 in 排序 order. Setting Rows.Count to 1 keeps only the header row,
    ''' so data rows start at index 1. Add, modify and delete call this to refresh.
    ''' </summary>
    Private Sub Frm自动转账_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            C1FlexGrid1.Rows.Count = 1
            Cmd = New OleDbCommand("SELECT ID,选中,名称,最近一次转账时间,凭证字 FROM 自动转账 ORDER BY 排序", FrmLogin.SystemCon)
            Myreader = Cmd.ExecuteReader
            Do While Myreader.Read
                C1FlexGrid1.Rows.Count += 1
                C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1).Item("ID") = Myreader.Item("ID")
                C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1).Item("选中") = Myreader.Item("选中")
                C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1).Item("自动转账凭证名称") = Myreader.Item("名称")
                C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1).Item("最近一次转账时间") = Myreader.Item("最近一次转账时间")
                C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1).Item("凭证字") = Myreader.Item("凭证字")
            Loop
            Myreader.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub BtnModify_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnModify.Click
        Try
            Dim myFrm As New Frm财务处理_自动转账_明细
            myFrm.Text = "自动转账 - 修改"
            ' The selected row's ID tells the detail form which template to edit.
            myFrm.序号ID = C1FlexGrid1.Rows(C1FlexGrid1.RowSel).Item("ID").ToString
            If myFrm.ShowDialog = Windows.Forms.DialogResult.OK Then
                Call Frm自动转账_Load(sender, e)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Builds one voucher per checked template, each in its own transaction. It reads the template
    ''' lines, numbers the voucher, evaluates each line's formula and inserts one 记账凭证 row per line.
    ''' It then logs the voucher in 自动凭证, stamps the run time and commits. A failure rolls back only
    ''' the template in progress; vouchers already committed stay.
    ''' </summary>
    Private Sub BtnRun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRun.Click
        Dim Tran As OleDbTransaction = Nothing
        Try
            If C1FlexGrid1.Rows.Count > 1 Then
                Dim ShowInfo As String = ""
                For i As Short = 1 To C1FlexGrid1.Rows.Count - 1
                    If C1FlexGrid1.Rows(i).Item("选中") = True Then '选中的项目
                        '读取每个项目中记录
                        Dim dt As New DataTable : dt.TableName = "自动转账"
                        Dim dba As New OleDb.OleDbDataAdapter
                        ' Template lines are read before the transaction begins, so this read runs
                        ' outside it.
                        dba.SelectCommand = New OleDbCommand("SELECT * FROM 自动转账明细 WHERE 序号ID=" & C1FlexGrid1.Rows(i).Item("ID").ToString, FrmLogin.SystemCon)
                        dba.Fill(dt)
                        Tran = FrmLogin.SystemCon.BeginTransaction()
                        '生成凭证
                        '计算凭证字号:
                        Cmd = New OleDbCommand("SELECT IIF(MAX(凭证号) IS NULL,'" & SqlText(C1FlexGrid1.Rows(i).Item("凭证字")) & "-1','" & SqlText(C1FlexGrid1.Rows(i).Item("凭证字")) & _
                        "-'+CSTR(MAX(凭证号)+1)) AS 凭证字号 FROM 记账凭证 WHERE 会计期间=" & FrmMdi.当前期间.Text.Replace("年", ".").Replace("月", "") & _
                        " AND 凭证字='" & SqlText(C1FlexGrid1.Rows(i).Item("凭证字")) & "'", FrmLogin.SystemCon, Tran)
                        Dim 凭证字号 As String = Cmd.ExecuteScalar
                        '计算顺序号:
                        Cmd = New OleDbCommand("SELECT IIF(MAX(顺序号) IS NULL,1,MAX(顺序号)+1) FROM 记账凭证", FrmLogin.SystemCon, Tran)
                        Dim 顺序号 As String = Cmd.ExecuteScalar
                        '计算取数公式
                        For j As Short = 0 To dt.Rows.Count - 1
                            Dim sStr As String = dt.Rows(j).Item("取数公式").ToString
                            If dt.Rows(j).Item("取数公式").ToString.ToUpper.IndexOf("ACCT") <> -1 Then
                                ' Each ACCT call is replaced by its value until none is left; a
                                ' call ends at the first ")" after "ACCT". The argument is cut
                                ' from one character after "(" to one before ")", e.g.
                                ' ACCT("0,0,0,Y,1001:1002") passes 0,0,0,Y,1001:1002. Replace
                                ' swaps every identical call at once.
                                Do While sStr.IndexOf("ACCT") <> -1
                                    If sStr.IndexOf("ACCT") <> -1 Then
                                        Dim strReplace = sStr
                                        Dim substring As String = sStr.Substring(sStr.IndexOf("ACCT"), sStr.IndexOf(")", sStr.IndexOf("ACCT")) - sStr.IndexOf("ACCT") + 1)
                                        ' The line's 含本期未过账凭证 flag becomes the extra condition:
                                        ' False limits ACCT to vouchers with 过账标志=TRUE, and True
                                        ' adds no condition.
                                        Dim acctValue As Double = ACCT(sStr.Substring(sStr.IndexOf("ACCT") + 6, sStr.IndexOf(")", sStr.IndexOf("ACCT") + 6) - sStr.IndexOf("ACCT") - 7), dt.Rows(j).Item("含本期未过账凭证").ToString.Replace("False", "AND 过账标志=TRUE ").Replace("True", ""), Tran)
                                        sStr = strReplace.Replace(substring, acctValue.ToString)
                                    End If
                                Loop
                            End If
                            ' The script control evaluates the remaining arithmetic, e.g.
                            ' "1234.57*0.1". The result overwrites 取数公式 in the in-memory table
                            ' only.
                            dt.Rows(j).Item("取数公式") = AxScriptControl1.Eval(sStr).ToString
                            ' Invariant round-trip text keeps a dot as the decimal separator
                            ' whatever the regional settings, so 1234.57 never reaches the SQL as
                            ' "1234,57".
                            Dim 金额文本 As String = CDbl(dt.Rows(j).Item("取数公式")).ToString("R", System.Globalization.CultureInfo.InvariantCulture)
                            '合成记账凭证:
                            Cmd = New OleDbCommand("INSERT INTO 记账凭证(顺序号,系统模块,业务描述,会计期间,日期,凭证字,凭证号,摘要,科目代码,借方金额,贷方金额,制单人) SELECT TOP 1 " & 顺序号 & _
                            " AS 顺序号,'财务处理' AS 系统模块,'自动转账' AS 业务描述,'" & FrmMdi.当前期间.Text.Replace("年", ".").Replace("月", "") & "' AS 会计期间,'" & _
                            DateSerial(CDate(FrmMdi.当前期间.Text).Year, CDate(FrmMdi.当前期间.Text).Month + 1, 0).ToShortDateString & "' AS 日期, '" & _
                            SqlText(C1FlexGrid1.Rows(i).Item("凭证字")) & "' AS 凭证字, " & 凭证字号.Substring(凭证字号.LastIndexOf("-") + 1) & " AS 凭证号, '" & SqlText(dt.Rows(j).Item("摘要")) & "' AS 摘要, '" & SqlText(dt.Rows(j).Item("科目代码")) & "' AS 科目代码, IIF('" & SqlText(dt.Rows(j).Item("借贷")) & "'='借'," & 金额文本 & _
                            ",0) AS 借方, IIF('" & SqlText(dt.Rows(j).Item("借贷")) & "'='贷'," & 金额文本 & ",0) AS 贷方, '" & SqlText(FrmMdi.操作员.Text) & "' AS 制单人 FROM 账套设置", FrmLogin.SystemCon, Tran)
                            Cmd.ExecuteNonQuery()
                        Next
                        '记录自动凭证生成，用于记账时更新:
                        Cmd = New OleDbCommand("INSERT INTO 自动凭证(所属窗体,会计期间,顺序号) VALUES ('自动转账','" & FrmMdi.当前期间.Text.Replace("年", ".").Replace("月", "") & _
                        "','" & 顺序号 & "')", FrmLogin.SystemCon, Tran)
                        Cmd.ExecuteNonQuery()
                        ' ShowInfo accumulates, so each message lists every voucher made so far in
                        ' this run.
                        ShowInfo &= "生成一张凭证字号为" & Chr(34) & 凭证字号 & Chr(34) & "的转账凭证！" & vbCrLf
                        '更新最近一次转账时间：
                        C1FlexGrid1.Rows(i).Item("最近一次转账时间") = Now.ToString
                        Cmd = New OleDbCommand("UPDATE 自动转账 SET 最近一次转账时间=#" & Now.ToString & "# WHERE ID=" & C1FlexGrid1.Rows(i).Item("ID").ToString, FrmLogin.SystemCon, Tran)
                        Cmd.ExecuteNonQuery()
                        Tran.Commit()
                        MsgBox(ShowInfo, MsgBoxStyle.Information)
                    End If
                Next
            End If
        Catch ex As Exception
            ' After Commit the transaction's Connection is Nothing, so a committed template is not
            ' rolled back when a later one fails.
            If Tran IsNot Nothing AndAlso Tran.Connection IsNot Nothing Then
                Tran.Rollback()
            End If
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub BtnDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDel.Click
        Try
            If C1FlexGrid1.Rows.Count > 1 Then
                If MsgBox("确定删除该项目吗？", MsgBoxStyle.OkCancel + MsgBoxStyle.Information) = MsgBoxResult.Ok Then
                    ' Deletes the selected template by ID after confirmation, then reloads the
                    ' grid.
                    Cmd = New OleDbCommand("DELETE * FROM 自动转账 WHERE ID=" & C1FlexGrid1.Rows(C1FlexGrid1.RowSel).Item("ID").ToString, FrmLogin.SystemCon)
                    Cmd.ExecuteNonQuery()
                    Call Frm自动转账_Load(sender, e)
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub C1FlexGrid1_SelChange(ByVal sender As Object, ByVal e As System.EventArgs) Handles C1FlexGrid1.SelChange
        Try
            上移.Enabled = True : 下移.Enabled = True
            ' Row 0 is the header, so row 1 is the top data row and Up is disabled there. The last
            ' row disables Down, and a negative RowSel means no selection.
            If C1FlexGrid1.RowSel = 1 Then 上移.Enabled = False
            If C1FlexGrid1.RowSel = C1FlexGrid1.Rows.Count - 1 Then 下移.Enabled = False
            If C1FlexGrid1.RowSel < 0 Then 上移.Enabled = False : 下移.Enabled = False
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Dim HasChange As Boolean
    Private Sub 上移_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 上移.Click
        Try
            ' Moves the row in the grid only; HasChange tells BtnOK_Click to write the new order.
            C1FlexGrid1.Rows(C1FlexGrid1.RowSel).Move(C1FlexGrid1.RowSel - 1)
            HasChange = True
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub 下移_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 下移.Click
        Try
            C1FlexGrid1.Rows(C1FlexGrid1.RowSel).Move(C1FlexGrid1.RowSel + 1)
            HasChange = True
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        ' Nothing is written unless a row was moved. Each row's grid index is saved as its 排序, so
        ' the load routine's ORDER BY reproduces the order shown.
        If C1FlexGrid1.Rows.Count > 1 And HasChange = True Then
            For i As Integer = 1 To C1FlexGrid1.Rows.Count - 1
                Cmd = New OleDbCommand("UPDATE 自动转账 SET 排序=" & i.ToString & " WHERE ID=" & C1FlexGrid1.Rows(i).Item("ID").ToString, FrmLogin.SystemCon)
                Cmd.ExecuteNonQuery()
            Next
        End If
    End Sub
    ''' <summary>
    ''' Doubles single quotes so a value can sit inside an SQL string literal, e.g. a'b becomes
    ''' a''b.
    ''' </summary>
    Private Function SqlText(ByVal value As Object) As String
        Return Convert.ToString(value).Replace("'", "''")
    End Function
End Class
