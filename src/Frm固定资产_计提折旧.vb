''' <summary>
''' Runs a three-step wizard that posts one period's fixed-asset depreciation, with the step shown
''' by which of Panel1, Panel2 or Panel3 is visible. BtnNext and BtnPre move between the panels, and
''' BtnNext on Panel1 warns when workload-method assets have no workload entered for the period. The
''' last step recomputes every current asset card, writes one 固定资产折旧 row per card and builds a
''' single transfer voucher in 记账凭证, recorded in 自动凭证 so a rerun can remove it. The Cmd and Myreader
''' fields are reused by every handler, and Load fills the 凭证字 list.
''' </summary>
Public Class Frm固定资产_计提折旧
    Dim Cmd As OleDb.OleDbCommand
    Dim Myreader As OleDb.OleDbDataReader
    Private Sub BtnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnNext.Click
        Try
            Dim c As Short
            Dim 凭证字号 As String
            Dim 顺序号 As String
            ' Select Case True runs the branch of the first visible panel, so exactly one step
            ' runs per click.
            Select Case True
                Case Panel1.Visible
                    ' In Access TRUE is -1 and FALSE is 0, so this yields FALSE only when some
                    ' asset uses 工作量法 and the 工作量 table has no row for the current period. 账套设置
                    ' only supplies a row to select from. The period text like Y年M月 becomes Y.M
                    ' and is compared unquoted, as a number.
                    Cmd = New OleDb.OleDbCommand("SELECT TOP 1 IIF(IIF((SELECT COUNT(*) FROM 固定资产 WHERE " & _
                    "折旧方法='工作量法')=0,TRUE,FALSE)=0 AND IIF((SELECT COUNT(*) FROM 工作量 WHERE" & _
                    " 会计期间=" & FrmMdi.当前期间.Text.Replace("年", ".").Replace("月", "") & ")=0,TRUE,FALSE)=-1,FALSE,True) FROM 账套设置", FrmLogin.SystemCon)
                    If Cmd.ExecuteScalar = False Then
                        If MsgBox("本期未录入任何工作量，是否继续？", MsgBoxStyle.YesNo + MsgBoxStyle.Information) = MsgBoxResult.No Then Exit Sub
                    End If
                    Me.BtnNext.Text = "下一步"
                    Me.BtnPre.Visible = True
                    Me.Panel1.Visible = False
                    Me.Panel2.Visible = True
                    Me.Panel3.Visible = False
                Case Panel2.Visible
                    Me.BtnNext.Text = "计提折旧"
                    Me.BtnPre.Visible = True
                    Me.Panel1.Visible = False
                    Me.Panel2.Visible = False
                    Me.Panel3.Visible = True
                ' The final step. Clicking it again after a run finds this period's rows and
                ' offers to redo it.
                Case Panel3.Visible
                    Cmd = New OleDb.OleDbCommand("SELECT 会计期间 FROM 固定资产折旧 WHERE 会计期间=" & FrmMdi.当前期间.Text.Replace("年", ".").Replace("月", ""), FrmLogin.SystemCon)
                    If Not IsNothing(Cmd.ExecuteScalar) Then
                        If MsgBox(FrmMdi.当前期间.Text & "已计提折旧，是否重新计提？", MsgBoxStyle.Information + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                            ' The order of these deletes matters: vouchers are found through 自动凭证,
                            ' so 自动凭证 must still hold this period's links when 记账凭证 is cleared and
                            ' is emptied last.
                            Cmd = New OleDb.OleDbCommand("DELETE * FROM 固定资产折旧 WHERE 会计期间=" & FrmMdi.当前期间.Text.Replace("年", ".").Replace("月", ""), FrmLogin.SystemCon)
                            Cmd.ExecuteNonQuery()
                            Cmd = New OleDb.OleDbCommand("DELETE * FROM 记账凭证 WHERE 顺序号 IN (SELECT 顺序号 FROM 自动凭证 " & _
                            "WHERE 所属窗体='计提折旧' AND 会计期间=" & FrmMdi.当前期间.Text.Replace("年", ".").Replace("月", "") & ")", FrmLogin.SystemCon)
                            Cmd.ExecuteNonQuery()
                            Cmd = New OleDb.OleDbCommand("DELETE * FROM 自动凭证 WHERE 所属窗体='计提折旧' AND" & _
                             " 会计期间=" & FrmMdi.当前期间.Text.Replace("年", ".").Replace("月", ""), FrmLogin.SystemCon)
                            Cmd.ExecuteNonQuery()
                        Else

                            Exit Sub
                        End If
                    End If
                    ' c counts the 固定资产折旧 rows inserted and appears in the summary message.
                    c = 0
                    Dim 折旧额 As Double
                    ' Takes the newest card per 资产编码 (latest 变动日期) whose 会计期间 is before the
                    ' current one, unless the asset was cleared. Accumulated depreciation and used
                    ' periods are rebuilt from the card's opening figures plus the 固定资产折旧 rows of
                    ' the periods after the card's own, so deleting a period's rows fully undoes that
                    ' period. For 工作量法 the 已使用期间数 column carries the workload used before this
                    ' period (opening figure plus the 工作量 rows since the card).
                    Cmd = New OleDb.OleDbCommand("SELECT C.ID AS ID, C.资产编码 AS 资产编码, 原值, (SELECT SUM(本期折旧额) FROM 固定资产折旧 AS Z1 WHERE Z1.资产编码=C.资产编码 AND Z1.会计期间>C.会计期间" & _
                    ") AS 累计折旧1, IIF(累计折旧1 IS NULL,0,累计折旧1)+期初累计折旧 AS 累计折旧, 预计净残值, 减值准备, 预计使" & _
                    "用期数, ((SELECT COUNT(本期折旧额) FROM 固定资产折旧 AS Z2 WHERE Z2.资产编码=C.资产编码 AND Z2.会计期间>C.会计期间)+期初已使用期间数) AS 已使用期" & _
                    "间数1, (SELECT 本期工作量 FROM 工作量 WHERE 资产编码=C.资产编码 AND 会计期间=" & FrmMdi.当前期间.Text.Replace("年", ".").Replace("月", "") & ") AS 本期工作量1" & _
                    ",IIF(本期工作量1 IS NULL,0,本期工作量1) AS 本期工作量,(SELECT SUM(本期工作量) FROM 工作量 AS Z3 WHERE Z3.资产编码=C.资产编码 AND Z3.会计期间>C.会计期间 AND Z3.会计期间<" & FrmMdi.当前期间.Text.Replace("年", ".").Replace("月", "") & ") AS 已用工作量1" & _
                    ",折旧方法,IIF(折旧方法='工作量法',期初已使用期间数+IIF(已用工作量1 IS NULL,0,已用工作量1),已使用期间数1) AS 已使" & _
                    "用期间数 FROM 固定资产 AS C INNER JOIN (SELECT (SELECT TOP 1 ID FROM 固定资产 AS B WHERE B.资产编码=A.资产编" & _
                    "码 ORDER BY 变动日期 DESC) AS ID FROM (SELECT DISTINCT 资产编码 FROM 固定资产) AS A) AS D ON C.ID=D.ID WHERE C.备注<>'清理' AND C.会计期间<" & FrmMdi.当前期间.Text.Replace("年", ".").Replace("月", ""), FrmLogin.SystemCon)
                    Myreader = Cmd.ExecuteReader
                    Do While Myreader.Read
                        折旧额 = 0
                        ' Methods not listed leave 折旧额 at 0, yet a row is still inserted and
                        ' counted. 预计使用期数 is in months, except for 工作量法 where it is the total
                        ' expected workload. 平均年限法 spreads the remaining base evenly: 原值 12000, 累计
                        ' 2000, 残值 400, 40 periods left gives 9600/40 = 240.
                        ' A fully depreciated asset (nothing left of its life or workload) gets 0.
                        If Myreader("预计使用期数") - Myreader("已使用期间数") > 0 Then
                        Select Case Myreader("折旧方法")
                            '折旧方法:1-平均年限法(直线法),2-工作量法,3年数总和法,4双倍余额递减法
                            Case "平均年限法"
                                折旧额 = (Myreader("原值") - Myreader("累计折旧") - Myreader("预计净残值") - Myreader("减值准备")) / (Myreader("预计使用期数") - Myreader("已使用期间数"))
                                ' Writes the new total and one more used month onto the newest
                                ' card. The query rebuilds both figures from opening values, so
                                ' these columns are not read back here.
                                Cmd = New OleDb.OleDbCommand("UPDATE 固定资产 SET 累计折旧=" & 折旧额 + Myreader("累计折旧") & ",已使用期间数=" & Myreader("已使用期间数") + 1 & " WHERE ID=" & Myreader("ID").ToString, FrmLogin.SystemCon)
                                Cmd.ExecuteNonQuery()
                            ' Remaining base times this period's share of the remaining workload: 9600 ×
                            ' 50/(1000-200) = 600. No workload entered gives 0.
                            Case "工作量法"
                                折旧额 = (Myreader("原值") - Myreader("累计折旧") - Myreader("预计净残值") - Myreader("减值准备")) * (Myreader("本期工作量") / (Myreader("预计使用期数") - Myreader("已使用期间数")))
                                ' Used "periods" grow by this period's workload, keeping the
                                ' column in the same workload units as 预计使用期数.
                                Cmd = New OleDb.OleDbCommand("UPDATE 固定资产 SET 累计折旧=" & 折旧额 + Myreader("累计折旧") & ",已使用期间数=" & Myreader("已使用期间数") + Myreader("本期工作量") & " WHERE ID=" & Myreader("ID").ToString, FrmLogin.SystemCon)
                                Cmd.ExecuteNonQuery()
                            Case "年数总和法"
                                折旧额 = (Myreader("预计使用期数") / 12 - Int(Myreader("已使用期间数") / 12)) / (Myreader("预计使用期数") / 12 * (Myreader("预计使用期数") / 12 + 1) / 2) * (Myreader("原值") - Myreader("预计净残值") - Myreader("减值准备")) / 12
                                Cmd = New OleDb.OleDbCommand("UPDATE 固定资产 SET 累计折旧=" & 折旧额 + Myreader("累计折旧") & ",已使用期间数=" & Myreader("已使用期间数") + 1 & " WHERE ID=" & Myreader("ID").ToString, FrmLogin.SystemCon)
                                Cmd.ExecuteNonQuery()
                            Case "双倍余额递减法"
                                ' Double-declining at a yearly rate of 2/n until the last 24
                                ' months, then straight-line. For 60 months (rate 0.4) with 14
                                ' used and 原值-减值 10000: 10000×0.6^1×0.4/12 = 200. In the last two
                                ' years it takes 原值 alone after n-2 years, 10000×0.6^3 = 2160,
                                ' less 残值 400, over 24: about 73.33.
                                If (Myreader("预计使用期数") - Myreader("已使用期间数")) > 24 Then
                                    '24个月为两年
                                    折旧额 = (Myreader("原值") - Myreader("减值准备")) * (1 - 2 / (Myreader("预计使用期数") / 12)) ^ Int(Myreader("已使用期间数") / 12) * 2 / (Myreader("预计使用期数") / 12) / 12
                                Else
                                    折旧额 = ((Myreader("原值") * (1 - 2 / (Myreader("预计使用期数") / 12)) ^ (Myreader("预计使用期数") / 12 - 2)) - Myreader("预计净残值")) / 24
                                End If
                                Cmd = New OleDb.OleDbCommand("UPDATE 固定资产 SET 累计折旧=" & 折旧额 + Myreader("累计折旧") & ",已使用期间数=" & Myreader("已使用期间数") + 1 & " WHERE ID=" & Myreader("ID").ToString, FrmLogin.SystemCon)
                                Cmd.ExecuteNonQuery()
                        End Select
                        End If
                        ' One row per card read, including cards whose amount stayed 0; this row
                        ' is what the next period's query sums back into 累计折旧.
                        Cmd = New OleDb.OleDbCommand("INSERT INTO 固定资产折旧(会计期间,资产编码,本期折旧额) VALUES (?,?,?)", FrmLogin.SystemCon)
                        Cmd.Parameters.AddWithValue("@会计期间", FrmMdi.当前期间.Text.Replace("年", ".").Replace("月", ""))
                        Cmd.Parameters.AddWithValue("@资产编码", Myreader("资产编码").ToString)
                        Cmd.Parameters.AddWithValue("@本期折旧额", 折旧额.ToString)
                        Cmd.ExecuteNonQuery()
                        c = c + 1
                    Loop
                    Myreader.Close()
                    ' Gives the next voucher label for this 凭证字 in the period: "转-1" when none
                    ' exist, else the word, a dash and max 凭证号 + 1. OleDb binds ? by position, so
                    ' the three values are added in the order the markers appear.
                    Cmd = New OleDb.OleDbCommand("SELECT IIF(MAX(凭证号) IS NULL,?+'-1'," & _
                    "?+'-'+CSTR(MAX(凭证号)+1)) AS 凭证字号 FROM 记账凭证 WHERE 会计期间=" & _
                    FrmMdi.当前期间.Text.Replace("年", ".").Replace("月", "") & " AND 凭证字=?", FrmLogin.SystemCon)
                    Cmd.Parameters.AddWithValue("@凭证字1", 凭证字.Text)
                    Cmd.Parameters.AddWithValue("@凭证字2", 凭证字.Text)
                    Cmd.Parameters.AddWithValue("@凭证字3", 凭证字.Text)
                    凭证字号 = Cmd.ExecuteScalar
                    ' 顺序号 is the next number across all of 记账凭证, not per period; every line of the
                    ' new voucher shares it, and 自动凭证 stores it for later deletion.
                    Cmd = New OleDb.OleDbCommand("SELECT IIF(MAX(顺序号) IS NULL,1,MAX(顺序号)+1) FROM 记账凭证", FrmLogin.SystemCon)
                    顺序号 = Cmd.ExecuteScalar
                    ' Builds all lines of one voucher in a single insert: debit lines summing this
                    ' period's amounts per 折旧费用科目, then credit lines per 累计折旧科目, with the accounts
                    ' taken from each asset's newest card. The date is day 0 of the next month,
                    ' i.e. the current month's last day (month 2 gives the last day of February).
                    ' 凭证号 is worked out the same way as the label above.
                    Cmd = New OleDb.OleDbCommand("INSERT INTO 记账凭证(顺序号,系统模块,业务描述,会计期间,日期,凭证字,凭证号" & _
                    ",摘要,科目代码,借方金额,贷方金额,制单人)" & _
                    " SELECT " & 顺序号 & " AS 顺序号,'固定资产系统' AS 系统模块,'计提折旧' AS 业务描述,'" & FrmMdi.当前期间.Text.Replace("年", ".").Replace("月", "") & "' AS 会计期间,'" & _
                    DateSerial(CDate(FrmMdi.当前期间.Text).Year, CDate(FrmMdi.当前期间.Text).Month + 1, 0).ToShortDateString & _
                    "' AS 日期, ? AS 凭证字, (SELECT IIF(MAX(凭证号) IS NULL,1,MAX(凭证号)+1) FROM 记账凭证 WHERE " & _
                    "会计期间=" & FrmMdi.当前期间.Text.Replace("年", ".").Replace("月", "") & " AND 凭证字=?)" & _
                    " AS 凭证号, ? AS 摘要, 科目代码, 借方, 贷方, ? AS 制单人 " & _
                    "FROM (SELECT AA.折旧费用科目 AS 科目代码,SUM(BB.本期折旧额) AS 借方,0 AS 贷方" & _
                    " FROM (SELECT  C.资产编码 AS 资产编码,折旧费用科目 FROM 固定资产 AS C INNER JOIN" & _
                    " [SELECT (SELECT TOP 1 ID FROM 固定资产 AS B WHERE B.资产编码=A.资产编码 ORDER BY 变动日期 DESC) AS ID " & _
                    "FROM (SELECT DISTINCT 资产编码 FROM 固定资产) AS A]." & _
                    " AS D ON C.ID=D.ID) AS AA INNER JOIN 固定资产折旧 AS BB ON AA.资产编码=BB.资产编码" & _
                    " WHERE BB.会计期间=" & FrmMdi.当前期间.Text.Replace("年", ".").Replace("月", "") & _
                    " GROUP BY AA.折旧费用科目" & _
                    " UNION ALL" & _
                    " SELECT AA.累计折旧科目,0 AS 借方,SUM(BB.本期折旧额) AS 贷" & _
                    " FROM (SELECT  C.资产编码 AS 资产编码,累计折旧科目 FROM 固定资产 AS C INNER JOIN" & _
                    " [SELECT (SELECT TOP 1 ID FROM 固定资产 AS B WHERE B.资产编码=A.资产编码 ORDER BY 变动日期 DESC) AS ID " & _
                    "FROM (SELECT DISTINCT 资产编码 FROM 固定资产) AS A]." & _
                    " AS D ON C.ID=D.ID) AS AA INNER JOIN 固定资产折旧 AS BB ON AA.资产编码=BB.资产编码" & _
                    " WHERE BB.会计期间=" & FrmMdi.当前期间.Text.Replace("年", ".").Replace("月", "") & _
                    " GROUP BY AA.累计折旧科目)", FrmLogin.SystemCon)
                    ' The four markers in order: 凭证字 value, 凭证字 in the number subquery, 摘要, 制单人.
                    Cmd.Parameters.AddWithValue("@凭证字1", 凭证字.Text)
                    Cmd.Parameters.AddWithValue("@凭证字2", 凭证字.Text)
                    Cmd.Parameters.AddWithValue("@摘要", 凭证摘要.Text)
                    Cmd.Parameters.AddWithValue("@制单人", FrmMdi.操作员.Text)
                    Cmd.ExecuteNonQuery()
                    ' Links this voucher to the form and period so the redo path can find and
                    ' delete it.
                    Cmd = New OleDb.OleDbCommand("INSERT INTO 自动凭证(所属窗体,会计期间,顺序号) VALUES ('计提折旧',?,?)", FrmLogin.SystemCon)
                    Cmd.Parameters.AddWithValue("@会计期间", FrmMdi.当前期间.Text.Replace("年", ".").Replace("月", ""))
                    Cmd.Parameters.AddWithValue("@顺序号", 顺序号)
                    Cmd.ExecuteNonQuery()
                    ' Reports the card count and the voucher label from before the insert.
                    Me.MsgBox1.Text = "*共有" & c.ToString & "张卡片计提了折旧！" & vbCrLf & "*生成一张凭证字号为""" & 凭证字号 & """的转账凭证！"
                    MsgBox("计提折旧成功！", MsgBoxStyle.Information)
            End Select
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Steps back one panel. Panel1 has no case, since BtnPre is hidden there.
    ''' </summary>
    Private Sub BtnPre_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPre.Click
        Try
            Select Case True
                Case Panel2.Visible
                    Me.BtnNext.Text = "下一步"
                    Me.BtnPre.Visible = False
                    Me.Panel1.Visible = True
                    Me.Panel2.Visible = False
                    Me.Panel3.Visible = False
                Case Panel3.Visible
                    Me.BtnNext.Text = "下一步"
                    Me.BtnPre.Visible = True
                    Me.Panel1.Visible = False
                    Me.Panel2.Visible = True
                    Me.Panel3.Visible = False
            End Select
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Frm计提折旧_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Voucher words are listed in their 排序 order.
            Cmd = New OleDb.OleDbCommand("SELECT 项目名称 FROM 凭证字 ORDER BY 排序 ASC", FrmLogin.SystemCon)
            Myreader = Cmd.ExecuteReader
            While Myreader.Read
                Me.凭证字.Items.Add(Myreader("项目名称"))
            End While
            Myreader.Close()
            ' Depreciation is posted as a 转账凭证. If no item is exactly "转", FindStringExact returns -1 and nothing is selected.
            Me.凭证字.SelectedIndex = Me.凭证字.FindStringExact("转")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
