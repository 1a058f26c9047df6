Imports System.Data.OleDb
Public Class Frm财务处理_结转损益
    Dim Cmd As OleDbCommand
    Dim Myreader As OleDbDataReader

    ''' <summary>
    ''' Next drives a three-panel wizard: on panels 1 and 2 it only moves forward, and on panel 3 it
    ''' checks the period, builds the voucher label, inserts the closing voucher and then sets
    ''' DialogResult to OK.
    ''' </summary>
    Private Sub BtnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnNext.Click
        Try
            ' The first visible panel determines the step, in the order 1, 2, 3.
            Select Case True
                Case Panel1.Visible = True
                    BtnNext.Text = "下一步"
                    BtnPre.Visible = True
                    Panel1.Visible = False
                    Panel2.Visible = True
                    Panel3.Visible = False
                Case Panel2.Visible = True
                    ' Reaching panel 3 relabels the button 完成, so the next click runs the transfer
                    ' instead of moving on.
                    BtnNext.Text = "完成"
                    BtnPre.Visible = True
                    Panel1.Visible = False
                    Panel2.Visible = False
                    Panel3.Visible = True
                Case Panel3.Visible = True
                    ' The transfer stops while any unposted, non-voided line on a profit and loss
                    ' account exists in the current period, the one the voucher goes into.
                    Cmd = New OleDbCommand("SELECT COUNT(记账凭证.ID) AS 合计 FROM 会计科目 INNER JOIN 记账凭证 ON 会计科目.科目代码 = 记账凭证.科目代码 WHERE 会计科目.类别='损益' AND 记账凭证.过账标志=FALSE AND 记账凭证.作废标志=FALSE AND 记账凭证.会计期间=" & Format(CDate(FrmMdi.当前期间.Text), "yyyy.MM"), FrmLogin.SystemCon)
                    ' ExecuteScalar returns the count, and any value above zero stops the handler
                    ' before anything is written.
                    If Cmd.ExecuteScalar > 0 Then
                        MsgBox("本期还有未过账的损益科目凭证，不能结转损益！", 48)
                        Exit Sub
                    End If
                    ' This builds the next voucher label for the chosen word in the current period.
                    ' If the word is 转 and the highest number is 7, the result is 转-8; with no
                    ' vouchers it is 转-1.
                    Cmd = New OleDbCommand("SELECT IIF(MAX(凭证号) IS NULL,?+'-1',?+'-'+CSTR(MAX(凭证号)+1)) AS 凭证字号 FROM 记账凭证 WHERE 会计期间=" & Format(CDate(FrmMdi.当前期间.Text), "yyyy.MM") & " AND 凭证字=?", FrmLogin.SystemCon)
                    ' There are three placeholders, two in IIF and one in WHERE, so the same value
                    ' is added three times.
                    Cmd.Parameters.AddWithValue("凭证字1", 凭证字.Text)
                    Cmd.Parameters.AddWithValue("凭证字2", 凭证字.Text)
                    Cmd.Parameters.AddWithValue("凭证字3", 凭证字.Text)
                    ' This label is used only in the closing message, while the INSERT below works
                    ' out its own number with the same MAX plus one rule in its 凭证号 subquery.
                    Dim 凭证号 As String = Cmd.ExecuteScalar
                    '------------------------------插入需要结转到本年利润
                    Cmd = New OleDbCommand("INSERT INTO 记账凭证(系统模块,业务描述,顺序号,会计期间,日期,凭证字,凭证号,摘要,科目代码,借方金额,贷方金额,制单人) SELECT '财务处理' AS 系统模块,'结转损益' AS 业务描述,(SELECT IIF(MAX(顺序号) IS NULL,1,MAX(顺序号)+1) AS 顺序号1 FROM 记账凭证 AS 记账凭证1) AS 顺序号,'" & Format(CDate(FrmMdi.当前期间.Text), "yyyy.MM") & "' AS 会计期间,'" & 日期.Text & "' AS 日期, ? AS 凭证字, (SELECT IIF(MAX(凭证号) IS NULL,1,MAX(凭证号)+1) FROM 记账凭证 AS 记账凭证2 WHERE 会计期间=" & Format(CDate(FrmMdi.当前期间.Text), "yyyy.MM") & " AND 凭证字=?) AS 凭证号, ? AS 摘要, 科目代码, 借方, 贷方, ? AS 制单人 FROM (SELECT  记账凭证.科目代码, SUM(贷方金额) AS 借方, '0' AS 贷方 FROM 记账凭证 INNER JOIN [SELECT 会计科目.科目代码 FROM 会计科目 INNER JOIN 记账凭证 ON 会计科目.科目代码=记账凭证.科目代码 WHERE 记账凭证.会计期间=" & Format(CDate(FrmMdi.当前期间.Text), "yyyy.MM") & " AND 会计科目.类别='损益' AND 会计科目.科目全称<>'以前年度损益调整'AND 会计科目.借贷方向='贷' AND (SELECT COUNT(会计科目1.科目代码) AS A FROM 会计科目 AS 会计科目1 WHERE 会计科目1.科目代码 LIKE 会计科目.科目代码+'%') =1 GROUP BY 会计科目.科目代码 ORDER BY 会计科目.科目代码]. AS 结转损益1 ON 结转损益1.科目代码=记账凭证.科目代码 WHERE 记账凭证.会计期间=" & Format(CDate(FrmMdi.当前期间.Text), "yyyy.MM") & " AND 记账凭证.过账标志=TRUE AND 记账凭证.作废标志=FALSE GROUP BY 记账凭证.科目代码 UNION ALL SELECT (SELECT 本年利润科目 FROM 账套设置) AS 代码,'0' AS 借方, SUM(贷方金额) AS 贷方 FROM 记账凭证 INNER JOIN (SELECT 会计科目.科目代码 FROM 会计科目 INNER JOIN 记账凭证 ON 会计科目.科目代码=记账凭证.科目代码 WHERE 记账凭证.会计期间=" & Format(CDate(FrmMdi.当前期间.Text), "yyyy.MM") & " AND 会计科目.类别='损益' AND 会计科目.科目全称<>'以前年度损益调整'AND (SELECT COUNT(会计科目1.科目代码) AS A FROM 会计科目 AS 会计科目1 WHERE 会计科目1.科目代码 LIKE 会计科目.科目代码+'%') =1 GROUP BY 会计科目.科目代码 ORDER BY 会计科目.科目代码) AS 结转损益1 ON 结转损益1.科目代码=记账凭证.科目代码 WHERE 记账凭证.会计期间=" & Format(CDate(FrmMdi.当前期间.Text), "yyyy.MM") & " AND 记账凭证.过账标志=TRUE AND 记账凭证.作废标志=FALSE UNION ALL SELECT (SELECT 本年利润科目 FROM 账套设置) AS 代码,SUM(借方金额) AS 借方, '0' AS 贷方 FROM 记账凭证 INNER JOIN (SELECT 会计科目.科目代码 FROM 会计科目 INNER JOIN 记账凭证 ON 会计科目.科目代码=记账凭证.科目代码 WHERE 记账凭证.会计期间=" & Format(CDate(FrmMdi.当前期间.Text), "yyyy.MM") & " AND 会计科目.类别='损益' AND 会计科目.科目全称<>'以前年度损益调整'AND (SELECT COUNT(会计科目1.科目代码) AS A FROM 会计科目 AS 会计科目1 WHERE 会计科目1.科目代码 LIKE 会计科目.科目代码+'%') =1 GROUP BY 会计科目.科目代码 ORDER BY 会计科目.科目代码) AS 结转损益1 ON 结转损益1.科目代码=记账凭证.科目代码 WHERE 记账凭证.会计期间=" & Format(CDate(FrmMdi.当前期间.Text), "yyyy.MM") & " AND 记账凭证.过账标志=TRUE AND 记账凭证.作废标志=FALSE UNION ALL SELECT  记账凭证.科目代码, '0' AS 借方, SUM(借方金额) AS 贷方 FROM 记账凭证 INNER JOIN [SELECT 会计科目.科目代码 FROM 会计科目 INNER JOIN 记账凭证 ON 会计科目.科目代码=记账凭证.科目代码 WHERE 记账凭证.会计期间=" & Format(CDate(FrmMdi.当前期间.Text), "yyyy.MM") & " AND 会计科目.类别='损益' AND 会计科目.科目全称<>'以前年度损益调整'AND 会计科目.借贷方向='借' AND (SELECT COUNT(会计科目1.科目代码) AS A FROM 会计科目 AS 会计科目1 WHERE 会计科目1.科目代码 LIKE 会计科目.科目代码+'%') =1 GROUP BY 会计科目.科目代码 ORDER BY 会计科目.科目代码]. AS 结转损益1 ON 结转损益1.科目代码=记账凭证.科目代码 WHERE 记账凭证.会计期间=" & Format(CDate(FrmMdi.当前期间.Text), "yyyy.MM") & " AND 记账凭证.过账标志=TRUE AND 记账凭证.作废标志=FALSE GROUP BY 记账凭证.科目代码 UNION ALL SELECT (SELECT 科目代码 FROM 会计科目 WHERE 科目名称='以前年度损益调整') AS 代码,(SUM(贷方金额)-SUM(借方金额)) AS 借方, '0' AS 贷方 FROM 记账凭证 WHERE 科目代码=(SELECT 科目代码 FROM 会计科目 WHERE 科目名称='以前年度损益调整') AND 记账凭证.会计期间=" & Format(CDate(FrmMdi.当前期间.Text), "yyyy.MM") & " AND 记账凭证.过账标志=TRUE AND 记账凭证.作废标志=FALSE UNION ALL SELECT (SELECT 利润分配科目 FROM 账套设置) AS 代码,'0' AS 借方,(SUM(贷方金额)-SUM(借方金额)) AS 贷方 FROM 记账凭证 WHERE 科目代码=(SELECT 科目代码 FROM 会计科目 WHERE 科目名称='以前年度损益调整') AND 记账凭证.会计期间=" & Format(CDate(FrmMdi.当前期间.Text), "yyyy.MM") & " AND 记账凭证.过账标志=TRUE AND 记账凭证.作废标志=FALSE) WHERE 借方<>'0' OR 贷方<>'0'", FrmLogin.SystemCon)
                    ' OleDb placeholders are bound by position, so these must stay in the order
                    ' the question marks appear: voucher word, voucher word in the number
                    ' subquery, summary, preparer.
                    Cmd.Parameters.AddWithValue("凭证字", 凭证字.Text)
                    Cmd.Parameters.AddWithValue("凭证字2", 凭证字.Text)
                    Cmd.Parameters.AddWithValue("摘要", 凭证摘要.Text)
                    Cmd.Parameters.AddWithValue("制单人", FrmMdi.操作员.Text)
                    ' The INSERT writes one voucher line for each row of a six-part UNION ALL. It
                    ' covers posted, non-voided lines of this period on leaf profit and loss
                    ' accounts, meaning codes that no other code starts with, where the LIKE count
                    ' equals 1, and it leaves out 以前年度损益调整. Credit-direction accounts get a debit
                    ' equal to their summed credits, and debit-direction accounts get a credit
                    ' equal to their summed debits. 本年利润科目 from 账套设置 takes a credit of all those
                    ' credits and a debit of all those debits. For 以前年度损益调整, credits minus debits
                    ' is debited to it and credited to 利润分配科目. Rows where both amounts equal '0'
                    ' are dropped.
                    Cmd.ExecuteNonQuery()
                    ' As an example, an income account credited 1000 and an expense account
                    ' debited 600 give Dr income 1000, Cr 本年利润 1000, Dr 本年利润 600 and Cr expense
                    ' 600.
                    MsgBox("已生成一张转账凭证，凭证字号为：" & 凭证号, 64)
                    Me.DialogResult = Windows.Forms.DialogResult.OK
            End Select
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Back reverses Next: from panel 2 it returns to panel 1 and hides itself, since that is the
    ''' first step, and from panel 3 it returns to panel 2 and restores the 下一步 label. On panel 1 no
    ''' case matches, so nothing changes.
    ''' </summary>
    Private Sub BtnPre_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPre.Click
        Try
            Select Case True
                Case Panel2.Visible = True
                    BtnNext.Text = "下一步"
                    BtnPre.Visible = False
                    Panel1.Visible = True
                    Panel2.Visible = False
                    Panel3.Visible = False
                Case Panel3.Visible = True
                    BtnNext.Text = "下一步"
                    BtnPre.Visible = True
                    Panel1.Visible = False
                    Panel2.Visible = True
                    Panel3.Visible = False
            End Select
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Load checks that the period has vouchers, fills the account grid and the voucher-word list,
    ''' and picks a default date. That date is the last day of the month of the latest voucher,
    ''' because DateSerial with month plus one and day 0 steps back one day; for example, a latest
    ''' date of 2024-02-10 gives DateSerial(2024, 3, 0), which is 2024-02-29.
    ''' </summary>
    Private Sub Frm结转损益_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            '------------------检查本期是否有凭证，没有凭证则关闭窗体
            Cmd = New OleDbCommand("SELECT MAX(日期) FROM 记账凭证 WHERE 会计期间=" & Format(CDate(FrmMdi.当前期间.Text), "yyyy.MM"), FrmLogin.SystemCon)
            ' With no vouchers in the current period, MAX returns DBNull and the wizard is closed.
            If IsDBNull(Cmd.ExecuteScalar) Then
                MsgBox("本期末发现任何凭证，不能自动结转损益！", 48)
                Me.Close()
            Else
                日期.Value = DateSerial(CDate(Cmd.ExecuteScalar).Year, CDate(Cmd.ExecuteScalar).Month + 1, 0)

            End If
            '-------------------生成待结转科目列表
            Cmd = New OleDbCommand("SELECT 会计科目.科目代码 AS 代码, 会计科目.科目全称 AS 科目名称, 会计科目_1.科目代码 AS 结转科目, 会计科目_1.科目全称 AS 结转科目名称 FROM 会计科目, 会计科目 AS 会计科目_1 WHERE 会计科目.类别='损益' AND 会计科目_1.科目代码=(SELECT 本年利润科目 FROM 账套设置) AND 会计科目.科目全称<>'以前年度损益调整'ORDER BY 会计科目.科目代码 ASC UNION SELECT 会计科目.科目代码 AS 代码, 会计科目.科目全称 AS 科目名称, 会计科目_1.科目代码 AS 结转科目, 会计科目_1.科目全称 AS 结转科目名称 FROM 会计科目, 会计科目 AS 会计科目_1 WHERE 会计科目.科目全称='以前年度损益调整' AND 会计科目_1.科目代码=(SELECT 利润分配科目 FROM 账套设置)", FrmLogin.SystemCon)
            ' The UNION pairs every profit and loss account except 以前年度损益调整 with 本年利润科目 from 账套设置,
            ' and pairs 以前年度损益调整 with 利润分配科目, giving one grid row per pair.
            Myreader = Cmd.ExecuteReader
            Do While Myreader.Read
                ' Row 0 is the header, so each account is appended after it.
                C1FlexGrid1.Rows.Count += 1
                C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1)("代码") = Myreader("代码")
                C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1)("科目名称") = Myreader("科目名称")
                C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1)("结转科目") = Myreader("结转科目")
                C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1)("结转科目名称") = Myreader("结转科目名称")
            Loop
            ' The reader is closed before the next command runs on FrmLogin.SystemCon, so the
            ' shared Myreader is free when it is reused below.
            Myreader.Close()
            ' The 结转科目 column edits through the 会计科目 control, whose modal button opens the account
            ' picker handled in 会计科目_ModalButtonClick.
            C1FlexGrid1.Cols("结转科目").Editor = 会计科目
            '---------------------生成凭证字
            Cmd = New OleDbCommand("SELECT 项目名称 FROM 凭证字 ORDER BY 排序 ASC", FrmLogin.SystemCon)
            ' Voucher words are listed in 排序 order, and afterwards 转 is preselected; if 转 is
            ' missing, FindStringExact returns -1 and the list is left with no selection.
            Myreader = Cmd.ExecuteReader
            Do While Myreader.Read
                凭证字.Items.Add(Myreader("项目名称"))
            Loop
            Myreader.Close()
            凭证字.SelectedIndex = 凭证字.FindStringExact("转")

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The modal button opens the account tree dialog, and on OK it puts the chosen code into the
    ''' editor and fills the full account name into the selected grid row.
    ''' </summary>
    Private Sub 会计科目_ModalButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles 会计科目.ModalButtonClick
        Try
            Dim ChildForm As New Frm财务处理_会计科目
            ' If a node's text is shorter than 15 characters, Substring throws, and the Catch
            ' below shows that exception as a message.
            If ChildForm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' The account code is taken from the first 15 characters of the node text, with
                ' trailing spaces removed.
                sender.text = ChildForm.TreeView1.SelectedNode.Text.Substring(0, 15).TrimEnd(Chr(32))
                ' The code is passed as a parameter, so the lookup matches the exact code that was
                ' just placed in the editor.
                Cmd = New OleDbCommand("SELECT 科目全称 FROM 会计科目 WHERE 科目代码=?", FrmLogin.SystemCon)
                Cmd.Parameters.AddWithValue("科目代码", sender.text)
                ' RowSel is the row being edited, and if no account has that code, ExecuteScalar
                ' returns Nothing, which is what gets written as the name.
                C1FlexGrid1.Rows(C1FlexGrid1.RowSel)("结转科目名称") = Cmd.ExecuteScalar
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
