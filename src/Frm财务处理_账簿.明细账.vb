Imports stdole.StdFunctions
Imports System.Drawing.Imaging
Imports System.Data.OleDb
Imports C1.C1Excel
Imports System.io
Imports System.drawing.drawing2d
Imports C1.Win.C1FlexGrid
Imports System.Drawing.Printing

Partial Public Class Frm财务处理_账簿
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    ''' <summary>
    ''' Builds the ledger grid for the account at row MxRowSel of MxTable, with the form caption
    ''' choosing between an amount-only layout and one that adds quantity and unit price. Each
    ''' layout runs one Access query through FrmLogin.SystemCon. The query unions an opening-balance
    ''' row, the voucher lines of every account whose code starts with the selected code, and
    ''' per-period total and year-to-date rows. The rows are sorted so each month's totals follow
    ''' its vouchers. After binding and FieldSet, a loop walks the rows in that order, carrying a
    ''' running balance from row to row and tinting summary rows. The first layout reads its filters
    ''' from BeginDate, EndDate, KmCheck and Kmjb, and the second reads them from Frm明细账过滤 controls.
    ''' </summary>
    Private Sub AddMx()
        ' A failure while building the SQL, filling the table or walking the rows jumps to the
        ' message box below, and MyTable and the grid keep whatever state had been reached.
        Try
            ' Each branch creates its own adapter and command before filling, so this variable
            ' carries nothing over from an earlier call.
            Dim MyCommand As OleDbDataAdapter '数据适配器
            ' Detached while the grid is rebound and its cells are rewritten, so those changes do
            ' not fire C1FlexGrid1_RowColChange.
            RemoveHandler Me.C1FlexGrid1.RowColChange, AddressOf Me.C1FlexGrid1_RowColChange
            ' MxRowSel must index an existing row of MxTable. The status line uses BeginDate and
            ' EndDate even when the second branch takes its dates from Frm明细账过滤.
            FrmMdi.Msg.Text = "期间： " + BeginDate + "至" + EndDate + "    " + "科目：" + MxTable.Rows(MxRowSel)("科目代码") + " - " + MxTable.Rows(MxRowSel)("科目全称")
            ' The caption must match one of the two strings exactly. Any other caption leaves the
            ' grid as it was, apart from the status text.
            If Me.Text = "明细分类账" Then
                ' A fresh table on each run, so no rows or columns survive from the previous
                ' query. Its columns come entirely from the outer SELECT.
                MyTable = New DataTable
                ' The opening row of the query below adds two figures for each 会计科目 row: the
                ' debit-minus-credit net of vouchers before the start period, and the stored 期初余额,
                ' negated when the account's 借贷方向 is not 借. It sums that over every account whose
                ' code starts with the selected code. A positive sum gives 借, a negative sum 贷,
                ' and zero gives 平 with a NULL balance.
                MyTable.TableName = "明细分类账"
                ' Each 本年累计 row sums vouchers from INT(period), which is year.00, up to its own
                ' period. It adds the 累计借方 or 累计贷方 stored on 会计科目 only when the period's year
                ' equals the first four characters of 账套设置.启用期间. The two non-grouped selects for
                ' the start period always return one row, so the start period gets totals even
                ' with no vouchers. UNION drops them when they equal the grouped rows.
                MyCommand = New OleDbDataAdapter
                ' Periods are spliced in unquoted, so 会计期间 is compared as a number; 2023年01月
                ' becomes 2023.01 after the two Replace calls. KmCheck is expected to read True or
                ' False: False becomes an extra AND 过账标志=TRUE and True becomes nothing. SQLresult
                ' lands right before GROUP BY or UNION, so it must be empty or a condition that
                ' starts with a connective. The outer SELECT turns zero amounts into NULL and
                ' returns the balance as formatted text.
                MyCommand.SelectCommand = New OleDbCommand _
                    ("SELECT 日期1 AS 日期" & _
                    ",凭证字号,摘要" & _
                    ",IIF(借方金额1<>0,借方金额1,NULL) AS 借方金额" & _
                    ",IIF(贷方金额1<>0,贷方金额1,NULL) AS 贷方金额" & _
                    ",借贷方向" & _
                    ",IIF(余额1 IS NOT NULL,FORMAT(余额1,'#,##0.00'),NULL) AS 余额 " & _
                    "FROM (" & _
                    "SELECT 0 AS ID" & _
                    ",DateSerial(YEAR('" & CDate(BeginDate).ToShortDateString & "'),MONTH('" & CDate(BeginDate).ToShortDateString & "'),1) AS 日期1" & _
                    ",'' AS 凭证字号" & _
                    ",IIF(MONTH(日期1)='1','年初余额','期初余额') AS 摘要" & _
                    ",0 AS 借方金额1" & _
                    ",0 AS 贷方金额1" & _
                    ",SWITCH(SUM(余额2.期初)>0,'借',SUM(余额2.期初)<0,'贷',SUM(余额2.期初)=0,'平') AS 借贷方向" & _
                    ",IIF(借贷方向='平',NULL,ABS(SUM(余额2.期初))) AS 余额1 " & _
                    "FROM (" & _
                       "SELECT 会计科目.科目代码, 会计科目.科目名称, 科目级别, " & _
                       "(IIF(凭证期初金额 IS NULL,0,凭证期初金额)" & _
                       "+IIF(借贷方向='借',IIF(期初余额 IS NULL,0,期初余额),IIF(期初余额 IS NULL,0,期初余额)*-1)) AS 期初 " & _
                       "FROM (SELECT 科目代码" & _
                       ", (SUM(借方金额)-SUM(贷方金额)) AS 凭证期初金额 " & _
                       "FROM 记账凭证 " & _
                       "WHERE 会计期间<" & BeginDate.Replace("年", ".").Replace("月", "") & _
                       " AND 作废标志=FALSE " & _
                       KmCheck.Replace("False", "AND 过账标志=TRUE ").Replace("True", "") & _
                       Frm明细账过滤.SQLresult & _
                       " GROUP BY 科目代码) AS 期初 " & _
                       "RIGHT JOIN 会计科目 ON 期初.科目代码=会计科目.科目代码) AS 余额1 " & _
                    "LEFT JOIN (" & _
                       "SELECT 会计科目.科目代码, 会计科目.科目名称, 科目级别, " & _
                       "(IIF(凭证期初金额 IS NULL,0,凭证期初金额)" & _
                       "+IIF(借贷方向='借',IIF(期初余额 IS NULL,0,期初余额),IIF(期初余额 IS NULL,0,期初余额)*-1)) AS 期初 " & _
                       "FROM (SELECT 科目代码" & _
                       ", (SUM(借方金额)-SUM(贷方金额)) AS 凭证期初金额 " & _
                       "FROM 记账凭证 " & _
                       "WHERE 会计期间<" & BeginDate.Replace("年", ".").Replace("月", "") & _
                       " AND 作废标志=FALSE " & _
                       KmCheck.Replace("False", "AND 过账标志=TRUE ").Replace("True", "") & _
                       Frm明细账过滤.SQLresult & _
                       " GROUP BY 科目代码) AS 期初 " & _
                       "RIGHT JOIN 会计科目 ON 期初.科目代码=会计科目.科目代码) AS 余额2 ON 余额2.科目代码 LIKE 余额1.科目代码+'%' " & _
                    "WHERE 余额1.科目级别<=" & Kmjb & " AND 余额1.科目代码='" & MxTable.Rows(MxRowSel)("科目代码") & "'" & _
                    " GROUP BY 余额1.科目代码, 余额1.科目名称, 余额1.科目级别 " & _
                    "ORDER BY 余额1.科目代码 " & _
                    "UNION SELECT 1 AS ID" & _
                    ",日期,(凭证字+ ' - '+STR(凭证号)) AS 凭证字号" & _
                    ",摘要" & _
                    ",IIF(借方金额<>0,借方金额,NULL) AS 借方" & _
                    ",IIF(贷方金额<>0,贷方金额,NULL) AS 贷方" & _
                    ",'' AS 借贷方向" & _
                    ",0 AS 余额 " & _
                    "FROM 记账凭证 " & _
                    "WHERE 科目代码 LIKE '" & MxTable.Rows(MxRowSel)("科目代码") & "%' AND 会计期间 BETWEEN " & BeginDate.Replace("年", ".").Replace("月", "") & " AND " & _
                    EndDate.Replace("年", ".").Replace("月", "") & "  AND 作废标志=FALSE  " & KmCheck.Replace("False", "AND 过账标志=TRUE ").Replace("True", "") & Frm明细账过滤.SQLresult & _
                    " UNION ALL " & _
                    "SELECT 2 AS ID,DateSerial(YEAR(LEFT(会计期间,4)+'-'+RIGHT(STR(会计期间)+string(7-len(会计期间),'0'),2)+'-01'),MONTH(LEFT(会计期间,4)+'-'+RIGHT(STR(会计期间)+string(7-len(会计期间),'0'),2)+'-01')+1,1-1) AS 日期1" & _
                    ", '' AS 凭证字号" & _
                    ", '本期合计' AS 摘要" & _
                    ", SUM(借方金额) AS 借方" & _
                    ", SUM(贷方金额) AS 贷方" & _
                    ", '' AS 借贷方向" & _
                    ", 0 AS 余额 " & _
                    "FROM 记账凭证 " & _
                    "WHERE 科目代码 LIKE '" & MxTable.Rows(MxRowSel)("科目代码") & "%' AND 会计期间 BETWEEN " & BeginDate.Replace("年", ".").Replace("月", "") & " AND " & _
                    EndDate.Replace("年", ".").Replace("月", "") & "  AND 作废标志=FALSE  " & KmCheck.Replace("False", "AND 过账标志=TRUE ").Replace("True", "") & Frm明细账过滤.SQLresult & _
                    " GROUP BY 会计期间 " & _
                    "UNION ALL " & _
                    "SELECT 3 AS ID,DateSerial(YEAR(LEFT(会计期间,4)+'-'+RIGHT(STR(会计期间)+string(7-len(会计期间),'0'),2)+'-01'),MONTH(LEFT(会计期间,4)+'-'+RIGHT(STR(会计期间)+string(7-len(会计期间),'0'),2)+'-01')+1,1-1) AS 日期1" & _
                    ", '' AS 凭证字号" & _
                    ", '本年累计' AS 摘要" & _
                    ", (SELECT SUM(借方金额) " & _
                        "FROM 记账凭证 AS 记账凭证1 " & _
                        "WHERE 记账凭证1.科目代码 LIKE '" & MxTable.Rows(MxRowSel)("科目代码") & "%' " & _
                        "AND 记账凭证1.会计期间 BETWEEN INT(记账凭证.会计期间) " & _
                        "AND 记账凭证.会计期间 AND 作废标志=FALSE  " & KmCheck.Replace("False", "AND 过账标志=TRUE ").Replace("True", "") & Frm明细账过滤.SQLresult & ")" & _
                        "+IIF((SELECT LEFT(启用期间,4) FROM 账套设置)=LEFT(记账凭证.会计期间,4),(SELECT SUM(累计借方) FROM 会计科目 AS B WHERE B.科目代码 LIKE '" & MxTable.Rows(MxRowSel)("科目代码") & "%'),0)" & _
                        " AS 借方金额" & _
                    ",(SELECT SUM(贷方金额) " & _
                        "FROM 记账凭证 AS 记账凭证1 " & _
                        "WHERE 记账凭证1.科目代码 LIKE '" & MxTable.Rows(MxRowSel)("科目代码") & "%' " & _
                        "AND 记账凭证1.会计期间 BETWEEN INT(记账凭证.会计期间) " & _
                        "AND 记账凭证.会计期间 AND 作废标志=FALSE  " & KmCheck.Replace("False", "AND 过账标志=TRUE ").Replace("True", "") & Frm明细账过滤.SQLresult & ")" & _
                        "+IIF((SELECT LEFT(启用期间,4) FROM 账套设置)=LEFT(记账凭证.会计期间,4),(SELECT SUM(累计贷方) FROM 会计科目 AS B WHERE B.科目代码 LIKE '" & MxTable.Rows(MxRowSel)("科目代码") & "%'),0)" & _
                        " AS 贷方金额" & _
                    ", '' AS 借贷方向" & _
                    ", 0 AS 余额 " & _
                    "FROM 记账凭证 " & _
                    "WHERE 科目代码 LIKE '" & MxTable.Rows(MxRowSel)("科目代码") & "%' AND 会计期间 BETWEEN " & BeginDate.Replace("年", ".").Replace("月", "") & " AND " & _
                    EndDate.Replace("年", ".").Replace("月", "") & "  AND 作废标志=FALSE  " & KmCheck.Replace("False", "AND 过账标志=TRUE ").Replace("True", "") & Frm明细账过滤.SQLresult & _
                    " GROUP BY 会计期间 " & _
                    "UNION SELECT 2 AS ID,DateSerial(YEAR('" & CDate(BeginDate).ToShortDateString & "'),MONTH('" & CDate(BeginDate).ToShortDateString & "')+1,1-1) AS 日期1" & _
                    ", '' AS 凭证字号" & _
                    ", '本期合计' AS 摘要" & _
                    ", SUM(借方金额) AS 借方" & _
                    ", SUM(贷方金额) AS 贷方" & _
                    ", '' AS 借贷方向" & _
                    ", 0 AS 余额 " & _
                    "FROM 记账凭证 " & _
                    "WHERE 科目代码 LIKE '" & MxTable.Rows(MxRowSel)("科目代码") & "%' AND 会计期间=" & BeginDate.Replace("年", ".").Replace("月", "") & _
                    "  AND 作废标志=FALSE  " & KmCheck.Replace("False", "AND 过账标志=TRUE ").Replace("True", "") & Frm明细账过滤.SQLresult & _
                    " UNION SELECT 3 AS ID,DateSerial(YEAR('" & CDate(BeginDate).ToShortDateString & "'),MONTH('" & CDate(BeginDate).ToShortDateString & "')+1,1-1) AS 日期1" & _
                    ", '' AS 凭证字号" & _
                    ", '本年累计' AS 摘要" & _
                    ", IIF(SUM(借方金额) IS NULL,0,SUM(借方金额))+IIF((SELECT LEFT(启用期间,4) FROM 账套设置)='" & CDate(BeginDate).Year.ToString & "',(SELECT SUM(累计借方) FROM 会计科目 AS B WHERE B.科目代码 LIKE '" & MxTable.Rows(MxRowSel)("科目代码") & "%'),0) AS 借方" & _
                    ", IIF(SUM(贷方金额) IS NULL,0,SUM(贷方金额))+IIF((SELECT LEFT(启用期间,4) FROM 账套设置)='" & CDate(BeginDate).Year.ToString & "',(SELECT SUM(累计贷方) FROM 会计科目 AS B WHERE B.科目代码 LIKE '" & MxTable.Rows(MxRowSel)("科目代码") & "%'),0) AS 贷方" & _
                    ", '' AS 借贷方向" & _
                    ", 0 AS 余额 " & _
                    "FROM 记账凭证 " & _
                    "WHERE 科目代码 LIKE '" & MxTable.Rows(MxRowSel)("科目代码") & "%' AND 会计期间 BETWEEN " & CDate(BeginDate).Year.ToString & ".01 AND " & BeginDate.Replace("年", ".").Replace("月", "") & _
                    "  AND 作废标志=FALSE  " & KmCheck.Replace("False", "AND 过账标志=TRUE ").Replace("True", "") & Frm明细账过滤.SQLresult & _
                    " ORDER BY 日期1,ID,凭证字号, 借方金额1, 贷方金额1" & ")", _
                    FrmLogin.SystemCon)
                ' Rows come back ordered by date, then by ID. The order is the opening row (ID 0)
                ' on the first of the month, then voucher lines (ID 1), then each period's 本期合计
                ' (ID 2) and 本年累计 (ID 3), both dated the month's last day through DateSerial with
                ' day 0. The period-to-date conversion pads the stored number, so 2023.1 reads as
                ' month 10 while 2023.01 stays month 01.
                MyCommand.Fill(MyTable)
                ' Grid row 0 is the fixed header, so grid row t+1 shows table row t. The colouring
                ' in the loop depends on that offset.
                C1FlexGrid1.DataSource = MyTable
                ' FieldSet runs only after binding, so it acts on the columns this query produced.
                FieldSet()
                ' Each case below reads row t-1, so the result depends on the query's sort order.
                ' 余额 arrives as text such as 1,234.00, values written back are n2 text too, and
                ' the arithmetic converts that text at run time.
                For t As Short = 0 To MyTable.Rows.Count - 1
                    ' Select Case True takes the first case whose condition holds, so the summary
                    ' labels are tested before the voucher check.
                    Select Case True
                        ' Opening rows keep the direction and balance the query computed and are
                        ' only tinted.
                        Case MyTable.Rows(t)("摘要") = "年初余额" Or MyTable.Rows(t)("摘要") = "期初余额"
                            C1FlexGrid1.Rows(t + 1).StyleNew.BackColor = Color.FromArgb(247, _
                                                                                            244, _
                                                                                            239)
                        ' A 本期合计 row sorts right after the last voucher of its month, which is the
                        ' balance it must show.
                        Case MyTable.Rows(t)("摘要") = "本期合计"
                            C1FlexGrid1.Rows(t + 1).StyleNew.BackColor = Color.FromArgb(255, _
                                                                                         255, _
                                                                                         218)
                            ' For a start period with no vouchers, the row before is the opening
                            ' row, so the total repeats the opening balance.
                            MyTable.Rows(t)("借贷方向") = MyTable.Rows(t - 1)("借贷方向")
                            MyTable.Rows(t)("余额") = MyTable.Rows(t - 1)("余额")
                        ' A 本年累计 row follows the 本期合计 row of the same date, so it repeats that
                        ' row's balance.
                        Case MyTable.Rows(t)("摘要") = "本年累计"
                            C1FlexGrid1.Rows(t + 1).StyleNew.BackColor = Color.FromArgb(222, _
                                                                                         239, _
                                                                                         199)
                            MyTable.Rows(t)("借贷方向") = MyTable.Rows(t - 1)("借贷方向")
                            MyTable.Rows(t)("余额") = MyTable.Rows(t - 1)("余额")
                        ' Voucher lines carry a 凭证字号 built as 凭证字 - 凭证号, and the other rows have
                        ' an empty one. The query's placeholder balance of 0.00 is replaced here.
                        Case MyTable.Rows(t)("凭证字号") <> ""
                            ' The previous balance is signed by its direction: the Replace chain
                            ' turns 借 into 1, 贷 into -1 and 平 into 0, and that text is multiplied
                            ' in. A debit is then added or a credit subtracted.
                            Select Case True
                                Case Not IsDBNull(MyTable.Rows(t)("借方金额")) And Not IsDBNull(MyTable.Rows(t - 1)("余额"))
                                    MyTable.Rows(t)("余额") = Format(MyTable.Rows(t - 1)("余额") * MyTable.Rows(t - 1)("借贷方向").ToString.Replace("借", "1").Replace("贷", "-1").Replace("平", "0") + MyTable.Rows(t)("借方金额"), "n2")
                                ' For example, a previous 500.00 贷 followed by a credit of 200
                                ' gives 500 × -1 − 200 = -700.
                                Case Not IsDBNull(MyTable.Rows(t)("贷方金额")) And Not IsDBNull(MyTable.Rows(t - 1)("余额"))
                                    MyTable.Rows(t)("余额") = Format(MyTable.Rows(t - 1)("余额") * MyTable.Rows(t - 1)("借贷方向").ToString.Replace("借", "1").Replace("贷", "-1").Replace("平", "0") - MyTable.Rows(t)("贷方金额"), "n2")
                                ' A NULL previous balance comes from a 平 opening row or from a
                                ' running balance that reached zero. The line then starts from its
                                ' own amount: the debit itself, or the credit negated.
                                Case Not IsDBNull(MyTable.Rows(t)("借方金额")) And IsDBNull(MyTable.Rows(t - 1)("余额"))
                                    MyTable.Rows(t)("余额") = Format((MyTable.Rows(t)("借方金额")), "n2")
                                Case Not IsDBNull(MyTable.Rows(t)("贷方金额")) And IsDBNull(MyTable.Rows(t - 1)("余额"))
                                    MyTable.Rows(t)("余额") = Format((MyTable.Rows(t)("贷方金额")) * -1, "n2")
                            End Select
                            ' The signed result is split back into direction and magnitude:
                            ' -700.00 becomes 贷 with 700.00, and a positive value becomes 借.
                            Select Case MyTable.Rows(t)("余额")
                                Case Is > 0
                                    MyTable.Rows(t)("借贷方向") = "借"
                                Case Is < 0
                                    MyTable.Rows(t)("借贷方向") = "贷"
                                    ' Negated back, so the column shows the magnitude and the sign
                                    ' lives only in 借贷方向.
                                    MyTable.Rows(t)("余额") = Format(MyTable.Rows(t)("余额") * -1, "n2")
                                ' A zero balance becomes 平 with an empty balance, so the next
                                ' voucher line takes the NULL-previous cases above.
                                Case Else
                                    MyTable.Rows(t)("借贷方向") = "平"
                                    MyTable.Rows(t)("余额") = DBNull.Value
                            End Select
                    End Select
                Next
                ' FixedOnly limits merging to header cells, so data cells with equal text stay
                ' separate. Row 0 is then opted in.
                Me.C1FlexGrid1.AllowMerging = AllowMergingEnum.FixedOnly
                Me.C1FlexGrid1.Rows(0).AllowMerging = True
                ' Merging joins adjacent cells with equal text. Giving the direction column the
                ' caption 余额 lets it join the neighbouring balance header into one caption.
                Me.C1FlexGrid1.Rows(0)("借贷方向") = "余额"
            ElseIf Me.Text = "数量金额明细账" Then
                ' One fixed row while binding and colouring, so grid row t+1 still matches table
                ' row t in the loop. The second header row is added after the loop.
                Me.C1FlexGrid1.Rows.Fixed = 1
                ' A fresh table, as in the first layout, whose columns come from this query's
                ' outer SELECT.
                MyTable = New DataTable
                MyTable.TableName = "数量金额明细账"
                ' The opening row here also carries a quantity balance. Quantity counts positive
                ' on lines with a debit and negative on lines with a credit, plus the stored
                ' 期初数量余额 negated for non-借 accounts. Its unit price is the amount divided by the
                ' quantity, or 0 when either is 0.
                MyCommand = New OleDbDataAdapter
                ' Dates, level and the posted-only switch come straight from Frm明细账过滤 controls.
                ' The checkbox's True/False text is rewritten into SQL the same way as KmCheck.
                ' Every part requires 数量>0, so lines without a positive quantity are left out.
                ' Quantity and price use 数量格式 and 单价格式 from 账套设置, shown as NULL when zero, and a
                ' line's price is its amount over its quantity.
                MyCommand.SelectCommand = New OleDbCommand _
                    ("SELECT 日期1 AS 日期" & _
                    ",凭证字号,摘要" & _
                    ",IIF(借方数量=0,NULL,FORMAT(借方数量,(SELECT 数量格式 FROM 账套设置))) AS 借方数量" & _
                    ",IIF(借方单价=0,NULL,FORMAT(借方单价,(SELECT 单价格式 FROM 账套设置))) AS 借方单价" & _
                    ",IIF(借方金额1<>0,FORMAT(借方金额1,'#,##0.00'),NULL) AS 借方金额" & _
                    ",IIF(贷方数量=0,NULL,FORMAT(贷方数量,(SELECT 数量格式 FROM 账套设置))) AS 贷方数量" & _
                    ",IIF(贷方单价=0,NULL,FORMAT(贷方单价,(SELECT 单价格式 FROM 账套设置))) AS 贷方单价" & _
                    ",IIF(贷方金额1<>0,FORMAT(贷方金额1,'#,##0.00'),NULL) AS 贷方金额" & _
                    ",IIF(余额数量=0,NULL,FORMAT(余额数量,(SELECT 数量格式 FROM 账套设置))) AS 余额数量" & _
                    ",IIF(余额单价=0,NULL,FORMAT(余额单价,(SELECT 单价格式 FROM 账套设置))) AS 余额单价" & _
                    ",借贷方向" & _
                    ",IIF(余额1 IS NOT NULL,FORMAT(余额1,'#,##0.00'),NULL) AS 余额金额 " & _
                    "FROM (" & _
                    "SELECT 0 AS ID" & _
                    ",DateSerial(YEAR('" & Frm明细账过滤.起始期间.Value.ToShortDateString & "'),MONTH('" & Frm明细账过滤.起始期间.Value.ToShortDateString & "'),1) AS 日期1" & _
                    ",'' AS 凭证字号" & _
                    ",IIF(MONTH(日期1)='1','年初余额','期初余额') AS 摘要" & _
                    ", 0 AS 借方数量" & _
                    ",0 AS 借方单价" & _
                    ",0 AS 借方金额1" & _
                    ", 0 AS 贷方数量" & _
                    ", 0 AS 贷方单价" & _
                    ", 0 AS 贷方金额1" & _
                    ",ABS(SUM(余额2.期初数量余额1)) AS 余额数量" & _
                    ", IIF(余额1<>0 AND 余额数量<>0,余额1/余额数量,0) AS 余额单价" & _
                    ",SWITCH(SUM(余额2.期初)>0,'借',SUM(余额2.期初)<0,'贷',SUM(余额2.期初)=0,'平') AS 借贷方向" & _
                    ",IIF(借贷方向='平',NULL,ABS(SUM(余额2.期初))) AS 余额1 " & _
                    "FROM (" & _
                       "SELECT 会计科目.科目代码, 会计科目.科目名称, 科目级别 " & _
                       "FROM (SELECT 科目代码" & _
                       " " & _
                       "FROM 记账凭证 " & _
                       "WHERE 会计期间<" & Frm明细账过滤.起始期间.Text.Replace("年", ".").Replace("月", "") & _
                       " AND 作废标志=FALSE AND 数量>0 " & Frm明细账过滤.包括未过账凭证.Checked.ToString.Replace("False", "AND 过账标志=TRUE ").Replace("True", "") & _
                       " GROUP BY 科目代码) AS 期初 " & _
                       "RIGHT JOIN 会计科目 ON 期初.科目代码=会计科目.科目代码) AS 余额1 " & _
                    "LEFT JOIN (" & _
                       "SELECT 会计科目.科目代码, 会计科目.科目名称, 科目级别, " & _
                       "(IIF(凭证期初金额 IS NULL,0,凭证期初金额)" & _
                       "+IIF(借贷方向='借',IIF(期初余额 IS NULL,0,期初余额),IIF(期初余额 IS NULL,0,期初余额)*-1)) AS 期初" & _
                       ",(IIF(凭证期初数量余额 IS NULL,0,凭证期初数量余额)" & _
                       "+IIF(借贷方向='借',IIF(期初数量余额 IS NULL,0,期初数量余额),IIF(期初数量余额 IS NULL,0,期初数量余额)*-1)) AS 期初数量余额1 " & _
                       "FROM (SELECT 科目代码" & _
                       ", (SUM(借方金额)-SUM(贷方金额)) AS 凭证期初金额" & _
                       ",(SUM(IIF(借方金额<>0,数量,0)-IIF(贷方金额<>0,数量,0))) AS 凭证期初数量余额 " & _
                       "FROM 记账凭证 " & _
                       "WHERE 会计期间<" & Frm明细账过滤.起始期间.Text.Replace("年", ".").Replace("月", "") & _
                       " AND 作废标志=FALSE AND 数量>0 " & Frm明细账过滤.包括未过账凭证.Checked.ToString.Replace("False", "AND 过账标志=TRUE ").Replace("True", "") & _
                       " GROUP BY 科目代码) AS 期初 " & _
                       "RIGHT JOIN 会计科目 ON 期初.科目代码=会计科目.科目代码) AS 余额2 ON 余额2.科目代码 LIKE 余额1.科目代码+'%' " & _
                       "WHERE 余额1.科目级别<=" & Frm明细账过滤.科目级别.Value.ToString & " AND 余额1.科目代码='" & MxTable.Rows(MxRowSel)("科目代码") & "'" & _
                       " GROUP BY 余额1.科目代码, 余额1.科目名称, 余额1.科目级别 " & _
                       "ORDER BY 余额1.科目代码 " & _
                    "UNION SELECT 1 AS ID" & _
                    ",日期,(凭证字+ ' - '+STR(凭证号)) AS 凭证字号" & _
                    ",摘要" & _
                    ",IIF(借方金额<>0,数量,NULL) AS 借方数量" & _
                    ",IIF(借方金额<>0 AND 借方数量<>0,借方金额/借方数量,NULL) AS 借方单价" & _
                    ",IIF(借方金额<>0,借方金额,NULL) AS 借方" & _
                    ",IIF(贷方金额<>0,数量,NULL) AS 贷方数量" & _
                    ",IIF(贷方金额<>0 AND 贷方数量<>0,贷方金额/贷方数量,NULL) AS 贷方单价" & _
                    ",IIF(贷方金额<>0,贷方金额,NULL) AS 贷方" & _
                    ",0 AS 余额数量" & _
                    ",0 AS 余额单价" & _
                    ",'' AS 借贷方向" & _
                    ",0 AS 余额 " & _
                    "FROM 记账凭证 " & _
                    "WHERE 科目代码 LIKE '" & MxTable.Rows(MxRowSel)("科目代码") & "%' AND 会计期间 BETWEEN " & Frm明细账过滤.起始期间.Text.Replace("年", ".").Replace("月", "") & " AND " & _
                    Frm明细账过滤.终止期间.Text.Replace("年", ".").Replace("月", "") & _
                    "  AND 作废标志=FALSE AND 数量>0  " & Frm明细账过滤.包括未过账凭证.Checked.ToString.Replace("False", "AND 过账标志=TRUE ").Replace("True", "") & Frm明细账过滤.SQLresult & _
                    " UNION ALL " & _
                    "SELECT 2 AS ID,DateSerial(YEAR(LEFT(会计期间,4)+'-'+RIGHT(STR(会计期间)+string(7-len(会计期间),'0'),2)+'-01'),MONTH(LEFT(会计期间,4)+'-'+RIGHT(STR(会计期间)+string(7-len(会计期间),'0'),2)+'-01')+1,1-1) AS 日期1" & _
                    ", '' AS 凭证字号" & _
                    ", '本期合计' AS 摘要" & _
                    ", SUM(IIF(借方金额<>0,数量,0)) AS 借方数量" & _
                    ",IIF(借方<>0 AND 借方数量<>0,借方/借方数量,NULL) AS 借方单价" & _
                    ",SUM(借方金额) AS 借方" & _
                    ", SUM(IIF(贷方金额<>0,数量,0)) AS 贷方数量" & _
                    ",IIF(贷方<>0 AND 贷方数量<>0,贷方/贷方数量,NULL) AS 贷方单价" & _
                    ",SUM(贷方金额) AS 贷方" & _
                    ",0 AS 余额数量" & _
                    ",0 AS 余额单价" & _
                    ", '' AS 借贷方向" & _
                    ", 0 AS 余额 " & _
                    "FROM 记账凭证 " & _
                    "WHERE 科目代码 LIKE '" & MxTable.Rows(MxRowSel)("科目代码") & "%' AND 会计期间 BETWEEN " & Frm明细账过滤.起始期间.Text.Replace("年", ".").Replace("月", "") & " AND " & _
                    Frm明细账过滤.终止期间.Text.Replace("年", ".").Replace("月", "") & _
                    "  AND 作废标志=FALSE AND 数量>0  " & Frm明细账过滤.包括未过账凭证.Checked.ToString.Replace("False", "AND 过账标志=TRUE ").Replace("True", "") & Frm明细账过滤.SQLresult & _
                    " GROUP BY 会计期间 " & _
                    "UNION ALL " & _
                    "SELECT 3 AS ID,DateSerial(YEAR(LEFT(会计期间,4)+'-'+RIGHT(STR(会计期间)+string(7-len(会计期间),'0'),2)+'-01'),MONTH(LEFT(会计期间,4)+'-'+RIGHT(STR(会计期间)+string(7-len(会计期间),'0'),2)+'-01')+1,1-1) AS 日期1" & _
                    ", '' AS 凭证字号" & _
                    ", '本年累计' AS 摘要" & _
                    ", (SELECT SUM(IIF(借方金额<>0,数量,0))" & _
                        " FROM 记账凭证 AS 记账凭证1 " & _
                        "WHERE 记账凭证1.科目代码 LIKE '" & MxTable.Rows(MxRowSel)("科目代码") & "%' " & _
                        "AND 记账凭证1.会计期间 BETWEEN INT(记账凭证.会计期间) " & _
                        "AND 记账凭证.会计期间 AND 作废标志=FALSE AND 数量>0  " & Frm明细账过滤.包括未过账凭证.Checked.ToString.Replace("False", "AND 过账标志=TRUE ").Replace("True", "") & Frm明细账过滤.SQLresult & ")" & _
                        " AS 借方数量" & _
                        ",IIF(借方<>0 AND 借方数量<>0,借方/借方数量,NULL) AS 借方单价" & _
                        ",(SELECT SUM(借方金额) " & _
                        "FROM 记账凭证 AS 记账凭证1 " & _
                        "WHERE 记账凭证1.科目代码 LIKE '" & MxTable.Rows(MxRowSel)("科目代码") & "%' " & _
                        "AND 记账凭证1.会计期间 BETWEEN INT(记账凭证.会计期间) " & _
                        "AND 记账凭证.会计期间 AND 作废标志=FALSE AND 数量>0  " & Frm明细账过滤.包括未过账凭证.Checked.ToString.Replace("False", "AND 过账标志=TRUE ").Replace("True", "") & Frm明细账过滤.SQLresult & ")" & _
                        " AS 借方" & _
                        ",(SELECT SUM(IIF(贷方金额<>0,数量,0)) " & _
                        "FROM 记账凭证 AS 记账凭证1 " & _
                        "WHERE 记账凭证1.科目代码 LIKE '" & MxTable.Rows(MxRowSel)("科目代码") & "%' " & _
                        "AND 记账凭证1.会计期间 BETWEEN INT(记账凭证.会计期间) " & _
                        "AND 记账凭证.会计期间 AND 作废标志=FALSE AND 数量>0  " & Frm明细账过滤.包括未过账凭证.Checked.ToString.Replace("False", "AND 过账标志=TRUE ").Replace("True", "") & Frm明细账过滤.SQLresult & ")" & _
                        " AS 贷方数量" & _
                        ",IIF(贷方<>0 AND 贷方数量<>0,贷方/贷方数量,NULL) AS 贷方单价" & _
                        ",(SELECT SUM(贷方金额) " & _
                        "FROM 记账凭证 AS 记账凭证1 " & _
                        "WHERE 记账凭证1.科目代码 LIKE '" & MxTable.Rows(MxRowSel)("科目代码") & "%' " & _
                        "AND 记账凭证1.会计期间 BETWEEN INT(记账凭证.会计期间) " & _
                        "AND 记账凭证.会计期间 AND 作废标志=FALSE AND 数量>0  " & Frm明细账过滤.包括未过账凭证.Checked.ToString.Replace("False", "AND 过账标志=TRUE ").Replace("True", "") & Frm明细账过滤.SQLresult & ")" & _
                        " AS 贷方" & _
                    ",0 AS 余额数量" & _
                    ",0 AS 余额单价" & _
                    ",  '' AS 借贷方向" & _
                    ", 0 AS 余额 " & _
                    "FROM 记账凭证 " & _
                    "WHERE 科目代码 LIKE '" & MxTable.Rows(MxRowSel)("科目代码") & "%' AND 会计期间 BETWEEN " & Frm明细账过滤.起始期间.Text.Replace("年", ".").Replace("月", "") & " AND " & _
                    Frm明细账过滤.终止期间.Text.Replace("年", ".").Replace("月", "") & _
                    "  AND 作废标志=FALSE AND 数量>0  " & Frm明细账过滤.包括未过账凭证.Checked.ToString.Replace("False", "AND 过账标志=TRUE ").Replace("True", "") & Frm明细账过滤.SQLresult & _
                    " GROUP BY 会计期间 " & _
                    "UNION SELECT 2 AS ID,DateSerial(YEAR('" & Frm明细账过滤.起始期间.Value.ToShortDateString & "'),MONTH('" & Frm明细账过滤.起始期间.Value.ToShortDateString & "')+1,1-1) AS 日期1" & _
                    ", '' AS 凭证字号" & _
                    ", '本期合计' AS 摘要" & _
                    ", SUM(IIF(借方金额<>0,数量,0)) AS 借方数量" & _
                    ",IIF(借方<>0 AND 借方数量<>0,借方/借方数量,NULL) AS 借方单价" & _
                    ", SUM(借方金额) AS 借方" & _
                    ",SUM(IIF(贷方金额<>0,数量,0)) AS 贷方数量" & _
                    ",IIF(贷方<>0 AND 贷方数量<>0,贷方/贷方数量,NULL) AS 贷方单价" & _
                    ", SUM(贷方金额) AS 贷方" & _
                    ",0 AS 余额数量" & _
                    ",0 AS 余额单价" & _
                    ", '' AS 借贷方向" & _
                    ", 0 AS 余额 " & _
                    "FROM 记账凭证 " & _
                    "WHERE 科目代码 LIKE '" & MxTable.Rows(MxRowSel)("科目代码") & "%' AND 会计期间=" & Frm明细账过滤.起始期间.Text.Replace("年", ".").Replace("月", "") & _
                    "  AND 作废标志=FALSE AND 数量>0  " & Frm明细账过滤.包括未过账凭证.Checked.ToString.Replace("False", "AND 过账标志=TRUE ").Replace("True", "") & Frm明细账过滤.SQLresult & _
                    " UNION SELECT 3 AS ID,DateSerial(YEAR('" & Frm明细账过滤.起始期间.Value.ToShortDateString & "'),MONTH('" & Frm明细账过滤.起始期间.Value.ToShortDateString & "')+1,1-1) AS 日期1" & _
                    ", '' AS 凭证字号" & _
                    ", '本年累计' AS 摘要" & _
                    ", SUM(IIF(借方金额<>0,数量,0)) AS 借方数量" & _
                    ",IIF(借方<>0 AND 借方数量<>0,借方/借方数量,NULL) AS 借方单价" & _
                    ", SUM(借方金额) AS 借方" & _
                    ",SUM(IIF(贷方金额<>0,数量,0)) AS 贷方数量" & _
                    ",IIF(贷方<>0 AND 贷方数量<>0,贷方/贷方数量,NULL) AS 贷方单价" & _
                    ", SUM(贷方金额) AS 贷方" & _
                    ",0 AS 余额数量" & _
                    ",0 AS 余额单价" & _
                    ", '' AS 借贷方向" & _
                    ", 0 AS 余额 " & _
                    "FROM 记账凭证 " & _
                    "WHERE 科目代码 LIKE '" & MxTable.Rows(MxRowSel)("科目代码") & "%' AND 会计期间 BETWEEN " & Frm明细账过滤.起始期间.Value.Year.ToString & ".01 AND " & Frm明细账过滤.起始期间.Text.Replace("年", ".").Replace("月", "") & _
                    "  AND 作废标志=FALSE AND 数量>0  " & Frm明细账过滤.包括未过账凭证.Checked.ToString.Replace("False", "AND 过账标志=TRUE ").Replace("True", "") & Frm明细账过滤.SQLresult & _
                    " ORDER BY 日期1,ID,凭证字号,借方金额1,贷方金额1)", _
                    FrmLogin.SystemCon)
                ' Same ordering as the first layout. Here 本年累计 rows sum vouchers only, with no
                ' 累计借方 or 累计贷方 from 会计科目 added.
                MyCommand.Fill(MyTable)
                C1FlexGrid1.DataSource = MyTable
                FieldSet()
                ' Same pass as the first layout, except that 余额金额, 余额数量 and 余额单价 move together.
                For t As Short = 0 To MyTable.Rows.Count - 1
                    Select Case True
                        Case MyTable.Rows(t)("摘要") = "年初余额" Or MyTable.Rows(t)("摘要") = "期初余额"
                            C1FlexGrid1.Rows(t + 1).StyleNew.BackColor = Color.FromArgb(247, _
                                                                                            244, _
                                                                                            239)
                        Case MyTable.Rows(t)("摘要") = "本期合计"
                            C1FlexGrid1.Rows(t + 1).StyleNew.BackColor = Color.FromArgb(255, _
                                                                                         255, _
                                                                                         218)
                            ' Total rows repeat the amount, quantity and price balance of the row
                            ' just before them.
                            MyTable.Rows(t)("借贷方向") = MyTable.Rows(t - 1)("借贷方向")
                            MyTable.Rows(t)("余额金额") = MyTable.Rows(t - 1)("余额金额")
                            MyTable.Rows(t)("余额数量") = MyTable.Rows(t - 1)("余额数量")
                            MyTable.Rows(t)("余额单价") = MyTable.Rows(t - 1)("余额单价")
                        Case MyTable.Rows(t)("摘要") = "本年累计"
                            C1FlexGrid1.Rows(t + 1).StyleNew.BackColor = Color.FromArgb(222, _
                                                                                         239, _
                                                                                         199)
                            MyTable.Rows(t)("借贷方向") = MyTable.Rows(t - 1)("借贷方向")
                            MyTable.Rows(t)("余额金额") = MyTable.Rows(t - 1)("余额金额")
                            MyTable.Rows(t)("余额数量") = MyTable.Rows(t - 1)("余额数量")
                            MyTable.Rows(t)("余额单价") = MyTable.Rows(t - 1)("余额单价")
                        ' Only voucher lines recompute the three balance columns from the row
                        ' before.
                        Case MyTable.Rows(t)("凭证字号") <> ""
                            Select Case True
                                ' Quantity is signed by the amount's direction and then made
                                ' unsigned with Math.Abs. For example, a previous 1,000.00 借 with
                                ' quantity 10, plus a debit of 500 for 5 units, gives 1,500.00,
                                ' quantity 15.00 and price 100.00.
                                Case Not IsDBNull(MyTable.Rows(t)("借方金额")) And Not IsDBNull(MyTable.Rows(t - 1)("余额金额"))
                                    MyTable.Rows(t)("余额金额") = Format(MyTable.Rows(t - 1)("余额金额") * MyTable.Rows(t - 1)("借贷方向").ToString.Replace("借", "1").Replace("贷", "-1").Replace("平", "0") + MyTable.Rows(t)("借方金额"), "n2")
                                    MyTable.Rows(t)("余额数量") = Format(Math.Abs(MyTable.Rows(t - 1)("余额数量") * MyTable.Rows(t - 1)("借贷方向").ToString.Replace("借", "1").Replace("贷", "-1").Replace("平", "0") + MyTable.Rows(t)("借方数量")), "n2")
                                    ' Price comes from the amount just written, which may still be
                                    ' signed, so Math.Abs keeps it positive.
                                    MyTable.Rows(t)("余额单价") = Format(Math.Abs(MyTable.Rows(t)("余额金额") / MyTable.Rows(t)("余额数量")), "n2")
                                Case Not IsDBNull(MyTable.Rows(t)("贷方金额")) And Not IsDBNull(MyTable.Rows(t - 1)("余额金额"))
                                    MyTable.Rows(t)("余额金额") = Format(MyTable.Rows(t - 1)("余额金额") * MyTable.Rows(t - 1)("借贷方向").ToString.Replace("借", "1").Replace("贷", "-1").Replace("平", "0") - MyTable.Rows(t)("贷方金额"), "n2")
                                    MyTable.Rows(t)("余额数量") = Format(Math.Abs(MyTable.Rows(t - 1)("余额数量") * MyTable.Rows(t - 1)("借贷方向").ToString.Replace("借", "1").Replace("贷", "-1").Replace("平", "0") - MyTable.Rows(t)("贷方数量")), "n2")
                                    MyTable.Rows(t)("余额单价") = Format(Math.Abs(MyTable.Rows(t)("余额金额") / MyTable.Rows(t)("余额数量")), "n2")
                                ' With an empty previous balance, the line's own amount and
                                ' quantity become the balance.
                                Case Not IsDBNull(MyTable.Rows(t)("借方金额")) And IsDBNull(MyTable.Rows(t - 1)("余额金额"))
                                    MyTable.Rows(t)("余额金额") = MyTable.Rows(t)("借方金额")
                                    MyTable.Rows(t)("余额数量") = Math.Abs(CDbl(MyTable.Rows(t)("借方数量")))
                                    MyTable.Rows(t)("余额单价") = Format(Math.Abs(MyTable.Rows(t)("余额金额") / MyTable.Rows(t)("余额数量")), "n2")
                                Case Not IsDBNull(MyTable.Rows(t)("贷方金额")) And IsDBNull(MyTable.Rows(t - 1)("余额金额"))
                                    ' The credit amount is stored negated, so the sign test below
                                    ' marks it 贷 and then flips it back.
                                    MyTable.Rows(t)("余额金额") = (MyTable.Rows(t)("贷方金额")) * -1
                                    MyTable.Rows(t)("余额数量") = Math.Abs(CDbl(MyTable.Rows(t)("贷方数量")) * -1)
                                    MyTable.Rows(t)("余额单价") = Format(Math.Abs(MyTable.Rows(t)("余额金额") / MyTable.Rows(t)("余额数量")), "n2")
                            End Select
                            ' The direction depends on the amount alone. Zero clears all three
                            ' balance columns, so the next line starts from its own figures.
                            Select Case MyTable.Rows(t)("余额金额")
                                Case Is > 0
                                    MyTable.Rows(t)("借贷方向") = "借"
                                Case Is < 0
                                    ' Only the amount is negated here, because quantity and price
                                    ' were already made positive above.
                                    MyTable.Rows(t)("借贷方向") = "贷"
                                    MyTable.Rows(t)("余额金额") = Format(MyTable.Rows(t)("余额金额") * -1, "n2")
                                Case Else
                                    MyTable.Rows(t)("借贷方向") = "平"
                                    MyTable.Rows(t)("余额金额") = DBNull.Value
                                    MyTable.Rows(t)("余额数量") = DBNull.Value
                                    MyTable.Rows(t)("余额单价") = DBNull.Value
                            End Select
                    End Select
                Next
                ' Two fixed rows form a two-level header: row 0 groups the columns and row 1 names
                ' each one.
                Me.C1FlexGrid1.Rows.Fixed = 2
                Me.C1FlexGrid1.AllowMerging = AllowMergingEnum.FixedOnly
                ' 日期, 凭证字号 and 摘要 get the same text in both header rows and allow column merging,
                ' so each caption spans both rows.
                Me.C1FlexGrid1.Rows(1)("日期") = "日期"
                Me.C1FlexGrid1.Cols("日期").AllowMerging = True
                Me.C1FlexGrid1.Rows(1)("凭证字号") = "凭证字号"
                Me.C1FlexGrid1.Cols("凭证字号").AllowMerging = True
                Me.C1FlexGrid1.Rows(1)("摘要") = "摘要"
                Me.C1FlexGrid1.Cols("摘要").AllowMerging = True
                ' The three debit columns read 借方, the three credit columns 贷方 and the four
                ' balance columns 余额. Being adjacent in the query's column order, each group
                ' merges into one wide caption.
                Me.C1FlexGrid1.Rows(0).AllowMerging = True
                Me.C1FlexGrid1.Rows(0)("借方数量") = "借方"
                Me.C1FlexGrid1.Rows(0)("借方单价") = "借方"
                Me.C1FlexGrid1.Rows(0)("借方金额") = "借方"
                Me.C1FlexGrid1.Rows(0)("贷方数量") = "贷方"
                Me.C1FlexGrid1.Rows(0)("贷方单价") = "贷方"
                Me.C1FlexGrid1.Rows(0)("贷方金额") = "贷方"
                Me.C1FlexGrid1.Rows(0)("余额数量") = "余额"
                Me.C1FlexGrid1.Rows(0)("余额单价") = "余额"
                Me.C1FlexGrid1.Rows(0)("借贷方向") = "余额"
                Me.C1FlexGrid1.Rows(0)("余额金额") = "余额"
                ' Row 1 gives each grouped column its own sub-heading. The direction column is
                ' labelled 方向 and sits between the balance price and amount columns.
                Me.C1FlexGrid1.Rows(1)("借方数量") = "数量"
                Me.C1FlexGrid1.Rows(1)("借方单价") = "单价"
                Me.C1FlexGrid1.Rows(1)("借方金额") = "金额"
                Me.C1FlexGrid1.Rows(1)("贷方数量") = "数量"
                Me.C1FlexGrid1.Rows(1)("贷方单价") = "单价"
                Me.C1FlexGrid1.Rows(1)("贷方金额") = "金额"
                Me.C1FlexGrid1.Rows(1)("余额数量") = "数量"
                Me.C1FlexGrid1.Rows(1)("余额单价") = "单价"
                Me.C1FlexGrid1.Rows(1)("借贷方向") = "方向"
                Me.C1FlexGrid1.Rows(1)("余额金额") = "金额"
            End If
            ' Reattached once the rebuild finishes, so later cell navigation reaches
            ' C1FlexGrid1_RowColChange again.
            AddHandler Me.C1FlexGrid1.RowColChange, AddressOf Me.C1FlexGrid1_RowColChange
        Catch ex As Exception
            ' Errors from the query or from the row pass are only shown as a message and are not
            ' rethrown.
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
