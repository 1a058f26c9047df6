Imports System.Data.OleDb

Partial Public Class Frm固定资产账表
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    ''' <summary>
    ''' Runs when the form is first shown and loads the report whose title is in Me.Text, so one
    ''' form serves every fixed-asset report. Most branches open a settings dialog and load only
    ''' when it closes with OK. On OK they build a fresh MyTable through the shared Adp adapter on
    ''' FrmLogin.SystemCon. Periods are read from the dialog as text of the form year年month月.
    ''' Removing 年 and 月 and putting a dot between the parts splices each period into the SQL as the
    ''' number year.month.
    ''' </summary>
    Private Sub Frm固定资产账表_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        ' Each case label has to match the title the caller set, character for character. A title
        ' that matches none of them loads nothing.
        Select Case Me.Text
            ' 卡片 is made visible only for this report. Frm过滤 gets the same title as this form, so
            ' both forms show which report is being filtered.
            Case "卡片查询"
                卡片.Visible = True
                Frm过滤.Text = Me.Text
                ' The dialog's FilterTable is filled from a select limited to ID 0. This gives it
                ' the column layout of the card table, which are the fields a filter can be set
                ' on.
                Frm过滤.FilterTable = New DataTable("过滤")
                Dim Adp过滤 As New OleDb.OleDbDataAdapter
                Adp过滤.SelectCommand = New System.Data.OleDb.OleDbCommand("SELECT 会计期间,备注,资产编码,资产名称,变动日期,资产类别,变动方式,经济用途,计量单位,数量,存放地点,原值,累计折旧,预计净残值,预计使用期数,已使用期间数,开始使用日期," & _
                                                                            "固定资产科目,累计折旧科目,折旧方法,工作量单位,减值准备,折旧费用科目,使用部门,使用状态,制单人,审核人 FROM [固定资产] WHERE ID=0", FrmLogin.SystemCon)
                Adp过滤.Fill(Frm过滤.FilterTable)
                ' Nothing is loaded unless the dialog returns OK. After Cancel the grid and tables
                ' stay as they were.
                If Frm过滤.ShowDialog = Windows.Forms.DialogResult.OK Then
                    MyTable = New DataTable("卡片查询")
                    ' Adp is a field of the class and is replaced on every load. Adp过滤 above is
                    ' local to this branch and is only used to fill the dialog's table.
                    Adp = New OleDb.OleDbDataAdapter
                    ' Every card row is read, with no WHERE clause, so an asset's whole history
                    ' appears. The fixed-asset, depreciation and expense subject codes and the
                    ' department code are swapped for full names through correlated subqueries on
                    ' 会计科目 and 部门. 净额 reuses the alias 净值 from earlier in the same select list.
                    ' For example, 原值 100, 累计折旧 30 and 减值准备 5 give 净值 70 and 净额 65.
                    Adp.SelectCommand = New System.Data.OleDb.OleDbCommand("SELECT ID,会计期间,备注,资产编码,资产名称,变动日期,资产类别,变动方式,经济用途,计量单位,数量,存放地点,原值,累计折旧,预计净残值,预计使用期数,已使用期间数,开始使用日期," & _
                                                                            "(SELECT 科目全称 FROM 会计科目 WHERE 科目代码=固定资产科目) AS 固定资产科目,(SELECT 科目全称 FROM 会计科目 WHERE 科目代码=累计折旧科目) AS 累计折旧科目,折旧方法,工作量单位," & _
                                                                            "减值准备,(SELECT 科目全称 FROM 会计科目 WHERE 科目代码=折旧费用科目) AS 折旧费用科目,(原值-累计折旧) AS 净值,(净值-减值准备) AS 净额," & _
                                                                            "(SELECT 项目全称 FROM 部门 WHERE 项目代码=使用部门) AS 使用部门,使用状态,制单人,审核人 FROM [固定资产]", FrmLogin.SystemCon)
                    Adp.Fill(MyTable)
                    ' Here the loaded cards go to Dv1. The report branches below copy their table
                    ' into FilterTable instead.
                    Dv1.Table = MyTable
                    ' AddFlex takes no arguments, so every branch sets MyTable and then Dv1 or
                    ' FilterTable before calling it.
                    Call AddFlex()
                End If
            Case "工作总量查询"
                MyTable = New DataTable("工作总量查询")
                Adp = New OleDb.OleDbDataAdapter
                ' This report has no dialog and gives one row per 工作量 record, ordered by period
                ' and then asset code. The name and work unit come from the asset's card with the
                ' latest 变动日期. A renamed asset therefore shows its newest name on the rows of
                ' earlier periods too.
                Adp.SelectCommand = New System.Data.OleDb.OleDbCommand("SELECT 工作量.会计期间 AS 会计期间,工作量.资产编码 AS 资产编码,(SELECT TOP 1 资产名称 FROM 固定资产 WHERE 固定资产.资产编码=工作量.资产编码 ORDER BY 变动日期 DESC) AS 资产名称,工作量.本期工作量 AS 本期工作量,(SELECT TOP 1 工作量单位 FROM 固定资产 WHERE 固定资产.资产编码=工作量.资产编码 ORDER BY 变动日期 DESC) AS 单位 FROM 工作量 ORDER BY 工作量.会计期间,工作量.资产编码", FrmLogin.SystemCon)
                Adp.Fill(MyTable)
                ' DataTable.Copy copies both schema and rows. Later changes to MyTable therefore
                ' do not reach FilterTable.
                FilterTable = MyTable.Copy
                Call AddFlex()
            ' This branch uses Frm过滤 the same way 卡片查询 does. The layout select offers the same
            ' fields the list shows: 入账日期 as an alias of 变动日期, the computed 净值 and 净额, and 本期折旧额
            ' and 本年折旧额 as constant 0 columns.
            Case "固定资产清单"
                Frm过滤.Text = Me.Text
                Frm过滤.FilterTable = New DataTable("过滤")
                Dim Adp过滤 As New OleDb.OleDbDataAdapter
                Adp过滤.SelectCommand = New System.Data.OleDb.OleDbCommand("SELECT 资产编码,资产名称,变动日期 AS 入账日期,资产类别,变动方式,经济用途,计量单位,数量,存放地点,原值,累计折旧,预计净残值," & _
                                                                            "(原值-累计折旧) AS 净值,(净值-减值准备) AS 净额,预计使用期数,已使用期间数,开始使用日期,减值准备,使用部门,使用状态,0 AS 本期折旧额,0 AS 本年折旧额  " & _
                                                                            "FROM [固定资产] WHERE ID=0", FrmLogin.SystemCon)
                Adp过滤.Fill(Frm过滤.FilterTable)
                Frm过滤.Text = Me.Text
                If Frm过滤.ShowDialog = Windows.Forms.DialogResult.OK Then
                    ' T holds each asset's latest card. A gives the distinct codes, D picks the
                    ' top ID per code by descending 变动日期, and C is joined back to D on ID. An
                    ' asset whose latest card is marked 清理 drops out of the list. 入账日期 is taken
                    ' from the asset's earliest card rather than from T.
                    MyTable = New DataTable("固定资产清单")
                    Adp = New OleDb.OleDbDataAdapter
                    ' 本期折旧额 is the 固定资产折旧 row at FrmMdi's current period. 本年折旧额 sums the rows
                    ' whose INT(会计期间) equals that period's year, because INT drops the month part
                    ' of year.month and keeps the year alone.
                    Adp.SelectCommand = New System.Data.OleDb.OleDbCommand("SELECT T.ID AS ID,资产编码,资产名称,资产类别,计量单位,变动方式,(SELECT TOP 1 E.变动日期 FROM 固定资产 AS E WHERE E.资产编码=T.资产编码 ORDER BY E.变动日期) AS 入账日期,开始使用日期,使用状态," & _
                                                                           "(SELECT 项目全称 FROM 部门 WHERE 项目代码=使用部门) AS 使用部门,经济用途,折旧方法,数量,存放地点,原值,累计折旧,预计净残值,减值准备,(原值-累计折旧) AS 净值,(净值-减值准备) AS 净额," & _
                                                                           "(SELECT 本期折旧额 FROM 固定资产折旧 WHERE 固定资产折旧.资产编码=T.资产编码 AND 固定资产折旧.会计期间=" & FrmMdi.当前期间.Text.Replace("年", ".").Replace("月", "") & ") AS 本期折旧额," & _
                                                                           "(SELECT SUM(本期折旧额) FROM 固定资产折旧 WHERE 固定资产折旧.资产编码=T.资产编码 AND INT(固定资产折旧.会计期间)=" & CDate(FrmMdi.当前期间.Text).Year.ToString & ") AS 本年折旧额,预计使用期数,已使用期间数 " & _
                                                                           "FROM (SELECT C.* FROM 固定资产 AS C INNER JOIN (SELECT (SELECT TOP 1 ID FROM 固定资产 AS B WHERE B.资产编码=A.资产编码 ORDER BY 变动日期 DESC) AS ID FROM (SELECT DISTINCT 资产编码 FROM 固定资产) AS A) AS D ON C.ID=D.ID) AS T WHERE T.备注<>'清理'",
                                                                               FrmLogin.SystemCon)
                    Adp.Fill(MyTable)
                    Dv1.Table = MyTable
                    Call AddFlex()
                End If
            ' Frm固定资产变动情况表 is also the dialog for the 折旧明细表, 折旧汇总表, 数量统计表 and 构成分析表 branches. Its
            ' Text is set before each ShowDialog so it carries the report's name.
            Case "固定资产变动情况表"
                Frm固定资产变动情况表.Text = "固定资产变动情况表"
                If Frm固定资产变动情况表.ShowDialog = Windows.Forms.DialogResult.OK Then
                    ' C1FlexGrid1 gets one fixed header row before this report is built. The 折旧汇总表
                    ' branch sets two.
                    C1FlexGrid1.Rows.Fixed = 1
                    MyTable = New DataTable("固定资产变动情况表")
                    ' The chosen 汇总项目 is a column name spliced into the select and ORDER clauses.
                    ' When it is 使用部门, only the select list maps the code to the department's full
                    ' name; ordering stays on the code. Debits and credits come from comparing the
                    ' closing and opening balances. 原值 going from 100 to 120 gives 原值借方 20 and
                    ' 原值贷方 0. For 累计折旧 and 减值准备 a rise is a credit, so 累计折旧 going from 30 to 45
                    ' gives 累计折旧贷方 15. An asset with no AA opens at 0 in every column.
                    Adp = New OleDb.OleDbDataAdapter
                    ' BB is each asset's card at the end of the period (assets cleared before the period left
                    ' out) and AA its card before the period, so assets added in the period have no AA. Each
                    ' card's 累计折旧 is its opening figure plus the depreciation of the periods after it.
                    Adp.SelectCommand = New System.Data.OleDb.OleDbCommand("SELECT " & Frm固定资产变动情况表.汇总项目.Text.Replace("使用部门", "(SELECT 项目全称 FROM 部门 WHERE 项目代码=BB." + Frm固定资产变动情况表.汇总项目.Text + ")") & " AS 汇总项目, BB.资产编码 AS 资产编码, BB.资产名称 AS 资产名称," & _
                                                                            " IIF(AA.原值 IS NULL,0,AA.原值) AS 原值期初余额, BB.原值 AS 原值期末余额, IIF(原值期末余额>原值期初余额,原值期末余额-原值期初余额,0) AS 原值借方, IIF(原值期末余额<原值期初余额,原值期初余额-原值期末余额,0) AS 原值贷方," & _
                                                                            " IIF(AA.累计折旧 IS NULL,0,AA.累计折旧) AS 累计折旧期初余额, BB.累计折旧 AS 累计折旧期末余额, IIF(累计折旧期末余额<累计折旧期初余额,累计折旧期初余额-累计折旧期末余额,0) AS 累计折旧借方, IIF(累计折旧期末余额>累计折旧期初余额,累计折旧期末余额-累计折旧期初余额,0) AS 累计折旧贷方," & _
                                                                            " (原值期初余额-累计折旧期初余额) AS 期初净值, (原值期末余额-累计折旧期末余额) AS 期末净值," & _
                                                                            " IIF(AA.减值准备 IS NULL,0,AA.减值准备) AS 减值准备期初余额, BB.减值准备 AS 减值准备期末余额, IIF(减值准备期末余额<减值准备期初余额,减值准备期初余额-减值准备期末余额,0) AS 减值准备借方, IIF(减值准备期末余额>减值准备期初余额,减值准备期末余额-减值准备期初余额,0) AS 减值准备贷方," & _
                                                                            " (期初净值-减值准备期初余额) AS 期初净额, (期末净值-减值准备期末余额) AS 期末净额" & _
                                                                            " FROM (SELECT " & Frm固定资产变动情况表.汇总项目.Text & ",资产编码,资产名称, 原值, (SELECT SUM(Z2.本期折旧额) FROM 固定资产折旧 AS Z2 WHERE Z2.资产编码=G.资产编码 AND Z2.会计期间>G.会计期间 AND Z2.会计期间<=" & _
                                                                            Frm固定资产变动情况表.期间.Text.Replace("年", ".").Replace("月", "") & ") AS 折旧2, IIF(折旧2 IS NULL,0,折旧2)+G.期初累计折旧 AS 累计折旧, 减值准备" & _
                                                                            " FROM 固定资产 AS G INNER JOIN (SELECT (SELECT TOP 1 ID FROM 固定资产 AS F WHERE F.资产编码=E.资产编码 AND F.会计期间<=" & _
                                                                            Frm固定资产变动情况表.期间.Text.Replace("年", ".").Replace("月", "") & " ORDER BY 变动日期 DESC) AS ID FROM (SELECT DISTINCT 资产编码 FROM 固定资产) AS E) AS H ON G.ID=H.ID" & _
                                                                            " WHERE NOT (G.备注='清理' AND G.会计期间<" & Frm固定资产变动情况表.期间.Text.Replace("年", ".").Replace("月", "") & ")) AS BB" & _
                                                                            " LEFT JOIN (SELECT 资产编码,原值, (SELECT SUM(Z1.本期折旧额) FROM 固定资产折旧 AS Z1 WHERE Z1.资产编码=C.资产编码 AND Z1.会计期间>C.会计期间 AND Z1.会计期间<" & _
                                                                            Frm固定资产变动情况表.期间.Text.Replace("年", ".").Replace("月", "") & ") AS 折旧1, IIF(折旧1 IS NULL,0,折旧1)+C.期初累计折旧 AS 累计折旧, 减值准备" & _
                                                                            " FROM 固定资产 AS C INNER JOIN (SELECT (SELECT TOP 1 ID FROM 固定资产 AS B WHERE B.资产编码=A.资产编码 AND B.会计期间<" & _
                                                                            Frm固定资产变动情况表.期间.Text.Replace("年", ".").Replace("月", "") & " ORDER BY 变动日期 DESC) AS ID FROM (SELECT DISTINCT 资产编码 FROM 固定资产) AS A) AS D ON C.ID=D.ID) AS AA" & _
                                                                            " ON AA.资产编码=BB.资产编码 ORDER BY BB." + Frm固定资产变动情况表.汇总项目.Text,
                                                                            FrmLogin.SystemCon)
                    Adp.Fill(MyTable)
                    FilterTable = MyTable.Copy
                    Call AddFlex()
                End If
            ' The period comes from Frm固定资产增减表, which 固定资产到期提示表 also uses. Its first four
            ' characters are taken as the year, and year.01 is used as the first period of that
            ' year.
            Case "固定资产增减表"
                Frm固定资产增减表.Text = "固定资产增减表"
                If Frm固定资产增减表.ShowDialog = Windows.Forms.DialogResult.OK Then
                    ' The sections are told apart by 项目一, whose text starts with its own number,
                    ' so ORDER BY 项目一, ID lists them from 1 to 9. The 合计 rows of sections 2 and 3
                    ' carry ID 99, which puts them after 变动方式 items with smaller IDs. SELECT TOP 1
                    ' over 变动方式 or 账套设置 yields one row for a total or a 0 row, provided that table
                    ' holds any row.
                    MyTable = New DataTable("固定资产增减表")
                    ' A change is the absolute difference between a card's 原值 and the 原值 of the
                    ' same asset's previous card by ID. A card at 100 after one at 80 gives 20,
                    ' and a first card counts its whole 原值. Items are matched to 变动方式 by name, and
                    ' 上级代码 01 or 02 decides the increase or decrease section. Row 6 adds to each
                    ' held card's 期初累计折旧 the depreciation after that card's own period, up to the
                    ' chosen period.
                    Adp = New OleDb.OleDbDataAdapter
                    ' 1 the cards before the year, 2/3 the change of 原值 each card of the year made against the
                    ' asset's card before it (a 清理 card takes the whole 原值 away), 4/6/8 the figures of the
                    ' cards held at the end of the period; 5, 7 and 9 are worked out in AddFlex.
                    Adp.SelectCommand = New System.Data.OleDb.OleDbCommand("SELECT 0 AS ID,'1、固定资产年初原值' AS 项目一, '1、固定资产年初原值' AS 项目二, IIF(SUM(原值) IS NULL,0,SUM(原值)) AS 金额 FROM 固定资产 AS C INNER JOIN [SELECT " & _
                                                                            "(SELECT TOP 1 ID FROM 固定资产 AS B WHERE B.资产编码=A.资产编码 AND B.会计期间<" & Frm固定资产增减表.期间.Text.Substring(0, 4) & ".01 ORDER BY 变动日期 DESC) AS ID FROM (SELECT DISTINCT 资产编码 FROM 固定资产) AS A]. AS D ON C.ID=D.ID " & _
                                                                            "UNION ALL SELECT ID,IIF(上级代码='01','2、固定资产原值增加数','3、固定资产原值减少数') AS 项目一,项目名称,(SELECT IIF(SUM(W.变化) IS NULL,0,SUM(W.变化)) FROM [SELECT C.变动方式 AS 方式," & _
                                                                            "(SELECT TOP 1 P.原值 FROM 固定资产 AS P WHERE P.资产编码=C.资产编码 AND P.ID<C.ID ORDER BY P.ID DESC) AS 前原值,ABS(C.原值-IIF(前原值 IS NULL,0,前原值)) AS 变化 FROM 固定资产 AS C WHERE C.会计期间>=" & Frm固定资产增减表.期间.Text.Substring(0, 4) & ".01 AND C.会计期间<=" & Frm固定资产增减表.期间.Text.Replace("年", ".").Replace("月", "") & "]. AS W " & _
                                                                            "WHERE W.方式=变动方式.项目名称) AS 金额 FROM 变动方式 WHERE 上级代码 IN ('01','02') " & _
                                                                            "UNION ALL SELECT TOP 1 99 AS ID,'2、固定资产原值增加数' AS 项目一,'合计' AS 项目名称,(SELECT IIF(SUM(W.变化) IS NULL,0,SUM(W.变化)) FROM [SELECT C.变动方式 AS 方式," & _
                                                                            "(SELECT TOP 1 P.原值 FROM 固定资产 AS P WHERE P.资产编码=C.资产编码 AND P.ID<C.ID ORDER BY P.ID DESC) AS 前原值,ABS(C.原值-IIF(前原值 IS NULL,0,前原值)) AS 变化 FROM 固定资产 AS C WHERE C.会计期间>=" & Frm固定资产增减表.期间.Text.Substring(0, 4) & ".01 AND C.会计期间<=" & Frm固定资产增减表.期间.Text.Replace("年", ".").Replace("月", "") & "]. AS W " & _
                                                                            "WHERE W.方式 IN (SELECT 项目名称 FROM 变动方式 WHERE 上级代码='01')) AS 金额 FROM 变动方式 " & _
                                                                            "UNION ALL SELECT TOP 1 99 AS ID,'3、固定资产原值减少数' AS 项目一,'合计' AS 项目名称,(SELECT IIF(SUM(W.变化) IS NULL,0,SUM(W.变化)) FROM [SELECT C.变动方式 AS 方式," & _
                                                                            "(SELECT TOP 1 P.原值 FROM 固定资产 AS P WHERE P.资产编码=C.资产编码 AND P.ID<C.ID ORDER BY P.ID DESC) AS 前原值,ABS(C.原值-IIF(前原值 IS NULL,0,前原值)) AS 变化 FROM 固定资产 AS C WHERE C.会计期间>=" & Frm固定资产增减表.期间.Text.Substring(0, 4) & ".01 AND C.会计期间<=" & Frm固定资产增减表.期间.Text.Replace("年", ".").Replace("月", "") & "]. AS W " & _
                                                                            "WHERE W.方式 IN (SELECT 项目名称 FROM 变动方式 WHERE 上级代码='02')) AS 金额 FROM 变动方式 " & _
                                                                            "UNION ALL SELECT 0 AS ID,'4、本年累计折旧总额' AS 项目一, '4、本年累计折旧总额' AS 项目二, IIF(SUM(本期折旧额) IS NULL,0,SUM(本期折旧额)) AS 金额 FROM 固定资产折旧 WHERE 会计期间>=" & Frm固定资产增减表.期间.Text.Substring(0, 4) & ".01 AND 会计期间<=" & Frm固定资产增减表.期间.Text.Replace("年", ".").Replace("月", "") & " " & _
                                                                            "UNION ALL SELECT TOP 1 0 AS ID,'5、固定资产原值期末数' AS 项目一, '5、固定资产原值期末数' AS 项目二, 0 AS 金额 FROM 账套设置 " & _
                                                                            "UNION ALL SELECT 0 AS ID,'6、累计折旧总额' AS 项目一, '6、累计折旧总额' AS 项目二, IIF(SUM(C.期初累计折旧+IIF(C.折旧 IS NULL,0,C.折旧)) IS NULL,0,SUM(C.期初累计折旧+IIF(C.折旧 IS NULL,0,C.折旧))) AS 金额 " & _
                                                                            "FROM [SELECT X.*,(SELECT SUM(Z.本期折旧额) FROM 固定资产折旧 AS Z WHERE Z.资产编码=X.资产编码 AND Z.会计期间>X.会计期间 AND Z.会计期间<=" & Frm固定资产增减表.期间.Text.Replace("年", ".").Replace("月", "") & ") AS 折旧 FROM 固定资产 AS X]. AS C INNER JOIN [SELECT " & _
                                                                            "(SELECT TOP 1 ID FROM 固定资产 AS B WHERE B.资产编码=A.资产编码 AND B.会计期间<=" & Frm固定资产增减表.期间.Text.Replace("年", ".").Replace("月", "") & " ORDER BY 变动日期 DESC) AS ID FROM (SELECT DISTINCT 资产编码 FROM 固定资产) AS A]. AS D ON C.ID=D.ID WHERE C.备注<>'清理' " & _
                                                                            "UNION ALL SELECT TOP 1 0 AS ID,'7、固定资产净值' AS 项目一,'7、固定资产净值' AS 项目二, 0 AS 金额 FROM 账套设置 " & _
                                                                            "UNION ALL SELECT 0 AS ID,'8、减值准备总额' AS 项目一, '8、减值准备总额' AS 项目二, IIF(SUM(减值准备) IS NULL,0,SUM(减值准备)) AS 金额 FROM 固定资产 AS C INNER JOIN [SELECT " & _
                                                                            "(SELECT TOP 1 ID FROM 固定资产 AS B WHERE B.资产编码=A.资产编码 AND B.会计期间<=" & Frm固定资产增减表.期间.Text.Replace("年", ".").Replace("月", "") & " ORDER BY 变动日期 DESC) AS ID FROM (SELECT DISTINCT 资产编码 FROM 固定资产) AS A]. AS D ON C.ID=D.ID WHERE C.备注<>'清理' " & _
                                                                            "UNION ALL SELECT TOP 1 0 AS ID,'9、固定资产净额' AS 项目一, '9、固定资产净额' AS 项目二, 0 AS 金额 FROM 账套设置 " & _
                                                                            "ORDER BY 项目一, ID",
                                                                            FrmLogin.SystemCon)
                    Adp.Fill(MyTable)
                    FilterTable = MyTable.Copy
                    Call AddFlex()
                End If
            Case "折旧费用分配表"
                ' Frm固定资产_折旧费用分配表 is also the dialog for 固定资产处理情况表, which reads the same 起始期间,
                ' 截止期间 and 汇总项目 fields.
                Frm固定资产_折旧费用分配表.Text = "折旧费用分配表"
                If Frm固定资产_折旧费用分配表.ShowDialog = Windows.Forms.DialogResult.OK Then
                    MyTable = New DataTable("折旧费用分配表")
                    Adp = New OleDb.OleDbDataAdapter
                    ' Sums 本期折旧额 from the start period to the end period, both ends included by
                    ' BETWEEN, per 汇总项目 and 折旧费用科目. The grouping value and the expense subject
                    ' come from each asset's latest card overall, with no period bound.
                    ' Depreciation booked while an asset sat in another department is therefore
                    ' grouped under its current one.
                    Adp.SelectCommand = New System.Data.OleDb.OleDbCommand("SELECT " & Frm固定资产_折旧费用分配表.汇总项目.Text.Replace("使用部门", "(SELECT 项目全称 FROM 部门 WHERE 项目代码=AA." + Frm固定资产_折旧费用分配表.汇总项目.Text + ")") & " AS 汇总项目,折旧费用科目 AS 费用科目代码," & _
                                                                            "(SELECT 科目全称 FROM 会计科目 WHERE 科目代码=折旧费用科目) AS 费用科目名称,SUM(本期折旧额) AS 金额 " & _
                                                                            "FROM 固定资产折旧 " & _
                                                                            "INNER JOIN (SELECT " & Frm固定资产_折旧费用分配表.汇总项目.Text & ",折旧费用科目,资产编码 " & _
                                                                            "FROM 固定资产 AS C INNER JOIN (SELECT (SELECT TOP 1 ID FROM 固定资产 AS B WHERE B.资产编码=A.资产编码 ORDER BY 变动日期 DESC) AS ID " & _
                                                                            "FROM (SELECT DISTINCT 资产编码 FROM 固定资产) AS A) AS D ON C.ID=D.ID) AS AA ON 固定资产折旧.资产编码=AA.资产编码 " & _
                                                                            "WHERE 固定资产折旧.会计期间 BETWEEN " & Frm固定资产_折旧费用分配表.起始期间.Text.Replace("年", ".").Replace("月", "") & " AND " & Frm固定资产_折旧费用分配表.截止期间.Text.Replace("年", ".").Replace("月", "") & _
                                                                            " GROUP BY AA." + Frm固定资产_折旧费用分配表.汇总项目.Text + ",折旧费用科目",
                                                                            FrmLogin.SystemCon)
                    Adp.Fill(MyTable)
                    FilterTable = MyTable.Copy
                    Call AddFlex()
                End If
            ' Frm固定资产明细账 also serves 变动历史记录表. That branch additionally shows the dialog's
            ' CheckBox1.
            Case "固定资产明细账"
                Frm固定资产明细账.Text = "固定资产明细账"
                If Frm固定资产明细账.ShowDialog = Windows.Forms.DialogResult.OK Then
                    ' The opening 原值余额 is the summed 期初余额 of the fixed-asset subjects in 会计科目,
                    ' plus debit minus credit of fixed-asset-module vouchers on them before the
                    ' start period. 累计折旧 and 减值准备 take credit minus debit instead. Any missing
                    ' part counts as 0. For example, 期初余额 500 with earlier debits of 120 and
                    ' credits of 20 gives 原值余额 600.
                    MyTable = New DataTable("固定资产明细账")
                    ' Each voucher line fills only the debit and credit pair of the subject it is
                    ' booked to (原值, 累计折旧 or 减值准备) and puts 0 in every balance column. Asset code,
                    ' name and 数量 come from the card whose ID equals the voucher's 序号ID.
                    Adp = New OleDb.OleDbDataAdapter
                    ' N separates four kinds of row: 0 is the single 期初余额 row, 1 is voucher lines,
                    ' and 2 and 3 are a 本期合计 and a 本年累计 row for each period that has any 记账凭证 in
                    ' range. ORDER BY 日期, N, 凭证字号 puts the opening row first, because its 日期 is
                    ' NULL and Jet sorts nulls first. Each period's two total rows come after its
                    ' vouchers.
                    Adp.SelectCommand = New System.Data.OleDb.OleDbCommand("SELECT 0 AS N,NULL AS 日期, NULL AS 凭证字号, '期初余额' AS 摘要, NULL AS 资产编码, NULL AS 资产名称," & _
                     " NULL AS 原值借方, NULL AS 原值贷方, IIF(A.科目原值 IS NULL,0,科目原值)+IIF(A.原值 IS NULL,0,原值) AS 原值余额, NULL AS 累计折旧借方, NULL AS 累计折旧贷方," & _
                     " IIF(B.科目累计折旧 IS NULL,0,科目累计折旧)+IIF(B.累计折旧 IS NULL,0,累计折旧) AS 累计折旧余额, (原值余额-累计折旧余额) AS 净值, NULL AS 减值准备借方," & _
                     " NULL AS 减值准备贷方, IIF(C.科目减值准备 IS NULL,0,科目减值准备)+IIF(C.减值准备 IS NULL,0,减值准备) AS 减值准备余额,(净值-减值准备余额) AS 净额,NULL AS 数量" & _
                     " FROM [SELECT SUM(期初余额) AS 科目原值,(SELECT SUM(借方金额)-SUM(贷方金额) FROM 记账凭证 WHERE 会计期间<" & Frm固定资产明细账.起始期间.Text.Replace("年", ".").Replace("月", "") & " AND 系统模块='固定资产系统' AND 记账凭证.科目代码 IN (SELECT DISTINCT 固定资产科目 FROM 固定资产)) AS 原值" & _
                     " FROM 会计科目 WHERE 科目代码 IN (SELECT DISTINCT 固定资产科目 FROM 固定资产)]. AS A, [SELECT SUM(期初余额) AS 科目累计折旧,(SELECT SUM(贷方金额)-SUM(借方金额) FROM 记账凭证 WHERE 会计期间<" & _
                     Frm固定资产明细账.起始期间.Text.Replace("年", ".").Replace("月", "") & " AND 系统模块='固定资产系统' AND 记账凭证.科目代码 IN (SELECT DISTINCT 累计折旧科目 FROM 固定资产)) AS 累计折旧 FROM 会计科目 WHERE 科目代码 IN (SELECT DISTINCT 累计折旧科目 FROM 固定资产)]. AS B, " & _
                     "[SELECT SUM(期初余额) AS 科目减值准备,(SELECT SUM(贷方金额)-SUM(借方金额) FROM 记账凭证 WHERE 会计期间<" & Frm固定资产明细账.起始期间.Text.Replace("年", ".").Replace("月", "") & " AND 系统模块='固定资产系统' AND 记账凭证.科目代码 IN (SELECT 固定资产减值准备科目 FROM 账套设置)) AS 减值准备" & _
                     " FROM 会计科目 WHERE 科目代码 IN (SELECT 固定资产减值准备科目 FROM 账套设置)]. AS C " & _
                     "UNION ALL " & _
                     "(SELECT 1 AS N,日期, (凭证字+' - '+ CSTR(凭证号)) AS 凭证字号, 摘要, (SELECT 资产编码 FROM 固定资产 WHERE ID=序号ID) AS 资产编码, (SELECT 资产名称 FROM 固定资产 WHERE ID=序号ID) AS 资产名称, 借方金额 AS 原值借方, 贷方金额 AS 原值贷方, 0 AS 原值余额, 0 AS 累计折旧借方, 0 AS 累计折旧贷方, 0 AS 累计折旧余额, 0 AS 净值, 0 AS 减值准备借方, 0 AS 减值准备贷方, 0 AS 减值准备余额,0 AS 净额,(SELECT 数量 FROM 固定资产 WHERE ID=序号ID) AS 数量" & _
                     " FROM 记账凭证 WHERE 会计期间 BETWEEN " & Frm固定资产明细账.起始期间.Text.Replace("年", ".").Replace("月", "") & " AND " & Frm固定资产明细账.截止期间.Text.Replace("年", ".").Replace("月", "") & " AND " & _
                     "系统模块='固定资产系统' AND 科目代码 IN (SELECT DISTINCT 固定资产科目 FROM 固定资产) " & _
                     "UNION ALL " & _
                     "SELECT 1 AS N,日期, (凭证字+' - '+ CSTR(凭证号)) AS 凭证字号, 摘要, (SELECT 资产编码 FROM 固定资产 WHERE ID=序号ID) AS 资产编码, (SELECT 资产名称 FROM 固定资产 WHERE ID=序号ID) AS 资产名称, 0 AS 原值借方, 0 AS 原值贷方, 0 AS 原值余额, 借方金额 AS 累计折旧借方, 贷方金额 AS 累计折旧贷方, 0 AS 累计折旧余额, 0 AS 净值, 0 AS 减值准备借方, 0 AS 减值准备贷方, 0 AS 减值准备余额,0 AS 净额, " & _
                     "(SELECT 数量 FROM 固定资产 WHERE ID=序号ID) AS 数量 FROM 记账凭证 WHERE 会计期间 BETWEEN " & Frm固定资产明细账.起始期间.Text.Replace("年", ".").Replace("月", "") & " AND " & Frm固定资产明细账.截止期间.Text.Replace("年", ".").Replace("月", "") & " AND " & _
                     "系统模块='固定资产系统' AND 科目代码 IN (SELECT DISTINCT 累计折旧科目 FROM 固定资产) " & _
                     "UNION ALL " & _
                     "SELECT 1 AS N,日期, (凭证字+' - '+ CSTR(凭证号)) AS 凭证字号, 摘要, (SELECT 资产编码 FROM 固定资产 WHERE ID=序号ID) AS 资产编码, (SELECT 资产名称 FROM 固定资产 WHERE ID=序号ID) AS 资产名称, 0 AS 原值借方, 0 AS 原值贷方, 0 AS 原值余额, 0 AS 累计折旧借方, 0 AS 累计折旧贷方, 0 AS 累计折旧余额, 0 AS 净值, 借方金额 AS 减值准备借方, 贷方金额 AS 减值准备贷方, 0 AS 减值准备余额,0 AS 净额," & _
                     "(SELECT 数量 FROM 固定资产 WHERE ID=序号ID) AS 数量 FROM 记账凭证 WHERE 会计期间 BETWEEN " & Frm固定资产明细账.起始期间.Text.Replace("年", ".").Replace("月", "") & " AND " & Frm固定资产明细账.截止期间.Text.Replace("年", ".").Replace("月", "") & " AND " & _
                     "系统模块='固定资产系统' AND 科目代码 IN (SELECT 固定资产减值准备科目 FROM 账套设置) " & _
                     "UNION ALL SELECT 2 AS N,DateSerial(YEAR(LEFT(会计期间,4)+'-'+RIGHT(STR(会计期间)+string(7-len(会计期间),'0'),2)+'-01'),MONTH(LEFT(会计期间,4)+'-'+RIGHT(STR(会计期间)+string(7-len(会计期间),'0'),2)+'-01')+1,1-1) AS 日期, NULL AS 凭证字号, '本期合计' AS 摘要, NULL AS 资产编码, NULL AS 资产名称, 0 AS 原值借方, 0 AS 原值贷方, 0 AS 原值余额, 0 AS 累计折旧借方, 0 AS 累计折旧贷方, 0 AS 累计折旧余额, 0 AS 净值, 0 AS 减值准备借方, 0 AS 减值准备贷方, 0 AS 减值准备余额,0 AS 净额,0 AS 数量" & _
                     " FROM (SELECT DISTINCT 会计期间 FROM 记账凭证 WHERE 会计期间 BETWEEN " & Frm固定资产明细账.起始期间.Text.Replace("年", ".").Replace("月", "") & " AND " & Frm固定资产明细账.截止期间.Text.Replace("年", ".").Replace("月", "") & ")" & _
                     " UNION ALL SELECT 3 AS N,DateSerial(YEAR(LEFT(会计期间,4)+'-'+RIGHT(STR(会计期间)+string(7-len(会计期间),'0'),2)+'-01'),MONTH(LEFT(会计期间,4)+'-'+RIGHT(STR(会计期间)+string(7-len(会计期间),'0'),2)+'-01')+1,1-1) AS 日期, NULL AS 凭证字号, '本年累计' AS 摘要, NULL AS 资产编码, NULL AS 资产名称, 0 AS 原值借方, 0 AS 原值贷方, 0 AS 原值余额, 0 AS 累计折旧借方, 0 AS 累计折旧贷方, 0 AS 累计折旧余额, 0 AS 净值, 0 AS 减值准备借方, 0 AS 减值准备贷方, 0 AS 减值准备余额,0 AS 净额,0 AS 数量" & _
                     " FROM (SELECT DISTINCT 会计期间 FROM 记账凭证 WHERE 会计期间 BETWEEN " & Frm固定资产明细账.起始期间.Text.Replace("年", ".").Replace("月", "") & " AND " & Frm固定资产明细账.截止期间.Text.Replace("年", ".").Replace("月", "") & "))" & _
                     " ORDER BY 日期,N,凭证字号",
                     FrmLogin.SystemCon)
                    ' The total rows date themselves by turning 会计期间 into a year-month-01 text.
                    ' DateSerial(year, month+1, 0) then gives day 0 of the next month, which rolls
                    ' back to the last day of that period's month. Month 12 becomes
                    ' DateSerial(year, 13, 0), which is 31 December of the same year.
                    Adp.Fill(MyTable)
                    FilterTable = MyTable.Copy
                    Call AddFlex()
                End If
            Case "固定资产折旧明细表"
                Frm固定资产变动情况表.Text = "固定资产折旧明细表"
                If Frm固定资产变动情况表.ShowDialog = Windows.Forms.DialogResult.OK Then
                    C1FlexGrid1.Rows.Fixed = 1
                    MyTable = New DataTable("固定资产折旧明细表")
                    ' Besides the columns of 变动情况表, 使用寿命 is the card's 预计使用期数. 已使用寿命 is the card's
                    ' 期初已使用期间数 plus the number of depreciation rows after its period, up to the
                    ' chosen period; for example, 10 plus 3 later rows gives 13. 月折旧率 is 1/使用寿命,
                    ' so 60 periods give 1/60, and it is 0 when 使用寿命 is 0, which keeps the
                    ' division from running on zero.
                    Adp = New OleDb.OleDbDataAdapter
                    ' As 固定资产变动情况表: BB the card at the end of the period, AA the one before it.
                    Adp.SelectCommand = New System.Data.OleDb.OleDbCommand("SELECT 0 AS N," & Frm固定资产变动情况表.汇总项目.Text.Replace("使用部门", "(SELECT 项目全称 FROM 部门 WHERE 项目代码=BB." + Frm固定资产变动情况表.汇总项目.Text + ")") & " AS 汇总项目, BB.资产编码 AS 资产编码, BB.预计使用期数 AS 使用寿命, BB.已使用期间数 AS 已使用寿命, BB.资产名称 AS 资产名称," & _
                                                                            " IIF(AA.原值 IS NULL,0,AA.原值) AS 原值期初余额, BB.原值 AS 原值期末余额, IIF(原值期末余额>原值期初余额,原值期末余额-原值期初余额,0) AS 原值借方, IIF(原值期末余额<原值期初余额,原值期初余额-原值期末余额,0) AS 原值贷方," & _
                                                                            " IIF(AA.累计折旧 IS NULL,0,AA.累计折旧) AS 累计折旧期初余额, BB.累计折旧 AS 累计折旧期末余额,IIF(使用寿命=0,0,1/使用寿命) AS 月折旧率,IIF(累计折旧期末余额<累计折旧期初余额,累计折旧期初余额-累计折旧期末余额,0) AS 累计折旧借方, IIF(累计折旧期末余额>累计折旧期初余额,累计折旧期末余额-累计折旧期初余额,0) AS 累计折旧贷方," & _
                                                                            " (原值期初余额-累计折旧期初余额) AS 期初净值, (原值期末余额-累计折旧期末余额) AS 期末净值," & _
                                                                            " IIF(AA.减值准备 IS NULL,0,AA.减值准备) AS 减值准备期初余额, BB.减值准备 AS 减值准备期末余额, IIF(减值准备期末余额<减值准备期初余额,减值准备期初余额-减值准备期末余额,0) AS 减值准备借方, IIF(减值准备期末余额>减值准备期初余额,减值准备期末余额-减值准备期初余额,0) AS 减值准备贷方," & _
                                                                            " (期初净值-减值准备期初余额) AS 期初净额, (期末净值-减值准备期末余额) AS 期末净额" & _
                                                                            " FROM (SELECT " & Frm固定资产变动情况表.汇总项目.Text & ",资产编码,资产名称, 原值, (SELECT SUM(Z2.本期折旧额) FROM 固定资产折旧 AS Z2 WHERE Z2.资产编码=G.资产编码 AND Z2.会计期间>G.会计期间 AND Z2.会计期间<=" & _
                                                                            Frm固定资产变动情况表.期间.Text.Replace("年", ".").Replace("月", "") & ") AS 折旧2, IIF(折旧2 IS NULL,0,折旧2)+G.期初累计折旧 AS 累计折旧, 减值准备,预计使用期数," & _
                                                                            "G.期初已使用期间数+(SELECT COUNT(Z3.本期折旧额) FROM 固定资产折旧 AS Z3 WHERE Z3.资产编码=G.资产编码 AND Z3.会计期间>G.会计期间 AND Z3.会计期间<=" & _
                                                                            Frm固定资产变动情况表.期间.Text.Replace("年", ".").Replace("月", "") & ") AS 已使用期间数" & _
                                                                            " FROM 固定资产 AS G INNER JOIN (SELECT (SELECT TOP 1 ID FROM 固定资产 AS F WHERE F.资产编码=E.资产编码 AND F.会计期间<=" & _
                                                                            Frm固定资产变动情况表.期间.Text.Replace("年", ".").Replace("月", "") & " ORDER BY 变动日期 DESC) AS ID FROM (SELECT DISTINCT 资产编码 FROM 固定资产) AS E) AS H ON G.ID=H.ID" & _
                                                                            " WHERE NOT (G.备注='清理' AND G.会计期间<" & Frm固定资产变动情况表.期间.Text.Replace("年", ".").Replace("月", "") & ")) AS BB" & _
                                                                            " LEFT JOIN (SELECT 资产编码,原值, (SELECT SUM(Z1.本期折旧额) FROM 固定资产折旧 AS Z1 WHERE Z1.资产编码=C.资产编码 AND Z1.会计期间>C.会计期间 AND Z1.会计期间<" & _
                                                                            Frm固定资产变动情况表.期间.Text.Replace("年", ".").Replace("月", "") & ") AS 折旧1, IIF(折旧1 IS NULL,0,折旧1)+C.期初累计折旧 AS 累计折旧, 减值准备" & _
                                                                            " FROM 固定资产 AS C INNER JOIN (SELECT (SELECT TOP 1 ID FROM 固定资产 AS B WHERE B.资产编码=A.资产编码 AND B.会计期间<" & _
                                                                            Frm固定资产变动情况表.期间.Text.Replace("年", ".").Replace("月", "") & " ORDER BY 变动日期 DESC) AS ID FROM (SELECT DISTINCT 资产编码 FROM 固定资产) AS A) AS D ON C.ID=D.ID) AS AA" & _
                                                                            " ON AA.资产编码=BB.资产编码" & _
                                                                            " UNION ALL SELECT 1 AS N," & Frm固定资产变动情况表.汇总项目.Text.Replace("使用部门", "(SELECT 项目全称 FROM 部门 WHERE 项目代码=DD." + Frm固定资产变动情况表.汇总项目.Text + ")") & " AS 汇总项目, NULL AS 资产编码, NULL AS 使用寿命, NULL AS 已使用寿命,NULL AS 资产名称," & _
                                                                            " 0 AS 原值期初余额, 0 AS 原值期末余额, 0 AS 原值借方, 0 AS 原值贷方, 0 AS 累计折旧期初余额, 0 AS 累计折旧期末余额, 0 AS 月折旧率,0 AS 累计折旧借方, 0 AS 累计折旧贷方," & _
                                                                            " 0 AS 期初净值, 0 AS 期末净值, 0 AS 减值准备期初余额, 0 AS 减值准备期末余额, 0 AS 减值准备借方, 0 AS 减值准备贷方, 0 AS 期初净额, 0 AS 期末净额" & _
                                                                            " FROM (SELECT DISTINCT " & Frm固定资产变动情况表.汇总项目.Text & " FROM 固定资产) AS DD ORDER BY 汇总项目,N",
                                                                            FrmLogin.SystemCon)
                    ' The union adds, for each distinct 汇总项目 value of the card table, one row with
                    ' N=1 and zeros in every amount. ORDER BY 汇总项目, N puts that row after the N=0
                    ' asset rows of the same group. With 使用部门, both parts map the code to the full
                    ' name, so the row sorts next to its group.
                    Adp.Fill(MyTable)
                    FilterTable = MyTable.Copy
                    Call AddFlex()
                End If
            Case "固定资产折旧汇总表"
                Frm固定资产变动情况表.Text = "固定资产折旧汇总表"
                If Frm固定资产变动情况表.ShowDialog = Windows.Forms.DialogResult.OK Then
                    ' This report gets two fixed header rows on C1FlexGrid1 instead of one.
                    C1FlexGrid1.Rows.Fixed = 2
                    MyTable = New DataTable("固定资产折旧汇总表")
                    Adp = New OleDb.OleDbDataAdapter
                    ' 期初 and 期末 sum each group over every asset's card with the largest 变动日期,
                    ' among cards whose period is before, or up to, the chosen period; 清理 cards
                    ' are left out. 累计折旧 is 期初累计折旧 plus the depreciation after the card's period,
                    ' taken before, or up to, the chosen period. The RIGHT JOIN keeps every group
                    ' present at the end. A group found only at the start is dropped, and one
                    ' found only at the end opens at 0. 本期折旧额 is the change in 累计折旧, so 200 rising
                    ' to 230 gives 30.
                    Adp.SelectCommand = New System.Data.OleDb.OleDbCommand("SELECT 期末.汇总项目,IIF(期初.原值 IS NULL,0,期初.原值) AS 期初原值,IIF(期初.累计折旧 IS NULL,0,期初.累计折旧) AS 期初累计折旧,(期初原值-期初累计折旧) AS 期初净值,IIF(期初.减值准备 IS NULL,0,期初.减值准备) AS 期初减值准备,(期初净值-期初减值准备) " & _
                                                                            "AS 期初净额,期末.原值 AS 期末原值,期末.累计折旧 AS 期末累计折旧,(期末原值-期末累计折旧) AS 期末净值,期末.减值准备 AS 期末减值准备,(期末净值-期末减值准备) AS 期末净额," & _
                                                                            "(期末累计折旧-期初累计折旧) AS 本期折旧额 " & _
                                                                            "FROM (SELECT " & Frm固定资产变动情况表.汇总项目.Text.Replace("使用部门", "(SELECT 项目全称 FROM 部门 WHERE 项目代码=A." + Frm固定资产变动情况表.汇总项目.Text + ")") & " AS 汇总项目,SUM(A.原值) AS 原值,SUM(A.期初累计折旧+IIF(A.折旧 IS NULL,0,A.折旧)) AS 累计折旧,SUM(A.减值准备) AS 减值准备 " & _
                                                                            "FROM (SELECT X.*,(SELECT SUM(Z.本期折旧额) FROM 固定资产折旧 AS Z WHERE Z.资产编码=X.资产编码 AND Z.会计期间>X.会计期间 AND Z.会计期间<" & Frm固定资产变动情况表.期间.Text.Replace("年", ".").Replace("月", "") & ") AS 折旧 FROM 固定资产 AS X) AS A INNER JOIN (SELECT 资产编码 AS 编码,MAX(变动日期) AS 最后日期 FROM 固定资产 WHERE 会计期间<" & Frm固定资产变动情况表.期间.Text.Replace("年", ".").Replace("月", "") & " GROUP BY 资产编码) AS B ON " & _
                                                                            "(A.资产编码=B.编码 AND A.变动日期=B.最后日期) WHERE 备注<>'清理' GROUP BY A." + Frm固定资产变动情况表.汇总项目.Text & ") AS 期初 " & _
                                                                            "RIGHT JOIN (SELECT " & Frm固定资产变动情况表.汇总项目.Text.Replace("使用部门", "(SELECT 项目全称 FROM 部门 WHERE 项目代码=A." + Frm固定资产变动情况表.汇总项目.Text + ")") & " AS 汇总项目,SUM(A.原值) AS 原值,SUM(A.期初累计折旧+IIF(A.折旧 IS NULL,0,A.折旧)) AS 累计折旧,SUM(A.减值准备) AS 减值准备 " & _
                                                                            " FROM (SELECT X.*,(SELECT SUM(Z.本期折旧额) FROM 固定资产折旧 AS Z WHERE Z.资产编码=X.资产编码 AND Z.会计期间>X.会计期间 AND Z.会计期间<=" & Frm固定资产变动情况表.期间.Text.Replace("年", ".").Replace("月", "") & ") AS 折旧 FROM 固定资产 AS X) AS A INNER JOIN (SELECT 资产编码 AS 编码,MAX(变动日期) AS 最后日期 FROM 固定资产 WHERE 会计期间<=" & Frm固定资产变动情况表.期间.Text.Replace("年", ".").Replace("月", "") & " GROUP BY 资产编码) AS B ON " & _
                                                                            "(A.资产编码=B.编码 AND A.变动日期=B.最后日期) WHERE 备注<>'清理' GROUP BY A." + Frm固定资产变动情况表.汇总项目.Text & ") AS 期末 ON 期初.汇总项目=期末.汇总项目",
                                                                            FrmLogin.SystemCon)
                    Adp.Fill(MyTable)
                    FilterTable = MyTable.Copy
                    Call AddFlex()
                End If
            Case "固定资产数量统计表"
                Frm固定资产变动情况表.Text = "固定资产数量统计表"
                ' The box for including cards cleared in the period is hidden, because the count
                ' below leaves out every 清理 card.
                Frm固定资产变动情况表.包括本期已清理的卡片.Visible = False
                If Frm固定资产变动情况表.ShowDialog = Windows.Forms.DialogResult.OK Then
                    MyTable = New DataTable("固定资产数量统计表")
                    Adp = New OleDb.OleDbDataAdapter
                    ' Sums 数量 and 原值 per 汇总项目 and 计量单位 over each asset's last card up to the
                    ' period. A group holding assets in two units gives two rows; for example, 3
                    ' of one unit and 5 of another become separate lines.
                    Adp.SelectCommand = New System.Data.OleDb.OleDbCommand("SELECT " & Frm固定资产变动情况表.汇总项目.Text.Replace("使用部门", "(SELECT 项目全称 FROM 部门 WHERE 项目代码=A." + Frm固定资产变动情况表.汇总项目.Text + ")") & " AS 汇总项目,计量单位,SUM(A.数量) AS 数量,SUM(A.原值) AS 原值 " & _
                                                                            " FROM 固定资产 AS A INNER JOIN (SELECT 资产编码 AS 编码,MAX(变动日期) AS 最后日期 FROM 固定资产 WHERE 会计期间<=" & Frm固定资产变动情况表.期间.Text.Replace("年", ".").Replace("月", "") & " GROUP BY 资产编码) AS B ON " & _
                                                                            "(A.资产编码=B.编码 AND A.变动日期=B.最后日期) WHERE 备注<>'清理' GROUP BY A." + Frm固定资产变动情况表.汇总项目.Text & ",计量单位",
                                                                            FrmLogin.SystemCon)
                    Adp.Fill(MyTable)
                    FilterTable = MyTable.Copy
                    Call AddFlex()
                End If
            Case "变动历史记录表"
                Frm固定资产明细账.Text = "变动历史记录表"
                ' CheckBox1 of the dialog and the four navigation buttons are made visible only
                ' for this report.
                Frm固定资产明细账.CheckBox1.Visible = True
                最前.Visible = True : 最后.Visible = True : 上一.Visible = True : 下一.Visible = True
                If Frm固定资产明细账.ShowDialog = Windows.Forms.DialogResult.OK Then
                    Dim Adp单据 As New OleDb.OleDbDataAdapter
                    MxTable = New DataTable
                    MxTable.TableName = "A"
                    ' MxTable lists the assets that have more than one card up to the end period,
                    ' so only assets with changes appear. The select leaves out 清理 cards. It
                    ' groups by code and name, so cards under an old name and a new name are
                    ' counted apart. Three cards with the same name give A=3, and a single card is
                    ' not listed.
                    Adp单据.SelectCommand = New System.Data.OleDb.OleDbCommand("SELECT 资产编码,资产名称,COUNT(资产编码) AS A FROM 固定资产 WHERE 会计期间<=" & Frm固定资产明细账.截止期间.Text.Replace("年", ".").Replace("月", "") & " AND 备注<>'清理' GROUP BY 资产编码,资产名称 HAVING COUNT(资产编码)>1", FrmLogin.SystemCon)
                    Adp单据.Fill(MxTable)
                    ' MxRowSel is set to 0, the first row of MxTable, before AddMx is called.
                    MxRowSel = 0
                    AddMx()
                End If
            Case "固定资产到期提示表"
                Frm固定资产增减表.Text = "固定资产到期提示表"
                If Frm固定资产增减表.ShowDialog = Windows.Forms.DialogResult.OK Then
                    MyTable = New DataTable("固定资产到期提示表")
                    Adp = New OleDb.OleDbDataAdapter
                    ' Each row is an asset's latest card up to the period, not marked 清理, with
                    ' 预计使用期数 minus 已使用期间数 at or below 0. Values of 60 and 60 give 剩余期间 0 and are
                    ' listed; 60 and 59 give 1 and are not. 到期期间 is 开始使用日期 plus 预计使用期数 months,
                    ' using DateAdd with 'm', formatted as year年month月. 本期折旧额 is the depreciation
                    ' row at the chosen period.
                    Adp.SelectCommand = New System.Data.OleDb.OleDbCommand("SELECT 资产编码,资产名称,资产类别,(SELECT TOP 1 变动日期 FROM 固定资产 AS A WHERE A.资产编码=固定资产.资产编码 ORDER BY 变动日期) AS 入账日期,FORMAT(DateAdd('m', 预计使用期数, 开始使用日期),'yyyy年MM月') AS 到期期间," & _
                                                                           "开始使用日期 AS 使用日期,使用状态,(SELECT 项目全称 FROM 部门 WHERE 项目代码=使用部门) AS 使用部门,折旧方法,数量,原值,累计折旧,减值准备,(原值-累计折旧) AS 净值,(净值-减值准备) AS 净额,预计净残值," & _
                                                                           "(SELECT 本期折旧额 FROM 固定资产折旧 WHERE 资产编码=固定资产.资产编码 AND 会计期间=" & Frm固定资产增减表.期间.Text.Replace("年", ".").Replace("月", "") & ") AS 本期折旧额," & _
                                                                           "预计使用期数 AS 使用期间,预计使用期数-已使用期间数 AS 剩余期间 " & _
                                                                           "FROM [固定资产] WHERE 预计使用期数-已使用期间数<=0 AND 会计期间<=" & Frm固定资产增减表.期间.Text.Replace("年", ".").Replace("月", "") & " AND 备注<>'清理' AND ID IN (SELECT (SELECT TOP 1 ID FROM 固定资产 AS B WHERE B.资产编码=A.资产编码 AND B.会计期间<=" & Frm固定资产增减表.期间.Text.Replace("年", ".").Replace("月", "") & " ORDER BY 变动日期 DESC) FROM (SELECT DISTINCT 资产编码 FROM 固定资产) AS A)",
                                                                            FrmLogin.SystemCon)
                    Adp.Fill(MyTable)
                    FilterTable = MyTable.Copy
                    Call AddFlex()
                End If

            Case "固定资产处理情况表"
                Frm固定资产_折旧费用分配表.Text = "固定资产处理情况表"
                If Frm固定资产_折旧费用分配表.ShowDialog = Windows.Forms.DialogResult.OK Then
                    MyTable = New DataTable("折旧费用分配表")
                    Adp = New OleDb.OleDbDataAdapter
                    ' Reads the 固定资产清理 records whose 变动日期 falls between the first day of the start
                    ' month and the last day of the end month. DateSerial(y, m+1, 0) is day 0 of
                    ' the following month, so month 12 rolls over to 31 December. Both dates are
                    ' written as # literals in the text that ToShortDateString gives. 汇总项目 comes
                    ' from the asset's latest card, and 原值, 累计折旧 and the period counts from its
                    ' latest card not marked 清理. 入账日期 comes from its earliest card.
                    Adp.SelectCommand = New System.Data.OleDb.OleDbCommand("SELECT * FROM (SELECT (SELECT TOP 1 " & Frm固定资产_折旧费用分配表.汇总项目.Text.Replace("使用部门", "(SELECT 项目全称 FROM 部门 WHERE 项目代码=" + Frm固定资产_折旧费用分配表.汇总项目.Text + ")") & " FROM 固定资产 WHERE 资产编码=固定资产清理.资产编码 ORDER BY 变动日期 DESC) AS 汇总项目,资产编码," & _
                                                                           "(SELECT TOP 1 资产名称 FROM 固定资产 WHERE 资产编码=固定资产清理.资产编码) AS 资产名称,(SELECT TOP 1 变动日期 FROM 固定资产 WHERE 资产编码=固定资产清理.资产编码 ORDER BY 变动日期) AS 入账日期," & _
                                                                           "(SELECT TOP 1 原值 FROM 固定资产 WHERE 资产编码=固定资产清理.资产编码 AND 备注<>'清理' ORDER BY 变动日期 DESC) AS 原值,(SELECT TOP 1 累计折旧 FROM 固定资产 WHERE 资产编码=固定资产清理.资产编码 AND 备注<>'清理' ORDER BY 变动日期 DESC) AS 累计折旧," & _
                                                                           "清理费用,残值收入," & _
                                                                           "(SELECT TOP 1 预计使用期数 FROM 固定资产 WHERE 资产编码=固定资产清理.资产编码 AND 备注<>'清理' ORDER BY 变动日期 DESC) AS 使用期间," & _
                                                                           "(SELECT TOP 1 预计使用期数-已使用期间数 FROM 固定资产 WHERE 资产编码=固定资产清理.资产编码 AND 备注<>'清理' ORDER BY 变动日期 DESC) AS 剩余期间," & _
                                                                           "变动日期 AS 清理时间,摘要 " & _
                                                                           "FROM 固定资产清理 WHERE 变动日期 BETWEEN #" & DateSerial(CDate(Frm固定资产_折旧费用分配表.起始期间.Text).Year, CDate(Frm固定资产_折旧费用分配表.起始期间.Text).Month, 1).ToShortDateString & "# AND #" & DateSerial(CDate(Frm固定资产_折旧费用分配表.截止期间.Text).Year, CDate(Frm固定资产_折旧费用分配表.截止期间.Text).Month + 1, 0).ToShortDateString & "#) ORDER BY 汇总项目", FrmLogin.SystemCon)
                    Adp.Fill(MyTable)
                    FilterTable = MyTable.Copy
                    Call AddFlex()
                End If


            Case "固定资产构成分析表"
                Frm固定资产变动情况表.Text = "固定资产构成分析表"
                ' For this report the grouping field is labelled 构成项目, and the box for cleared
                ' cards is hidden.
                Frm固定资产变动情况表.LblItem.Text = "构成项目："
                Frm固定资产变动情况表.包括本期已清理的卡片.Visible = False
                If Frm固定资产变动情况表.ShowDialog = Windows.Forms.DialogResult.OK Then
                    C1FlexGrid1.Rows.Fixed = 1
                    MyTable = New DataTable("固定资产构成分析表")
                    ' An asset whose last card up to the period is marked 清理 is left out, even
                    ' though earlier cards exist. Unlike 变动情况表, no AA is joined and no
                    ' depreciation is summed; only 原值 is read. Ordering uses the raw grouping
                    ' column, even when 使用部门 is shown by its full name.
                    Adp = New OleDb.OleDbDataAdapter
                    ' The composition of the assets held at the end of the period (each asset's card then).
                    Adp.SelectCommand = New System.Data.OleDb.OleDbCommand("SELECT " & Frm固定资产变动情况表.汇总项目.Text.Replace("使用部门", "(SELECT 项目全称 FROM 部门 WHERE 项目代码=BB." + Frm固定资产变动情况表.汇总项目.Text + ")") & " AS 汇总项目, BB.资产编码 AS 资产编码, BB.资产名称 AS 资产名称, " & _
                                                                            " BB.原值 AS 期末原值,0.01 AS [占该资产类别%],0.01 AS [占总固定资产%]" & _
                                                                            " FROM (SELECT " & Frm固定资产变动情况表.汇总项目.Text & ",资产编码,资产名称, 原值" & _
                                                                            " FROM 固定资产 AS G INNER JOIN (SELECT (SELECT TOP 1 ID FROM 固定资产 AS F WHERE F.资产编码=E.资产编码 AND F.会计期间<=" & _
                                                                            Frm固定资产变动情况表.期间.Text.Replace("年", ".").Replace("月", "") & " ORDER BY 变动日期 DESC) AS ID FROM (SELECT DISTINCT 资产编码 FROM 固定资产) AS E) AS H ON G.ID=H.ID WHERE G.备注<>'清理') AS BB" & _
                                                                            " ORDER BY BB." + Frm固定资产变动情况表.汇总项目.Text,
                                                                            FrmLogin.SystemCon)
                    Adp.Fill(MyTable)
                    FilterTable = MyTable.Copy
                    Call AddFlex()
                End If

            Case "附属设备明细表"

                MyTable = New DataTable("附属设备明细表")
                Adp = New OleDb.OleDbDataAdapter
                ' There is no dialog. Every 附属设备 row is loaded, ordered by asset code and device
                ' code. The asset name comes from a card of that asset picked by TOP 1 with no
                ' ORDER BY, so no order decides which card supplies it.
                Adp.SelectCommand = New System.Data.OleDb.OleDbCommand("SELECT 资产编码,(SELECT TOP 1 资产名称 FROM 固定资产 WHERE 固定资产.资产编码=附属设备.资产编码) AS 资产名称,设备编码,设备名称,登记日期,规格型号,计量单位,数量,金额,存放地点,备注 FROM 附属设备 ORDER BY 资产编码,设备编码", FrmLogin.SystemCon)
                Adp.Fill(MyTable)
                FilterTable = MyTable.Copy
                Call AddFlex()

        End Select
    End Sub
End Class
