' Builds the on-screen table for whichever fixed-asset report the form's caption names, inside one
' method, AddFlex. Most cases work on FilterTable, which must already hold the report's rows. They
' append a grand-total row and, for grouped reports, insert subtotal rows, before binding the
' table to C1FlexGrid1. The card query and the asset list instead filter Dv1 with the expression
' held in Frm过滤.SQLresult. Every case binds the grid before calling FieldSet. Custom header
' captions, cell merging and row colours come after that, because they are written into grid rows
' that exist only once the grid is bound.
Imports C1.Win.C1FlexGrid
Imports C1.C1Excel


Partial Public Class Frm固定资产账表
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    ''' <summary>
    ''' Chooses the layout from the form caption, so a caption that matches no case leaves the grid
    ''' unchanged. Totals come from DataTable.Compute aggregates. Grouped reports also insert
    ''' subtotal rows into FilterTable itself, so the bound data includes them.
    ''' </summary>
    Private Sub AddFlex()
        Try
            ' Each Case must match a report caption character for character, including the
            ' full-width Chinese text.
            Select Case Me.Text
                Case "卡片查询"
                    ' The filter expression from the filter form narrows Dv1 before the view is
                    ' bound, so the grid shows only matching cards.
                    Dv1.RowFilter = Frm过滤.SQLresult
                    C1FlexGrid1.DataSource = Dv1
                    FieldSet()
                    ' Starts at 1 because grid row 0 is the fixed header row and holds no data.
                    For i As Int16 = 1 To C1FlexGrid1.Rows.Count - 1
                        ' Turns the current-period text into the same "year.month" form as 会计期间 by
                        ' replacing 年 with a dot and dropping 月. Rows from earlier periods then
                        ' get a pale yellow background.
                        If C1FlexGrid1.Rows(i)("会计期间") < FrmMdi.当前期间.Text.Replace("年", ".").Replace("月", "") Then
                            C1FlexGrid1.Rows(i).StyleNew.BackColor = Color.FromArgb(255, 255, 218)
                        End If
                    Next
                Case "工作总量查询"
                    ' FilterTable already holds one row per asset here; only a grand-total row is
                    ' added.
                    Dim newrow_guzc As DataRow = FilterTable.NewRow
                    newrow_guzc("资产编码") = "总  计"
                    ' Compute runs before Rows.Add, so the new row's own value is not part of the
                    ' sum.
                    newrow_guzc("本期工作量") = FilterTable.Compute("SUM(本期工作量)", Nothing)
                    FilterTable.Rows.Add(newrow_guzc)

                    C1FlexGrid1.DataSource = FilterTable

                    FieldSet()

                    ' The total row was appended last, so it is the grid's final row and gets the
                    ' total-row colour.
                    C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1).StyleNew.BackColor = Color.FromArgb(255, 255, 217)

                Case "固定资产清单"
                    ' Unlike the card query, the filtered view is copied into a new FilterTable
                    ' with ToTable. The total row is then added to that copy, not to the table
                    ' behind Dv1.
                    Dv1.RowFilter = Frm过滤.SQLresult
                    FilterTable = Dv1.ToTable

                    Dim newrow_2 As DataRow = FilterTable.NewRow
                    newrow_2("资产编码") = "总  计"
                    ' The total row is added before its sums are filled in. Each SUM still leaves
                    ' it out, because the row's cell for that column is empty until the next
                    ' assignment. Filling a column twice would count the first total.
                    FilterTable.Rows.Add(newrow_2)

                    ' Each column is summed separately over all asset rows; for example,
                    ' quantities 2, 3 and 5 give 10 in the 数量 cell.
                    newrow_2("数量") = FilterTable.Compute("SUM(数量)", Nothing)
                    newrow_2("原值") = FilterTable.Compute("SUM(原值)", Nothing)
                    newrow_2("累计折旧") = FilterTable.Compute("SUM(累计折旧)", Nothing)
                    newrow_2("预计净残值") = FilterTable.Compute("SUM(预计净残值)", Nothing)
                    newrow_2("减值准备") = FilterTable.Compute("SUM(减值准备)", Nothing)
                    newrow_2("净值") = FilterTable.Compute("SUM(净值)", Nothing)
                    newrow_2("净额") = FilterTable.Compute("SUM(净额)", Nothing)
                    newrow_2("本期折旧额") = FilterTable.Compute("SUM(本期折旧额)", Nothing)
                    newrow_2("本年折旧额") = FilterTable.Compute("SUM(本年折旧额)", Nothing)

                    C1FlexGrid1.DataSource = FilterTable
                    FieldSet()

                    ' Colours the last grid row, which is the grand-total row appended above.
                    C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1).StyleNew.BackColor = Color.FromArgb(255, 255, 217)

                Case "固定资产变动情况表"
                    ' The grand total is built over the detail rows before any subtotal exists, so
                    ' it never counts a subtotal twice.
                    Dim newrb As DataRow = FilterTable.NewRow

                    newrb("汇总项目") = "合  计"
                    newrb("原值期初余额") = FilterTable.Compute("SUM(原值期初余额)", Nothing)
                    newrb("原值借方") = FilterTable.Compute("SUM(原值借方)", Nothing)
                    newrb("原值贷方") = FilterTable.Compute("SUM(原值贷方)", Nothing)
                    newrb("原值期末余额") = FilterTable.Compute("SUM(原值期末余额)", Nothing)
                    newrb("累计折旧期初余额") = FilterTable.Compute("SUM(累计折旧期初余额)", Nothing)
                    newrb("累计折旧借方") = FilterTable.Compute("SUM(累计折旧借方)", Nothing)
                    newrb("累计折旧贷方") = FilterTable.Compute("SUM(累计折旧贷方)", Nothing)
                    newrb("累计折旧期末余额") = FilterTable.Compute("SUM(累计折旧期末余额)", Nothing)
                    newrb("减值准备期初余额") = FilterTable.Compute("SUM(减值准备期初余额)", Nothing)
                    newrb("减值准备借方") = FilterTable.Compute("SUM(减值准备借方)", Nothing)
                    newrb("减值准备贷方") = FilterTable.Compute("SUM(减值准备贷方)", Nothing)
                    newrb("减值准备期末余额") = FilterTable.Compute("SUM(减值准备期末余额)", Nothing)
                    newrb("期初净值") = FilterTable.Compute("SUM(期初净值)", Nothing)
                    newrb("期末净值") = FilterTable.Compute("SUM(期末净值)", Nothing)
                    newrb("期初净额") = FilterTable.Compute("SUM(期初净额)", Nothing)
                    newrb("期末净额") = FilterTable.Compute("SUM(期末净额)", Nothing)

                    ' Its 汇总项目 text 合  计 differs from every group key, so the loop below inserts a
                    ' subtotal before it for the last group as well.
                    FilterTable.Rows.Add(newrb)

                    ' Walks from the bottom up and inserts a subtotal wherever the group key
                    ' changes. The table must be sorted by 汇总项目 so that each group is contiguous.
                    ' Trace for A,A,B,合计: at i=3 a B subtotal goes in before the total; at i=2 an
                    ' A subtotal goes in before the first B. The result is
                    ' A,A,A-subtotal,B,B-subtotal,合计.
                    For i As Int16 = FilterTable.Rows.Count - 1 To 0 Step -1
                        If i > 0 Then
                            ' A change between row i-1 and row i means row i-1 is the last detail
                            ' row of its group.
                            If FilterTable.Rows(i)("汇总项目") <> FilterTable.Rows(i - 1)("汇总项目") Then
                                newrb = FilterTable.NewRow
                                newrb("汇总项目") = FilterTable.Rows(i - 1)("汇总项目").ToString
                                newrb("资产编码") = "小  计"
                                ' The subtotal copies the group key, so it is summed only while it
                                ' is not yet in the table. Each group is summed before its own
                                ' subtotal is inserted, which keeps it out of the total.
                                newrb("原值期初余额") = FilterTable.Compute("SUM(原值期初余额)", "汇总项目='" & FilterTable.Rows(i - 1)("汇总项目").ToString & "'")
                                newrb("原值借方") = FilterTable.Compute("SUM(原值借方)", "汇总项目='" & FilterTable.Rows(i - 1)("汇总项目").ToString & "'")
                                newrb("原值贷方") = FilterTable.Compute("SUM(原值贷方)", "汇总项目='" & FilterTable.Rows(i - 1)("汇总项目").ToString & "'")
                                newrb("原值期末余额") = FilterTable.Compute("SUM(原值期末余额)", "汇总项目='" & FilterTable.Rows(i - 1)("汇总项目").ToString & "'")
                                newrb("累计折旧期初余额") = FilterTable.Compute("SUM(累计折旧期初余额)", "汇总项目='" & FilterTable.Rows(i - 1)("汇总项目").ToString & "'")
                                newrb("累计折旧借方") = FilterTable.Compute("SUM(累计折旧借方)", "汇总项目='" & FilterTable.Rows(i - 1)("汇总项目").ToString & "'")
                                newrb("累计折旧贷方") = FilterTable.Compute("SUM(累计折旧贷方)", "汇总项目='" & FilterTable.Rows(i - 1)("汇总项目").ToString & "'")
                                newrb("累计折旧期末余额") = FilterTable.Compute("SUM(累计折旧期末余额)", "汇总项目='" & FilterTable.Rows(i - 1)("汇总项目").ToString & "'")
                                newrb("减值准备期初余额") = FilterTable.Compute("SUM(减值准备期初余额)", "汇总项目='" & FilterTable.Rows(i - 1)("汇总项目").ToString & "'")
                                newrb("减值准备借方") = FilterTable.Compute("SUM(减值准备借方)", "汇总项目='" & FilterTable.Rows(i - 1)("汇总项目").ToString & "'")
                                newrb("减值准备贷方") = FilterTable.Compute("SUM(减值准备贷方)", "汇总项目='" & FilterTable.Rows(i - 1)("汇总项目").ToString & "'")
                                newrb("减值准备期末余额") = FilterTable.Compute("SUM(减值准备期末余额)", "汇总项目='" & FilterTable.Rows(i - 1)("汇总项目").ToString & "'")
                                newrb("期初净值") = FilterTable.Compute("SUM(期初净值)", "汇总项目='" & FilterTable.Rows(i - 1)("汇总项目").ToString & "'")
                                newrb("期末净值") = FilterTable.Compute("SUM(期末净值)", "汇总项目='" & FilterTable.Rows(i - 1)("汇总项目").ToString & "'")
                                newrb("期初净额") = FilterTable.Compute("SUM(期初净额)", "汇总项目='" & FilterTable.Rows(i - 1)("汇总项目").ToString & "'")
                                newrb("期末净额") = FilterTable.Compute("SUM(期末净额)", "汇总项目='" & FilterTable.Rows(i - 1)("汇总项目").ToString & "'")

                                ' Inserting at index i puts the subtotal between the two groups.
                                ' Later steps move to lower indices, so the new row is never
                                ' compared again.
                                FilterTable.Rows.InsertAt(newrb, i)
                            End If
                        End If
                    Next

                    C1FlexGrid1.DataSource = FilterTable

                    FieldSet()

                    ' Two fixed rows give a two-level header: group captions in row 0 and column
                    ' captions in row 1.
                    C1FlexGrid1.Rows.Fixed = 2
                    ' RestrictAll merges adjacent cells with equal text, so repeated captions
                    ' below join into one wide or tall cell.
                    C1FlexGrid1.AllowMerging = AllowMergingEnum.RestrictAll

                    ' The same caption is written in both header rows so that the 汇总项目 header
                    ' merges vertically into one cell. The text comes from the 汇总项目 control on the
                    ' 变动情况表 form.
                    C1FlexGrid1.Rows(0)("汇总项目") = Frm固定资产变动情况表.汇总项目.Text
                    C1FlexGrid1.Rows(1)("汇总项目") = Frm固定资产变动情况表.汇总项目.Text
                    ' Column merging has to be allowed per column for the vertical header merge to
                    ' happen.
                    C1FlexGrid1.Cols("汇总项目").AllowMerging = True

                    ' Row 1 gets the same caption as row 0, so the header becomes one tall cell
                    ' once merging is allowed.
                    C1FlexGrid1.Rows(1)("资产编码") = "资产编码"
                    C1FlexGrid1.Cols("资产编码").AllowMerging = True

                    C1FlexGrid1.Rows(1)("资产名称") = "资产名称"
                    C1FlexGrid1.Cols("资产名称").AllowMerging = True

                    ' Allowing merging in row 0 lets the four identical 原值 captions below join
                    ' into a single cell spanning those columns.
                    C1FlexGrid1.Rows(0).AllowMerging = True
                    C1FlexGrid1.Rows(0)("原值期初余额") = "原值"
                    C1FlexGrid1.Rows(0)("原值借方") = "原值"
                    C1FlexGrid1.Rows(0)("原值贷方") = "原值"
                    C1FlexGrid1.Rows(0)("原值期末余额") = "原值"

                    C1FlexGrid1.Rows(1)("原值期初余额") = "期初余额"
                    C1FlexGrid1.Rows(1)("原值借方") = "借方"
                    C1FlexGrid1.Rows(1)("原值贷方") = "贷方"
                    C1FlexGrid1.Rows(1)("原值期末余额") = "期末余额"

                    C1FlexGrid1.Rows(0)("累计折旧期初余额") = "累计折旧"
                    C1FlexGrid1.Rows(0)("累计折旧借方") = "累计折旧"
                    C1FlexGrid1.Rows(0)("累计折旧贷方") = "累计折旧"
                    C1FlexGrid1.Rows(0)("累计折旧期末余额") = "累计折旧"

                    C1FlexGrid1.Rows(1)("累计折旧期初余额") = "期初余额"
                    C1FlexGrid1.Rows(1)("累计折旧借方") = "借方"
                    C1FlexGrid1.Rows(1)("累计折旧贷方") = "贷方"
                    C1FlexGrid1.Rows(1)("累计折旧期末余额") = "期末余额"

                    C1FlexGrid1.Rows(0)("减值准备期初余额") = "减值准备"
                    C1FlexGrid1.Rows(0)("减值准备借方") = "减值准备"
                    C1FlexGrid1.Rows(0)("减值准备贷方") = "减值准备"
                    C1FlexGrid1.Rows(0)("减值准备期末余额") = "减值准备"

                    C1FlexGrid1.Rows(1)("减值准备期初余额") = "期初余额"
                    C1FlexGrid1.Rows(1)("减值准备借方") = "借方"
                    C1FlexGrid1.Rows(1)("减值准备贷方") = "贷方"
                    C1FlexGrid1.Rows(1)("减值准备期末余额") = "期末余额"

                    C1FlexGrid1.Rows(0)("期初净值") = "净值"
                    C1FlexGrid1.Rows(0)("期末净值") = "净值"
                    C1FlexGrid1.Rows(0)("期初净额") = "净额"
                    C1FlexGrid1.Rows(0)("期末净额") = "净额"

                    C1FlexGrid1.Rows(1)("期初净值") = "期初净值"
                    C1FlexGrid1.Rows(1)("期末净值") = "期末净值"
                    C1FlexGrid1.Rows(1)("期初净额") = "期初净额"
                    C1FlexGrid1.Rows(1)("期末净额") = "期末净额"

                    ' 资产编码 is the column where the subtotal rows carry their 小  计 label.
                    BackColorRow("资产编码")

                Case "固定资产增减表"
                    ' FilterTable arrives with its rows already laid out as 项目一/项目二 lines. This
                    ' case only fills in computed amounts and colours 合计 lines.
                    C1FlexGrid1.DataSource = FilterTable

                    FieldSet()

                    ' Grid row i+1 shows table row i, because the grid has one fixed header row
                    ' here.
                    For i As Int16 = 0 To FilterTable.Rows.Count - 1
                        If True = (FilterTable.Rows(i)("项目二") = "合计") Then
                            C1FlexGrid1.Rows(i + 1).StyleNew.BackColor = Color.FromArgb(255, 255, 217)
                        ElseIf True = (FilterTable.Rows(i)("项目一") = "5、固定资产原值期末数") Then
                            ' The year-end original value is the opening value plus the total
                            ' increase minus the total decrease. For example, 100 + 30 - 10 = 120.
                            ' This row comes before rows 7 and 9 in the same forward pass, so they
                            ' read the updated value.
                            FilterTable.Rows(i)("金额") = FilterTable.Compute("SUM(金额)", "项目一='1、固定资产年初原值'") + _
                            FilterTable.Compute("SUM(金额)", "项目一='2、固定资产原值增加数' AND 项目二='合计'") - _
                            FilterTable.Compute("SUM(金额)", "项目一='3、固定资产原值减少数' AND 项目二='合计'")
                        ElseIf True = (FilterTable.Rows(i)("项目一") = "7、固定资产净值" Or FilterTable.Rows(i)("项目一") = "9、固定资产净额") Then
                            ' Takes the amount two rows up minus the amount one row up. With 120
                            ' and 45 above, the result is 75. This relies on the fixed line order
                            ' of the report.
                            FilterTable.Rows(i)("金额") = FilterTable.Rows(i - 2)("金额") - FilterTable.Rows(i - 1)("金额")
                        End If
                    Next

                    ' Free merging joins equal neighbouring cells in any row or column where
                    ' merging is allowed.
                    C1FlexGrid1.AllowMerging = AllowMergingEnum.Free

                    C1FlexGrid1.Cols("项目一").AllowMerging = True
                    C1FlexGrid1.Rows(1).AllowMerging = True
                    ' Allows merging in the last six grid rows so that repeated captions there can
                    ' join.
                    For i As Int16 = C1FlexGrid1.Rows.Count - 6 To C1FlexGrid1.Rows.Count - 1
                        C1FlexGrid1.Rows(i).AllowMerging = True
                    Next

                Case "折旧费用分配表"
                    Dim newrowgx As DataRow = FilterTable.NewRow

                    newrowgx("汇总项目") = "合  计"
                    newrowgx("金额") = FilterTable.Compute("SUM(金额)", Nothing)

                    ' The grand total is added before the subtotal loop so that its sum covers
                    ' only detail rows.
                    FilterTable.Rows.Add(newrowgx)

                    ' Uses the same bottom-up subtotal insertion as the 变动情况表 case, with a single
                    ' amount column.
                    For i As Int16 = FilterTable.Rows.Count - 1 To 0 Step -1
                        If i > 0 Then
                            If FilterTable.Rows(i)("汇总项目") <> FilterTable.Rows(i - 1)("汇总项目") Then
                                newrowgx = FilterTable.NewRow
                                newrowgx("汇总项目") = FilterTable.Rows(i - 1)("汇总项目").ToString
                                ' The 小  计 label goes in 费用科目代码, the column that BackColorRow is
                                ' given below.
                                newrowgx("费用科目代码") = "小  计"
                                newrowgx("金额") = FilterTable.Compute("SUM(金额)", "汇总项目='" & FilterTable.Rows(i - 1)("汇总项目").ToString & "'")
                                FilterTable.Rows.InsertAt(newrowgx, i)
                            End If
                        End If
                    Next
                    C1FlexGrid1.DataSource = FilterTable

                    FieldSet()

                    C1FlexGrid1.AllowMerging = AllowMergingEnum.RestrictAll

                    ' The header caption comes from the 汇总项目 control on the 折旧费用分配表 form.
                    C1FlexGrid1.Rows(0)("汇总项目") = Frm固定资产_折旧费用分配表.汇总项目.Text
                    C1FlexGrid1.Cols("汇总项目").AllowMerging = True

                    ' Passes the column where the subtotal rows carry their 小  计 label.
                    BackColorRow("费用科目代码")

                Case "固定资产明细账"
                    ' 余额 runs down the lines from 期初余额; 本期合计 sums the lines of its month and 本年累计
                    ' those of its year up to that month.
                    Dim 余额() As Double = {0, 0, 0}
                    ' The three balance groups; column names are built by joining a group name
                    ' with 余额, 借方 or 贷方.
                    Dim 组() As String = {"原值", "累计折旧", "减值准备"}
                    ' Rows are processed in table order, so each opening row must come before its
                    ' own lines and summary rows.
                    For Each R As DataRow In FilterTable.Rows
                        ' An N=0 row resets the running balances from its own 余额 cells; an empty
                        ' cell counts as 0.
                        If R("N") = 0 Then
                            For k As Integer = 0 To 2
                                余额(k) = IIf(IsDBNull(R(组(k) & "余额")), 0, R(组(k) & "余额"))
                            Next
                        ElseIf R("N") = 1 Then
                            ' An N=1 line moves each balance. For example, 原值 1000 with a debit of
                            ' 200 and a credit of 50 becomes 1150. 累计折旧 300 with a credit of 40
                            ' becomes 300 + (-1)(0 - 40) = 340.
                            For k As Integer = 0 To 2
                                ' 原值 is a debit balance, 累计折旧 and 减值准备 are credit balances.
                                余额(k) += IIf(k = 0, 1, -1) * (IIf(IsDBNull(R(组(k) & "借方")), 0, R(组(k) & "借方")) - IIf(IsDBNull(R(组(k) & "贷方")), 0, R(组(k) & "贷方")))
                            Next
                        Else
                            ' Any other N value marks a summary row. The summary ends on the row's
                            ' own date.
                            Dim 止 As Date = CDate(R("日期"))
                            ' N=2 starts the range on the first day of that month; any other
                            ' summary value starts it on the first of January of that year.
                            Dim 起 As Date = IIf(R("N") = 2, DateSerial(止.Year, 止.Month, 1), DateSerial(止.Year, 1, 1))
                            For Each 列 As String In New String() {"原值借方", "原值贷方", "累计折旧借方", "累计折旧贷方", "减值准备借方", "减值准备贷方"}
                                Dim 合计 As Double = 0
                                For Each D As DataRow In FilterTable.Rows
                                    ' Only N=1 lines with both a date and an amount inside the
                                    ' range are added. Summary rows never count themselves or each
                                    ' other.
                                    If D("N") = 1 AndAlso Not IsDBNull(D("日期")) AndAlso Not IsDBNull(D(列)) AndAlso CDate(D("日期")).Date >= 起 AndAlso CDate(D("日期")).Date <= 止 Then 合计 += D(列)
                                Next
                                ' The summary cell is overwritten with the total; with no line in
                                ' range it becomes 0.
                                R(列) = 合计
                            Next
                        End If
                        ' Every row, including summary rows, shows the running balances reached so
                        ' far.
                        For k As Integer = 0 To 2
                            R(组(k) & "余额") = 余额(k)
                        Next
                        ' 净值 is 原值 minus 累计折旧. With the figures above, 1150 - 340 = 810.
                        R("净值") = 余额(0) - 余额(1)
                        ' 净额 also subtracts 减值准备; with 减值准备 at 10, it would be 800.
                        R("净额") = 余额(0) - 余额(1) - 余额(2)
                    Next
                    C1FlexGrid1.DataSource = FilterTable

                    FieldSet()

                    ' RestrictAll merges equal neighbouring header cells. Group captions in row 0
                    ' merge across their columns.
                    C1FlexGrid1.Rows.Fixed = 2
                    C1FlexGrid1.AllowMerging = AllowMergingEnum.RestrictAll

                    ' Row 1 repeats the single-level captions so that these columns merge into one
                    ' tall header cell.
                    C1FlexGrid1.Rows(1)("日期") = "日期"
                    C1FlexGrid1.Cols("日期").AllowMerging = True

                    C1FlexGrid1.Rows(1)("凭证字号") = "凭证字号"
                    C1FlexGrid1.Cols("凭证字号").AllowMerging = True

                    C1FlexGrid1.Rows(1)("摘要") = "摘要"
                    C1FlexGrid1.Cols("摘要").AllowMerging = True

                    C1FlexGrid1.Rows(1)("资产编码") = "资产编码"
                    C1FlexGrid1.Cols("资产编码").AllowMerging = True

                    C1FlexGrid1.Rows(1)("资产名称") = "资产名称"
                    C1FlexGrid1.Cols("资产名称").AllowMerging = True

                    ' Row 0 merging joins the three identical group captions written below across
                    ' their columns.
                    C1FlexGrid1.Rows(0).AllowMerging = True

                    C1FlexGrid1.Rows(0)("原值借方") = "原值"
                    C1FlexGrid1.Rows(0)("原值贷方") = "原值"
                    C1FlexGrid1.Rows(0)("原值余额") = "原值"

                    C1FlexGrid1.Rows(1)("原值借方") = "借方"
                    C1FlexGrid1.Rows(1)("原值贷方") = "贷方"
                    C1FlexGrid1.Rows(1)("原值余额") = "余额"

                    C1FlexGrid1.Rows(0)("累计折旧借方") = "累计折旧"
                    C1FlexGrid1.Rows(0)("累计折旧贷方") = "累计折旧"
                    C1FlexGrid1.Rows(0)("累计折旧余额") = "累计折旧"

                    C1FlexGrid1.Rows(1)("累计折旧借方") = "借方"
                    C1FlexGrid1.Rows(1)("累计折旧贷方") = "贷方"
                    C1FlexGrid1.Rows(1)("累计折旧余额") = "余额"

                    C1FlexGrid1.Rows(0)("减值准备借方") = "减值准备"
                    C1FlexGrid1.Rows(0)("减值准备贷方") = "减值准备"
                    C1FlexGrid1.Rows(0)("减值准备余额") = "减值准备"

                    C1FlexGrid1.Rows(1)("减值准备借方") = "借方"
                    C1FlexGrid1.Rows(1)("减值准备贷方") = "贷方"
                    C1FlexGrid1.Rows(1)("减值准备余额") = "余额"

                    ' 净值, 净额 and 数量 have no group caption; giving row 1 the same text makes each a
                    ' single tall header.
                    C1FlexGrid1.Rows(1)("净值") = "净值"


                    C1FlexGrid1.Cols("净值").AllowMerging = True

                    C1FlexGrid1.Rows(1)("净额") = "净额"
                    C1FlexGrid1.Cols("净额").AllowMerging = True

                    C1FlexGrid1.Rows(1)("数量") = "数量"
                    C1FlexGrid1.Cols("数量").AllowMerging = True


                    ' Passes 摘要 to BackColorRow.
                    BackColorRow("摘要")

                Case "固定资产折旧明细表"
                    ' The N=1 row after each group is its 小计; a group with no asset in the report is
                    ' dropped.
                    For i As Int16 = FilterTable.Rows.Count - 1 To 0 Step -1
                        ' Walking bottom up keeps RemoveAt from shifting rows that have not been
                        ' visited yet.
                        If FilterTable.Rows(i)("N") = 1 Then
                            ' N=0 rows are the asset lines, so the filter picks only the detail
                            ' rows of this N=1 row's group.
                            Dim 条件 As String = "N=0 AND 汇总项目='" & FilterTable.Rows(i)("汇总项目").ToString & "'"
                            ' No detail row in the group means the subtotal would sum nothing, so
                            ' the row is removed.
                            If FilterTable.Select(条件).Length = 0 Then
                                FilterTable.Rows.RemoveAt(i)
                            Else
                                ' The existing N=1 row is turned into the subtotal in place
                                ' instead of inserting a new one.
                                FilterTable.Rows(i)("资产编码") = "小  计"
                                ' Each of the sixteen amount columns gets the sum of that group's
                                ' N=0 rows. The subtotal row itself has N=1, so it is never
                                ' included.
                                For Each 列 As String In New String() {"原值期初余额", "原值借方", "原值贷方", "原值期末余额", "累计折旧期初余额", "累计折旧借方", "累计折旧贷方", "累计折旧期末余额", "期初净值", "期末净值", "减值准备期初余额", "减值准备借方", "减值准备贷方", "减值准备期末余额", "期初净额", "期末净额"}
                                    FilterTable.Rows(i)(列) = FilterTable.Compute("SUM(" & 列 & ")", 条件)
                                Next
                            End If
                        End If
                    Next
                    C1FlexGrid1.DataSource = FilterTable

                    FieldSet()

                    ' Same two-level header scheme as the 变动情况表 case, with the captions taken from
                    ' the same form's 汇总项目 control.
                    C1FlexGrid1.Rows.Fixed = 2
                    C1FlexGrid1.AllowMerging = AllowMergingEnum.RestrictAll

                    C1FlexGrid1.Rows(0)("汇总项目") = Frm固定资产变动情况表.汇总项目.Text
                    C1FlexGrid1.Rows(1)("汇总项目") = Frm固定资产变动情况表.汇总项目.Text
                    C1FlexGrid1.Cols("汇总项目").AllowMerging = True


                    C1FlexGrid1.Rows(1)("资产编码") = "资产编码"
                    C1FlexGrid1.Cols("资产编码").AllowMerging = True

                    C1FlexGrid1.Rows(1)("资产名称") = "资产名称"
                    C1FlexGrid1.Cols("资产名称").AllowMerging = True

                    ' 使用寿命, 已使用寿命 and 月折旧率 have no group caption, so both header rows get the same
                    ' text and merge vertically.
                    C1FlexGrid1.Rows(1)("使用寿命") = "使用寿命"
                    C1FlexGrid1.Cols("使用寿命").AllowMerging = True

                    C1FlexGrid1.Rows(1)("已使用寿命") = "已使用寿命"
                    C1FlexGrid1.Cols("已使用寿命").AllowMerging = True

                    C1FlexGrid1.Rows(1)("月折旧率") = "月折旧率"
                    C1FlexGrid1.Cols("月折旧率").AllowMerging = True

                    C1FlexGrid1.Rows(0).AllowMerging = True

                    C1FlexGrid1.Rows(0)("原值期初余额") = "原值"
                    C1FlexGrid1.Rows(0)("原值借方") = "原值"
                    C1FlexGrid1.Rows(0)("原值贷方") = "原值"
                    C1FlexGrid1.Rows(0)("原值期末余额") = "原值"

                    C1FlexGrid1.Rows(1)("原值期初余额") = "期初余额"
                    C1FlexGrid1.Rows(1)("原值借方") = "借方"
                    C1FlexGrid1.Rows(1)("原值贷方") = "贷方"
                    C1FlexGrid1.Rows(1)("原值期末余额") = "期末余额"

                    C1FlexGrid1.Rows(0)("累计折旧期初余额") = "累计折旧"
                    C1FlexGrid1.Rows(0)("累计折旧借方") = "累计折旧"
                    C1FlexGrid1.Rows(0)("累计折旧贷方") = "累计折旧"
                    C1FlexGrid1.Rows(0)("累计折旧期末余额") = "累计折旧"

                    C1FlexGrid1.Rows(1)("累计折旧期初余额") = "期初余额"
                    C1FlexGrid1.Rows(1)("累计折旧借方") = "借方"
                    C1FlexGrid1.Rows(1)("累计折旧贷方") = "贷方"
                    C1FlexGrid1.Rows(1)("累计折旧期末余额") = "期末余额"

                    C1FlexGrid1.Rows(0)("减值准备期初余额") = "减值准备"
                    C1FlexGrid1.Rows(0)("减值准备借方") = "减值准备"
                    C1FlexGrid1.Rows(0)("减值准备贷方") = "减值准备"
                    C1FlexGrid1.Rows(0)("减值准备期末余额") = "减值准备"

                    C1FlexGrid1.Rows(1)("减值准备期初余额") = "期初余额"
                    C1FlexGrid1.Rows(1)("减值准备借方") = "借方"
                    C1FlexGrid1.Rows(1)("减值准备贷方") = "贷方"
                    C1FlexGrid1.Rows(1)("减值准备期末余额") = "期末余额"

                    C1FlexGrid1.Rows(0)("期初净值") = "净值"
                    C1FlexGrid1.Rows(0)("期末净值") = "净值"
                    C1FlexGrid1.Rows(0)("期初净额") = "净额"
                    C1FlexGrid1.Rows(0)("期末净额") = "净额"

                    C1FlexGrid1.Rows(1)("期初净值") = "期初净值"
                    C1FlexGrid1.Rows(1)("期末净值") = "期末净值"
                    C1FlexGrid1.Rows(1)("期初净额") = "期初净额"
                    C1FlexGrid1.Rows(1)("期末净额") = "期末净额"

                    BackColorRow("资产编码")

                Case "固定资产折旧汇总表"
                    ' This summary report adds only a grand total, with no group subtotals.
                    Dim newrowhz As DataRow = FilterTable.NewRow

                    newrowhz("汇总项目") = "合  计"
                    newrowhz("期初原值") = FilterTable.Compute("SUM(期初原值)", Nothing)
                    newrowhz("期初累计折旧") = FilterTable.Compute("SUM(期初累计折旧)", Nothing)
                    newrowhz("期初净值") = FilterTable.Compute("SUM(期初净值)", Nothing)
                    newrowhz("期初减值准备") = FilterTable.Compute("SUM(期初减值准备)", Nothing)
                    newrowhz("期初净额") = FilterTable.Compute("SUM(期初净额)", Nothing)
                    newrowhz("本期折旧额") = FilterTable.Compute("SUM(本期折旧额)", Nothing)
                    newrowhz("期末原值") = FilterTable.Compute("SUM(期末原值)", Nothing)
                    newrowhz("期末累计折旧") = FilterTable.Compute("SUM(期末累计折旧)", Nothing)
                    newrowhz("期末净值") = FilterTable.Compute("SUM(期末净值)", Nothing)
                    newrowhz("期末减值准备") = FilterTable.Compute("SUM(期末减值准备)", Nothing)
                    newrowhz("期末净额") = FilterTable.Compute("SUM(期末净额)", Nothing)

                    ' All twelve sums are taken before this row is added, so none of them includes
                    ' it.
                    FilterTable.Rows.Add(newrowhz)

                    C1FlexGrid1.DataSource = FilterTable

                    FieldSet()

                    C1FlexGrid1.Rows.Fixed = 2
                    C1FlexGrid1.AllowMerging = AllowMergingEnum.RestrictAll

                    C1FlexGrid1.Rows(0)("汇总项目") = Frm固定资产变动情况表.汇总项目.Text
                    C1FlexGrid1.Rows(1)("汇总项目") = Frm固定资产变动情况表.汇总项目.Text
                    C1FlexGrid1.Cols("汇总项目").AllowMerging = True
                    ' With the same text in both header rows, 本期折旧额 becomes one tall header
                    ' between the 期初 and 期末 groups.
                    C1FlexGrid1.Cols("本期折旧额").AllowMerging = True

                    C1FlexGrid1.Rows(0).AllowMerging = True

                    C1FlexGrid1.Rows(0)("期初原值") = "期初"
                    C1FlexGrid1.Rows(0)("期初累计折旧") = "期初"
                    C1FlexGrid1.Rows(0)("期初净值") = "期初"
                    C1FlexGrid1.Rows(0)("期初减值准备") = "期初"
                    C1FlexGrid1.Rows(0)("期初净额") = "期初"
                    C1FlexGrid1.Rows(1)("期初原值") = "期初原值"
                    C1FlexGrid1.Rows(1)("期初累计折旧") = "期初累计折旧"
                    C1FlexGrid1.Rows(1)("期初净值") = "期初净值"
                    C1FlexGrid1.Rows(1)("期初减值准备") = "期初减值准备"
                    C1FlexGrid1.Rows(1)("期初净额") = "期初净额"

                    ' Both header rows get the same caption so that this cell merges vertically.
                    C1FlexGrid1.Rows(0)("本期折旧额") = "本期折旧额"
                    C1FlexGrid1.Rows(1)("本期折旧额") = "本期折旧额"

                    C1FlexGrid1.Rows(0)("期末原值") = "期末"
                    C1FlexGrid1.Rows(0)("期末累计折旧") = "期末"
                    C1FlexGrid1.Rows(0)("期末净值") = "期末"
                    C1FlexGrid1.Rows(0)("期末减值准备") = "期末"
                    C1FlexGrid1.Rows(0)("期末净额") = "期末"
                    C1FlexGrid1.Rows(1)("期末原值") = "期末原值"
                    C1FlexGrid1.Rows(1)("期末累计折旧") = "期末累计折旧"
                    C1FlexGrid1.Rows(1)("期末净值") = "期末净值"
                    C1FlexGrid1.Rows(1)("期末减值准备") = "期末减值准备"
                    C1FlexGrid1.Rows(1)("期末净额") = "期末净额"

                    BackColorRow("汇总项目")

                Case "固定资产数量统计表"
                    ' Quantity and original value get a grand total first, then subtotals by the
                    ' same bottom-up insertion.
                    Dim newrowsl As DataRow = FilterTable.NewRow

                    newrowsl("汇总项目") = "合  计"
                    newrowsl("数量") = FilterTable.Compute("SUM(数量)", Nothing)
                    newrowsl("原值") = FilterTable.Compute("SUM(原值)", Nothing)

                    FilterTable.Rows.Add(newrowsl)

                    For i As Int16 = FilterTable.Rows.Count - 1 To 0 Step -1
                        If i > 0 Then
                            If FilterTable.Rows(i)("汇总项目") <> FilterTable.Rows(i - 1)("汇总项目") Then
                                newrowsl = FilterTable.NewRow
                                newrowsl("汇总项目") = FilterTable.Rows(i - 1)("汇总项目").ToString
                                ' Here the 小  计 label goes in 计量单位, which is also the column
                                ' passed to BackColorRow.
                                newrowsl("计量单位") = "小  计"
                                newrowsl("数量") = FilterTable.Compute("SUM(数量)", "汇总项目='" & FilterTable.Rows(i - 1)("汇总项目").ToString & "'")
                                newrowsl("原值") = FilterTable.Compute("SUM(原值)", "汇总项目='" & FilterTable.Rows(i - 1)("汇总项目").ToString & "'")

                                FilterTable.Rows.InsertAt(newrowsl, i)
                            End If
                        End If
                    Next

                    C1FlexGrid1.DataSource = FilterTable

                    FieldSet()

                    ' Only one header row here, so only the 汇总项目 column merges, joining equal
                    ' neighbouring cells down the data.
                    C1FlexGrid1.AllowMerging = AllowMergingEnum.RestrictAll

                    C1FlexGrid1.Cols("汇总项目").AllowMerging = True
                    ' Takes its header caption from the 变动情况表 form, not from this report's own
                    ' form.
                    C1FlexGrid1.Rows(0)("汇总项目") = Frm固定资产变动情况表.汇总项目.Text

                    BackColorRow("计量单位")

                Case "变动历史记录表"
                    ' No totals: the history rows are bound exactly as prepared.
                    C1FlexGrid1.DataSource = FilterTable
                    FieldSet()

                Case "固定资产到期提示表"

                    ' A single grand-total row labelled in 资产编码, the column passed to
                    ' BackColorRow.
                    Dim newrowdq As DataRow = FilterTable.NewRow

                    newrowdq("资产编码") = "合  计"
                    newrowdq("原值") = FilterTable.Compute("SUM(原值)", Nothing)
                    newrowdq("累计折旧") = FilterTable.Compute("SUM(累计折旧)", Nothing)
                    newrowdq("净值") = FilterTable.Compute("SUM(净值)", Nothing)
                    newrowdq("减值准备") = FilterTable.Compute("SUM(减值准备)", Nothing)
                    newrowdq("净额") = FilterTable.Compute("SUM(净额)", Nothing)
                    newrowdq("预计净残值") = FilterTable.Compute("SUM(预计净残值)", Nothing)
                    newrowdq("本期折旧额") = FilterTable.Compute("SUM(本期折旧额)", Nothing)

                    FilterTable.Rows.Add(newrowdq)

                    C1FlexGrid1.DataSource = FilterTable

                    FieldSet()
                    BackColorRow("资产编码")
                Case "固定资产处理情况表"
                    ' Grand total first, then group subtotals, so the total never counts a
                    ' subtotal.
                    Dim newrowcl As DataRow = FilterTable.NewRow

                    newrowcl("汇总项目") = "合  计"
                    newrowcl("原值") = FilterTable.Compute("SUM(原值)", Nothing)
                    newrowcl("累计折旧") = FilterTable.Compute("SUM(累计折旧)", Nothing)
                    newrowcl("清理费用") = FilterTable.Compute("SUM(清理费用)", Nothing)
                    newrowcl("残值收入") = FilterTable.Compute("SUM(残值收入)", Nothing)

                    FilterTable.Rows.Add(newrowcl)

                    For i As Int16 = FilterTable.Rows.Count - 1 To 0 Step -1
                        If i > 0 Then
                            If FilterTable.Rows(i)("汇总项目") <> FilterTable.Rows(i - 1)("汇总项目") Then
                                newrowcl = FilterTable.NewRow
                                newrowcl("汇总项目") = FilterTable.Rows(i - 1)("汇总项目").ToString
                                ' The subtotal sums disposal amounts, clearing costs and residual
                                ' income for the group above the key change.
                                newrowcl("资产编码") = "小  计"
                                newrowcl("原值") = FilterTable.Compute("SUM(原值)", "汇总项目='" & FilterTable.Rows(i - 1)("汇总项目").ToString & "'")
                                newrowcl("累计折旧") = FilterTable.Compute("SUM(累计折旧)", "汇总项目='" & FilterTable.Rows(i - 1)("汇总项目").ToString & "'")
                                newrowcl("清理费用") = FilterTable.Compute("SUM(清理费用)", "汇总项目='" & FilterTable.Rows(i - 1)("汇总项目").ToString & "'")
                                newrowcl("残值收入") = FilterTable.Compute("SUM(残值收入)", "汇总项目='" & FilterTable.Rows(i - 1)("汇总项目").ToString & "'")

                                FilterTable.Rows.InsertAt(newrowcl, i)
                            End If
                        End If
                    Next

                    C1FlexGrid1.DataSource = FilterTable
                    FieldSet()
                    C1FlexGrid1.AllowMerging = AllowMergingEnum.RestrictAll

                    C1FlexGrid1.Cols("汇总项目").AllowMerging = True
                    ' The header caption comes from the 折旧费用分配表 form's 汇总项目 control.
                    C1FlexGrid1.Rows(0)("汇总项目") = Frm固定资产_折旧费用分配表.汇总项目.Text

                    BackColorRow("资产编码")
                Case "固定资产构成分析表"
                    ' Shares are worked out before any total or subtotal row exists, so each SUM
                    ' covers only asset rows.
                    For i As Int16 = 0 To FilterTable.Rows.Count - 1
                        If FilterTable.Rows(i)("资产编码") <> "小  计" Then
                            ' The row's 期末原值 divided by its group's total. A row of 100 in a group
                            ' summing to 400 gets 0.25.
                            FilterTable.Rows(i)("占该资产类别%") = FilterTable.Rows(i)("期末原值") / FilterTable.Compute("SUM(期末原值)", "汇总项目='" & FilterTable.Rows(i)("汇总项目").ToString & "'")
                            ' The same value divided by the total over all rows. With an overall
                            ' 1000, the row above gets 0.1.
                            FilterTable.Rows(i)("占总固定资产%") = FilterTable.Rows(i)("期末原值") / FilterTable.Compute("SUM(期末原值)", Nothing)
                        End If
                    Next

                    ' The grand total is added after the shares, so it does not change the
                    ' denominators used above.
                    Dim newrowgc As DataRow = FilterTable.NewRow

                    newrowgc("汇总项目") = "合  计"
                    newrowgc("期末原值") = FilterTable.Compute("SUM(期末原值)", Nothing)
                    ' The whole set is all fixed assets, so its share is set to 1 rather than
                    ' computed.
                    newrowgc("占总固定资产%") = 1

                    FilterTable.Rows.Add(newrowgc)

                    For i As Int16 = FilterTable.Rows.Count - 1 To 0 Step -1
                        If i > 0 Then
                            If FilterTable.Rows(i)("汇总项目") <> FilterTable.Rows(i - 1)("汇总项目") Then
                                newrowgc = FilterTable.NewRow
                                newrowgc("汇总项目") = FilterTable.Rows(i - 1)("汇总项目").ToString
                                newrowgc("资产编码") = "小  计"
                                newrowgc("期末原值") = FilterTable.Compute("SUM(期末原值)", "汇总项目='" & FilterTable.Rows(i - 1)("汇总项目").ToString & "'")
                                ' A group is all of its own category, so its share is 1.
                                newrowgc("占该资产类别%") = 1
                                ' The group's share of the total is the sum of its rows' shares,
                                ' for example 0.25 + 0.15 = 0.4. The column name contains %, so
                                ' the expression needs square brackets.
                                newrowgc("占总固定资产%") = FilterTable.Compute("SUM([占总固定资产%])", "汇总项目='" & FilterTable.Rows(i - 1)("汇总项目").ToString & "'")
                                FilterTable.Rows.InsertAt(newrowgc, i)
                            End If
                        End If
                    Next

                    C1FlexGrid1.DataSource = FilterTable
                    FieldSet()
                    C1FlexGrid1.AllowMerging = AllowMergingEnum.RestrictAll

                    C1FlexGrid1.Cols("汇总项目").AllowMerging = True
                    C1FlexGrid1.Rows(0)("汇总项目") = Frm固定资产变动情况表.汇总项目.Text
                    BackColorRow("资产编码")

                Case "附属设备明细表"
                    ' Quantity and amount get a grand total labelled in 资产编码.
                    Dim newrowfs As DataRow = FilterTable.NewRow
                    newrowfs("资产编码") = "合  计"
                    newrowfs("数量") = FilterTable.Compute("SUM(数量)", Nothing)
                    newrowfs("金额") = FilterTable.Compute("SUM(金额)", Nothing)

                    FilterTable.Rows.Add(newrowfs)

                    C1FlexGrid1.DataSource = FilterTable

                    FieldSet()

                    C1FlexGrid1.AllowMerging = AllowMergingEnum.RestrictAll

                    ' Merging both key columns joins repeated asset codes and names on adjacent
                    ' rows.
                    C1FlexGrid1.Cols("资产编码").AllowMerging = True
                    C1FlexGrid1.Cols("资产名称").AllowMerging = True

                    BackColorRow("资产编码")

            End Select

        Catch ex As Exception
            ' Any error is shown in a message box and the method returns. Rows already added to
            ' FilterTable stay there, and the grid keeps whatever binding and formatting were
            ' reached.
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
