Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports C1.Win.C1FlexGrid

''' <summary>
''' 出纳管理的账表窗口。FrmMain 每次点击新建一个，标题决定内容：
''' 出纳初始数据（账户管理：现金和银行存款账户、对应的会计科目与期初余额，可引入总账数据）；
''' 现金日记账、银行日记账、银行对账单（按账户和日期逐笔录入，逐笔显示余额；日记账可从总账引入）；
''' 现金日报表、银行存款日报表、银行对账日报表、资金月报表、银行存款余额调节表、长期未达账。
''' 过滤用 Frm出纳管理_对账过滤（账户、起止日期），列的布局取自 列属性（按位置对应）。
''' </summary>
Partial Public Class Frm出纳管理账表
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    Private Cmd As OleDbCommand
    Private Myreader As OleDbDataReader
    Private MyTable As DataTable
    ''' <summary>
    ''' One filter dialog is kept for the form's whole life, so the account and dates chosen stay in
    ''' place between clicks on 过滤.
    ''' </summary>
    Private Frm过滤 As New Frm出纳管理_对账过滤
    ''' <summary>
    ''' 期初行 and 合计行 are the opening-balance and total rows added to the journal and statement views.
    ''' They are Nothing for every other title, so handlers treat 合计行 IsNot Nothing as meaning a
    ''' running-balance view. Identity checks against them keep these rows out of saving, deleting
    ''' and editing.
    ''' </summary>
    Private 期初行 As DataRow
    Private 合计行 As DataRow
    ''' <summary>
    ''' An empty 账户代码 means all accounts. It is set from the filter's account text in 过滤_Click.
    ''' </summary>
    Private 账户代码 As String = ""
    Private 起始日期, 终止日期 As Date
    '出纳管理当前期间的第一天：日记账中更早的记录属于已结账的期间，不能再改
    Private 当期起始 As Date
    '打印
    Private Frm打印预览 As Frm打印预览
    ''' <summary>
    ''' PageNo and RowBegin carry position from one PrintPage call to the next. BeginPrint resets
    ''' them for each preview or print run.
    ''' </summary>
    Private Pd As PrintDocument
    Private PageNo As Integer
    Private RowBegin As Integer
    Private LinePen As New Pen(Color.Black, 0.25F)
    Private LeftAlign As New StringFormat
    Private RightAlign As New StringFormat
    Private CenterAlign As New StringFormat

    Private Function 是日记账() As Boolean
        ' Only the two journal titles allow importing from the ledger and lock entries dated
        ' before the current period.
        Return Me.Text = "现金日记账" Or Me.Text = "银行日记账"
    End Function

    ''' <summary>
    ''' Maps the title to the table that holds its editable records. Every report title falls
    ''' through to 出纳日记账, which the delete step relies on.
    ''' </summary>
    Private Function 表名() As String
        Select Case Me.Text
            Case "出纳初始数据" : Return "账户管理"
            Case "银行对账单" : Return "银行对账单"
            Case Else : Return "出纳日记账"
        End Select
    End Function

    Private Shared Function 数(ByVal X As Object) As Double
        ' Nothing and DBNull both count as 0. This covers SUMs over no rows, scalars with no
        ' matching row, and blank grid cells.
        If X Is Nothing OrElse IsDBNull(X) Then Return 0
        Return CDbl(X)
    End Function

    ''' <summary>账户在截止日期（不含当日）以前的余额：出纳初始数据的期初余额加上以前各笔的借方减贷方。</summary>
    Friend Shared Function 账户余额(ByVal 表 As String, ByVal 代码 As String, ByVal 截止日期 As Date) As Double
        ' Statement balances start from their own opening field, 对账单期初余额. Journal balances start
        ' from 期初余额.
        Dim C As New OleDbCommand("SELECT " & IIf(表 = "银行对账单", "对账单期初余额", "期初余额") & " FROM 账户管理 WHERE 账户代码=?", FrmLogin.SystemCon)
        C.Parameters.AddWithValue("@账户代码", 代码)
        Dim 余额 As Double = 数(C.ExecuteScalar)
        ' Only entries strictly before the cutoff are summed, so passing day D gives the balance
        ' at the start of D, and callers pass D plus one day for the end of D. Example: opening
        ' 500 plus a 200 debit and a 50 credit before the cutoff gives 650.
        C = New OleDbCommand("SELECT SUM(借方金额)-SUM(贷方金额) FROM " & 表 & " WHERE 账户代码=? AND 日期<?", FrmLogin.SystemCon)
        C.Parameters.AddWithValue("@账户代码", 代码)
        C.Parameters.AddWithValue("@日期", 截止日期.Date)
        Return 余额 + 数(C.ExecuteScalar)
    End Function

    '起（含）止（不含）两日之间的借方合计、贷方合计、借方笔数、贷方笔数
    Private Function 合计(ByVal 表 As String, ByVal 代码 As String, ByVal 起 As Date, ByVal 止 As Date) As Double()
        ' The four slots are debit total, credit total, debit count and credit count, in that
        ' order. The range includes the start date and excludes the end date.
        Dim 结果(3) As Double
        ' A row is counted on a side when its amount on that side is nonzero. A row with both
        ' amounts filled therefore counts once on each side.
        Cmd = New OleDbCommand("SELECT SUM(借方金额) AS 借方,SUM(贷方金额) AS 贷方,SUM(IIF(借方金额<>0,1,0)) AS 借方笔数,SUM(IIF(贷方金额<>0,1,0)) AS 贷方笔数 FROM " & 表 & " WHERE 账户代码=? AND 日期>=? AND 日期<?", FrmLogin.SystemCon)
        Cmd.Parameters.AddWithValue("@账户代码", 代码)
        Cmd.Parameters.AddWithValue("@起", 起.Date)
        Cmd.Parameters.AddWithValue("@止", 止.Date)
        Myreader = Cmd.ExecuteReader
        ' The aggregate query yields one row. When nothing matches, its null sums become 0 through
        ' 数.
        While Myreader.Read
            For I As Integer = 0 To 3
                结果(I) = 数(Myreader(I))
            Next
        End While
        Myreader.Close()
        Return 结果
    End Function

    '报表所列的账户：启用的账户，按类别（""为全部类别），过滤选了某个账户时只列它
    Private Function 账户清单(ByVal 类别 As String) As DataTable
        Dim T As New DataTable
        Dim Adp As New OleDbDataAdapter
        ' OleDb parameters are positional, so each "(column=? OR ?='')" pair takes the same value
        ' twice. The four values are added in the order category, category, code, code, and an
        ' empty value disables its condition.
        Adp.SelectCommand = New OleDbCommand("SELECT 账户代码,账户名称,账户类别 FROM 账户管理 WHERE 启用=TRUE AND (账户类别=? OR ?='') AND (账户代码=? OR ?='') ORDER BY 账户代码", FrmLogin.SystemCon)
        For Each 值 As String In New String() {类别, 类别, 账户代码, 账户代码}
            Adp.SelectCommand.Parameters.AddWithValue("?", 值)
        Next
        Adp.Fill(T)
        Return T
    End Function

    '过滤期间内有记录的日子
    Private Function 日期清单(ByVal 代码 As String, ByVal ParamArray 表() As String) As List(Of Date)
        Dim 结果 As New List(Of Date)
        For Each B As String In 表
            ' BETWEEN includes both filter dates.
            Cmd = New OleDbCommand("SELECT DISTINCT 日期 FROM " & B & " WHERE 账户代码=? AND 日期 BETWEEN ? AND ?", FrmLogin.SystemCon)
            Cmd.Parameters.AddWithValue("@账户代码", 代码)
            Cmd.Parameters.AddWithValue("@起始日期", 起始日期)
            Cmd.Parameters.AddWithValue("@终止日期", 终止日期)
            Myreader = Cmd.ExecuteReader
            While Myreader.Read
                ' Dates from all the named tables are merged without repeats and then sorted, so a
                ' day with activity in either table appears once.
                If Not 结果.Contains(CDate(Myreader(0)).Date) Then 结果.Add(CDate(Myreader(0)).Date)
            End While
            Myreader.Close()
        Next
        结果.Sort()
        Return 结果
    End Function

    Private Sub Frm出纳管理账表_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Try
            ' Add, delete and save appear only for the editable titles: initial data, the two
            ' journals and the bank statement. The grid's editing switch follows the same test.
            Dim 编辑 As Boolean = (Me.Text = "出纳初始数据" Or 是日记账() Or Me.Text = "银行对账单")
            新增.Visible = 编辑 : 删除.Visible = 编辑 : 保存.Visible = 编辑
            引入日记账.Visible = 是日记账()
            引入总账数据.Visible = (Me.Text = "出纳初始数据")
            过滤.Visible = (Me.Text <> "出纳初始数据")
            C1FlexGrid1.AllowEditing = 编辑
            If Me.Text = "出纳初始数据" Then
                查询()
                Exit Sub
            End If
            ' 过滤窗口的标题一经设定即填入本期的起止日期和银行存款账户；现金和全部账户在这里换上。
            Frm过滤.Text = Me.Text
            Frm过滤.包含已勾对记录.Visible = False
            ' For the cash titles and the monthly fund report the account list is rebuilt. The
            ' "?='资金月报表'" term makes the category test always true for the monthly report, so that
            ' report lists every enabled account.
            If Me.Text = "现金日记账" Or Me.Text = "现金日报表" Or Me.Text = "资金月报表" Then
                Frm过滤.账户.Items.Clear()
                Cmd = New OleDbCommand("SELECT (账户代码+' - '+账户名称) AS 账户 FROM 账户管理 WHERE (账户类别='现金' OR ?='资金月报表') AND 启用=TRUE ORDER BY 账户代码", FrmLogin.SystemCon)
                Cmd.Parameters.AddWithValue("@标题", Me.Text)
                Myreader = Cmd.ExecuteReader
                While Myreader.Read
                    Frm过滤.账户.Items.Add(Myreader("账户"))
                End While
                Myreader.Close()
            End If
            Select Case Me.Text
                Case "现金日报表", "银行存款日报表", "银行对账日报表", "资金月报表", "长期未达账"
                    ' Summary reports get "<全部>" at the top, which 过滤_Click turns into an empty
                    ' code meaning all accounts. The reconciliation statement is not in this list,
                    ' so it always runs for one chosen account.
                    Frm过滤.账户.Items.Insert(0, "<全部>")
            End Select
            ' The first entry is preselected. The following PerformClick opens the filter at once,
            ' and the first query runs only if the user confirms it.
            If Frm过滤.账户.Items.Count > 0 Then Frm过滤.账户.SelectedIndex = 0
            过滤.PerformClick()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 过滤_Click(ByVal sender As Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 过滤.Click
        Try
            If Frm过滤.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' Empty account text means the dialog offered no accounts.
                If Frm过滤.账户.Text = "" Then
                    MsgBox("没有可选的账户，请先在出纳初始数据中增加账户！", MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
                账户代码 = IIf(Frm过滤.账户.Text = "<全部>", "", Split(Frm过滤.账户.Text, " - ")(0))
                查询()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    '按标题生成表格
    Private Sub 查询()
        起始日期 = Frm过滤.起始日期.Value.Date
        终止日期 = Frm过滤.终止日期.Value.Date
        ' The current period is reread on every query, so a closing done elsewhere takes effect on
        ' the next refresh. Its first day is the cutoff used by 已锁定, 新增 and 保存.
        Cmd = New OleDbCommand("SELECT 出纳管理当前期间 FROM 账套设置", FrmLogin.SystemCon)
        当期起始 = CDate(Cmd.ExecuteScalar)
        期初行 = Nothing
        合计行 = Nothing
        ' This status-bar text also becomes the filter line printed under the report title.
        FrmMdi.Msg.Text = IIf(Me.Text = "出纳初始数据", "", "账户：" & Frm过滤.账户.Text & "    日期：" & 起始日期.ToShortDateString & " 至 " & 终止日期.ToShortDateString)
        Select Case Me.Text
            Case "出纳初始数据"
                MyTable = New DataTable(Me.Text)
                Dim Adp As New OleDbDataAdapter
                Adp.SelectCommand = New OleDbCommand("SELECT ID,账户代码,账户名称,账户类别,科目代码,期初余额,对账单期初余额,启用 FROM 账户管理 ORDER BY 账户代码", FrmLogin.SystemCon)
                Adp.Fill(MyTable)
            Case "现金日记账", "银行日记账", "银行对账单"
                日记账()
            Case "现金日报表", "银行存款日报表"
                日报表()
            Case "银行对账日报表"
                对账日报表()
            Case "资金月报表"
                资金月报表()
            Case "银行存款余额调节表"
                余额调节表()
            Case "长期未达账"
                长期未达账()
        End Select
        ' FieldSet walks the grid's columns, so it must run after the table is bound.
        C1FlexGrid1.DataSource = MyTable
        FieldSet()
        Select Case Me.Text
            Case "出纳初始数据"
                ' Grid columns are addressed by the table's own ordinals, and in the initial data
                ' query ordinal 3 is 账户类别.
                C1FlexGrid1.Cols(3).ComboList = "现金|银行存款"
            Case "现金日记账", "银行日记账", "银行对账单"
                C1FlexGrid1.Cols(MyTable.Columns("结算方式").Ordinal).ComboList = 项目列表("结算方式")
                If 是日记账() Then C1FlexGrid1.Cols(MyTable.Columns("凭证字").Ordinal).ComboList = 项目列表("凭证字")
        End Select
        '期初、合计与调节后的行着色
        For I As Integer = 1 To C1FlexGrid1.Rows.Count - 1
            ' Any row with a text cell reading 期初余额, 本期合计 or 合  计, or starting with 调节后, is
            ' shaded. The report builders must keep writing exactly these labels for their total
            ' rows to be picked out.
            For Each 列 As DataColumn In MyTable.Columns
                If 列.DataType Is GetType(String) Then
                    Dim S As String = C1FlexGrid1(I, 列.Ordinal).ToString
                    If S = "期初余额" Or S = "本期合计" Or S = "合  计" Or S.StartsWith("调节后") Then C1FlexGrid1.Rows(I).StyleNew.BackColor = Color.FromArgb(255, 255, 218)
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Each item name is preceded by "|", which is the separator the grid's ComboList uses. Items
    ''' follow the table's 排序 order.
    ''' </summary>
    Private Function 项目列表(ByVal 表 As String) As String
        Dim 列表 As String = ""
        Cmd = New OleDbCommand("SELECT 项目名称 FROM " & 表 & " ORDER BY 排序", FrmLogin.SystemCon)
        Myreader = Cmd.ExecuteReader
        While Myreader.Read
            列表 &= "|" & Myreader("项目名称").ToString
        End While
        Myreader.Close()
        Return 列表
    End Function

    '现金日记账、银行日记账、银行对账单：期初余额行、所选账户在过滤日期内的各笔、本期合计行
    Private Sub 日记账()
        ' The last selected column is the match link to the other table: 日记账ID for statements and
        ' 对账单ID for journals. Zero means not yet matched.
        If Me.Text = "银行对账单" Then
            Cmd = New OleDbCommand("SELECT ID,日期,摘要,结算方式,结算号,借方金额,贷方金额,日记账ID FROM 银行对账单 WHERE 账户代码=? AND 日期 BETWEEN ? AND ? ORDER BY 日期,ID", FrmLogin.SystemCon)
        Else
            Cmd = New OleDbCommand("SELECT ID,日期,凭证字,凭证号,摘要,结算方式,结算号,借方金额,贷方金额,对账单ID FROM 出纳日记账 WHERE 账户代码=? AND 日期 BETWEEN ? AND ? ORDER BY 日期,ID", FrmLogin.SystemCon)
        End If
        Cmd.Parameters.AddWithValue("@账户代码", 账户代码)
        Cmd.Parameters.AddWithValue("@起始日期", 起始日期)
        Cmd.Parameters.AddWithValue("@终止日期", 终止日期)
        MyTable = New DataTable(Me.Text)
        Dim Adp As New OleDbDataAdapter
        Adp.SelectCommand = Cmd
        Adp.Fill(MyTable)
        ' 勾对列 is the index of that last link column. Inserting 余额 at this index pushes the link
        ' one place right, which is why the loop reads 勾对列 + 1. For example, with ten journal
        ' columns the link moves from 9 to 10.
        Dim 勾对列 As Integer = MyTable.Columns.Count - 1
        MyTable.Columns.Add("余额", GetType(Double)).SetOrdinal(勾对列)
        MyTable.Columns.Add("已勾对", GetType(Boolean))
        For Each R As DataRow In MyTable.Rows
            R("已勾对") = 数(R(勾对列 + 1)) <> 0
        Next
        期初行 = MyTable.NewRow
        期初行("日期") = 起始日期
        期初行("摘要") = "期初余额"
        期初行("余额") = 账户余额(表名, 账户代码, 起始日期)
        ' The opening row goes first and carries the balance before the start date. 计算余额 starts
        ' from it.
        MyTable.Rows.InsertAt(期初行, 0)
        合计行 = MyTable.NewRow
        合计行("日期") = 终止日期
        合计行("摘要") = "本期合计"
        ' The total row stays last. 新增 inserts new entries just before it.
        MyTable.Rows.Add(合计行)
        计算余额()
        ' AcceptChanges marks every loaded row, including the two added rows and their computed
        ' balances, as Unchanged. 保存 then writes only rows edited afterwards.
        MyTable.AcceptChanges()
    End Sub

    '按表中次序逐笔结出余额，并合计借贷方
    Private Sub 计算余额()
        ' The running balance follows table order, not date order, so a newly added or re-dated
        ' entry counts where it sits until the next query re-sorts by date and ID. Example:
        ' opening 1,000, debit 300 gives 1,300, and a credit 200 then gives 1,100. The total row
        ' shows debit 300, credit 200 and balance 1,100.
        Dim 余额 As Double = 数(期初行("余额"))
        Dim 借方 As Double = 0
        Dim 贷方 As Double = 0
        For Each R As DataRow In MyTable.Rows
            If R Is 期初行 Or R Is 合计行 Then Continue For
            借方 += 数(R("借方金额"))
            贷方 += 数(R("贷方金额"))
            余额 += 数(R("借方金额")) - 数(R("贷方金额"))
            ' The balance is written only when it differs, so rows whose balance did not move stay
            ' Unchanged and 保存 skips them.
            If 数(R("余额")) <> 余额 Or IsDBNull(R("余额")) Then R("余额") = 余额
        Next
        合计行("借方金额") = 借方
        合计行("贷方金额") = 贷方
        合计行("余额") = 余额
    End Sub

    Private Sub 日报表()
        MyTable = New DataTable(Me.Text)
        MyTable.Columns.Add("日期", GetType(Date))
        For Each 列 As String In New String() {"账户代码", "账户名称"}
            MyTable.Columns.Add(列, GetType(String))
        Next
        MyTable.Columns.Add("上日余额", GetType(Double))
        MyTable.Columns.Add("本日收入", GetType(Double))
        MyTable.Columns.Add("收入笔数", GetType(Integer))
        MyTable.Columns.Add("本日支出", GetType(Double))
        MyTable.Columns.Add("支出笔数", GetType(Integer))
        MyTable.Columns.Add("本日余额", GetType(Double))
        For Each A As DataRow In 账户清单(IIf(Me.Text = "现金日报表", "现金", "银行存款")).Rows
            For Each D As Date In 日期清单(A("账户代码"), "出纳日记账")
                ' The day's totals cover D up to but not including D+1. The row fills receipts,
                ' receipt count, payments and payment count from slots 0, 2, 1 and 3.
                Dim H() As Double = 合计("出纳日记账", A("账户代码"), D, D.AddDays(1))
                ' The previous-day balance is the balance before D, and the day's balance adds
                ' receipts and subtracts payments. Example: 800 + 200 − 50 = 950.
                Dim 上日 As Double = 账户余额("出纳日记账", A("账户代码"), D)
                MyTable.Rows.Add(D, A("账户代码"), A("账户名称"), 上日, H(0), H(2), H(1), H(3), 上日 + H(0) - H(1))
            Next
        Next
        ' Rows are built account by account. Passing them through a sorted view reorders them by
        ' date, then by account.
        MyTable = New DataView(MyTable, "", "日期,账户代码", DataViewRowState.CurrentRows).ToTable
        Dim R As DataRow = MyTable.NewRow
        R("账户代码") = "合  计"
        For Each 列 As String In New String() {"本日收入", "收入笔数", "本日支出", "支出笔数"}
            ' Only flows and counts are totalled, so the balance cells of the total row stay
            ' empty. An empty report gets zeros.
            R(列) = IIf(MyTable.Rows.Count = 0, 0, MyTable.Compute("SUM(" & 列 & ")", Nothing))
        Next
        MyTable.Rows.Add(R)
    End Sub

    Private Sub 对账日报表()
        MyTable = New DataTable(Me.Text)
        MyTable.Columns.Add("日期", GetType(Date))
        For Each 列 As String In New String() {"账户代码", "账户名称"}
            MyTable.Columns.Add(列, GetType(String))
        Next
        For Each 列 As String In New String() {"日记账收入", "日记账支出", "日记账余额", "对账单收入", "对账单支出", "对账单余额", "差额"}
            MyTable.Columns.Add(列, GetType(Double))
        Next
        For Each A As DataRow In 账户清单("银行存款").Rows
            For Each D As Date In 日期清单(A("账户代码"), "出纳日记账", "银行对账单")
                Dim H() As Double = 合计("出纳日记账", A("账户代码"), D, D.AddDays(1))
                Dim B() As Double = 合计("银行对账单", A("账户代码"), D, D.AddDays(1))
                ' Both balances use a D+1 cutoff, so they are end-of-day figures. The difference
                ' is journal minus statement, e.g. 5,000 − 4,800 = 200.
                Dim 日记账余额 As Double = 账户余额("出纳日记账", A("账户代码"), D.AddDays(1))
                Dim 对账单余额 As Double = 账户余额("银行对账单", A("账户代码"), D.AddDays(1))
                MyTable.Rows.Add(D, A("账户代码"), A("账户名称"), H(0), H(1), 日记账余额, B(0), B(1), 对账单余额, 日记账余额 - 对账单余额)
            Next
        Next
        MyTable = New DataView(MyTable, "", "日期,账户代码", DataViewRowState.CurrentRows).ToTable
        Dim R As DataRow = MyTable.NewRow
        R("账户代码") = "合  计"
        For Each 列 As String In New String() {"日记账收入", "日记账支出", "对账单收入", "对账单支出"}
            R(列) = IIf(MyTable.Rows.Count = 0, 0, MyTable.Compute("SUM(" & 列 & ")", Nothing))
        Next
        MyTable.Rows.Add(R)
    End Sub

    Private Sub 资金月报表()
        MyTable = New DataTable(Me.Text)
        For Each 列 As String In New String() {"账户代码", "账户名称", "账户类别"}
            MyTable.Columns.Add(列, GetType(String))
        Next
        For Each 列 As String In New String() {"期初余额", "本期收入", "本期支出", "期末余额"}
            MyTable.Columns.Add(列, GetType(Double))
        Next
        For Each A As DataRow In 账户清单("").Rows
            ' The period runs from the start date up to but not including the day after the end
            ' date, so the end date's entries count.
            Dim H() As Double = 合计("出纳日记账", A("账户代码"), 起始日期, 终止日期.AddDays(1))
            Dim 期初 As Double = 账户余额("出纳日记账", A("账户代码"), 起始日期)
            MyTable.Rows.Add(A("账户代码"), A("账户名称"), A("账户类别"), 期初, H(0), H(1), 期初 + H(0) - H(1))
        Next
        Dim R As DataRow = MyTable.NewRow
        R("账户代码") = "合  计"
        For Each 列 As String In New String() {"期初余额", "本期收入", "本期支出", "期末余额"}
            R(列) = IIf(MyTable.Rows.Count = 0, 0, MyTable.Compute("SUM(" & 列 & ")", Nothing))
        Next
        MyTable.Rows.Add(R)
    End Sub

    ''' <summary>
    ''' 截至终止日期：日记账余额加银行已收企业未收、减银行已付企业未付；对账单余额加企业已收银行未收、
    ''' 减企业已付银行未付。未达账是到终止日期为止未勾对的各笔，逐笔列出；两个调节后余额相等即账实相符。
    ''' </summary>
    Private Sub 余额调节表()
        MyTable = New DataTable(Me.Text)
        MyTable.Columns.Add("项目", GetType(String))
        MyTable.Columns.Add("日期", GetType(Date))
        MyTable.Columns.Add("摘要", GetType(String))
        MyTable.Columns.Add("结算号", GetType(String))
        MyTable.Columns.Add("金额", GetType(Double))
        ' Each side starts from its own balance at the end of the end date. It then adds or
        ' subtracts entries the other side recorded that are still unmatched.
        For Each 方 As String In New String() {"日记账", "对账单"}
            Dim 本表 As String = IIf(方 = "日记账", "出纳日记账", "银行对账单")
            Dim 对方表 As String = IIf(方 = "日记账", "银行对账单", "出纳日记账")
            Dim 余额 As Double = 账户余额(本表, 账户代码, 终止日期.AddDays(1))
            MyTable.Rows.Add(IIf(方 = "日记账", "银行存款日记账余额", "银行对账单余额"), DBNull.Value, "", "", 余额)
            '对方记了而本方未记的各笔：对方的借方为加项，贷方为减项
            For Each 列 As String In New String() {"借方金额", "贷方金额"}
                ' An entry counts as outstanding when its link column is 0 and the amount in the
                ' current column is nonzero. Everything up to the end date is included, whatever
                ' the start date.
                Cmd = New OleDbCommand("SELECT 日期,摘要,结算号," & 列 & " FROM " & 对方表 & " WHERE 账户代码=? AND 日期<=? AND " & IIf(对方表 = "出纳日记账", "对账单ID", "日记账ID") & "=0 AND " & 列 & "<>0 ORDER BY 日期,ID", FrmLogin.SystemCon)
                Cmd.Parameters.AddWithValue("@账户代码", 账户代码)
                Cmd.Parameters.AddWithValue("@终止日期", 终止日期)
                ' The label is built from the parts: on the journal side, statement debits become
                ' "加：银行已收企业未收" and statement credits become "减：银行已付企业未付".
                Dim 项目 As String = IIf(列 = "借方金额", "加：", "减：") & IIf(对方表 = "银行对账单", "银行", "企业") & IIf(列 = "借方金额", "已收", "已付") & IIf(对方表 = "银行对账单", "企业", "银行") & IIf(列 = "借方金额", "未收", "未付")
                Myreader = Cmd.ExecuteReader
                While Myreader.Read
                    MyTable.Rows.Add(项目, Myreader("日期"), Myreader("摘要"), Myreader("结算号"), Myreader(列))
                    余额 += IIf(列 = "借方金额", 1, -1) * 数(Myreader(列))
                End While
                Myreader.Close()
            Next
            MyTable.Rows.Add("调节后的" & IIf(方 = "日记账", "日记账", "对账单") & "余额", DBNull.Value, "", "", 余额)
        Next
    End Sub

    '起始日期以前至今仍未勾对的日记账和对账单，未达天数算到终止日期
    Private Sub 长期未达账()
        MyTable = New DataTable(Me.Text)
        For Each 列 As String In New String() {"来源", "账户代码"}
            MyTable.Columns.Add(列, GetType(String))
        Next
        MyTable.Columns.Add("日期", GetType(Date))
        For Each 列 As String In New String() {"摘要", "结算方式", "结算号"}
            MyTable.Columns.Add(列, GetType(String))
        Next
        MyTable.Columns.Add("借方金额", GetType(Double))
        MyTable.Columns.Add("贷方金额", GetType(Double))
        MyTable.Columns.Add("未达天数", GetType(Integer))
        For Each A As DataRow In 账户清单("银行存款").Rows
            For Each 表 As String In New String() {"出纳日记账", "银行对账单"}
                ' This looks for unmatched entries dated before the start date, so anything shown
                ' has stayed outstanding through the whole filter period.
                Cmd = New OleDbCommand("SELECT 日期,摘要,结算方式,结算号,借方金额,贷方金额 FROM " & 表 & " WHERE 账户代码=? AND 日期<? AND " & IIf(表 = "出纳日记账", "对账单ID", "日记账ID") & "=0 ORDER BY 日期,ID", FrmLogin.SystemCon)
                Cmd.Parameters.AddWithValue("@账户代码", A("账户代码"))
                Cmd.Parameters.AddWithValue("@起始日期", 起始日期)
                Myreader = Cmd.ExecuteReader
                While Myreader.Read
                    ' Days outstanding run from the entry date to the end date. An entry 40 days
                    ' before the end date shows 40.
                    MyTable.Rows.Add(IIf(表 = "出纳日记账", "日记账", "对账单"), A("账户代码"), Myreader("日期"), Myreader("摘要"), Myreader("结算方式"), Myreader("结算号"), Myreader("借方金额"), Myreader("贷方金额"), DateDiff(DateInterval.Day, CDate(Myreader("日期")), 终止日期))
                End While
                Myreader.Close()
            Next
        Next
        Dim R As DataRow = MyTable.NewRow
        R("来源") = "合  计"
        For Each 列 As String In New String() {"借方金额", "贷方金额"}
            R(列) = IIf(MyTable.Rows.Count = 0, 0, MyTable.Compute("SUM(" & 列 & ")", Nothing))
        Next
        MyTable.Rows.Add(R)
    End Sub

    Private Function 行(ByVal 表格行 As Integer) As DataRow
        Return CType(C1FlexGrid1.Rows(表格行).DataSource, DataRow)
    End Function

    '已勾对的记录和已结账期间的日记账不能改动
    Private Function 已锁定(ByVal R As DataRow) As Boolean
        ' The two added rows are always locked and initial data is never locked. This order
        ' matters because the account table has no 已勾对 column. After that, matched records are
        ' locked, and journal entries before the current period are locked too. Statement entries
        ' have no period lock.
        If R Is 期初行 Or R Is 合计行 Then Return True
        If Me.Text = "出纳初始数据" Then Return False
        If CBool(IIf(IsDBNull(R("已勾对")), False, R("已勾对"))) Then Return True
        Return 是日记账() AndAlso Not IsDBNull(R("日期")) AndAlso CDate(R("日期")) < 当期起始
    End Function

    Private Sub C1FlexGrid1_StartEdit(ByVal sender As Object, ByVal e As RowColEventArgs) Handles C1FlexGrid1.StartEdit
        Try
            Dim R As DataRow = 行(e.Row)
            Select Case MyTable.Columns(e.Col).ColumnName
                ' These columns are computed or keyed by the database, so they are never edited by
                ' hand.
                Case "余额", "已勾对", "ID"
                    e.Cancel = True
                Case "账户代码"
                    ' 日记账和对账单按账户代码记账，已保存的账户不再改代码。
                    e.Cancel = Not IsDBNull(R("ID"))
                Case Else
                    e.Cancel = 已锁定(R)
            End Select
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub C1FlexGrid1_AfterEdit(ByVal sender As Object, ByVal e As RowColEventArgs) Handles C1FlexGrid1.AfterEdit
        Try
            ' Any edit in a running-balance view refreshes every balance and the totals.
            If 合计行 IsNot Nothing Then 计算余额()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 新增_Click(ByVal sender As Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 新增.Click
        Try
            If MyTable Is Nothing Then Exit Sub
            Dim R As DataRow = MyTable.NewRow
            If Me.Text = "出纳初始数据" Then
                R("账户类别") = "现金"
                R("期初余额") = 0
                R("对账单期初余额") = 0
                R("启用") = True
                MyTable.Rows.Add(R)
            Else
                ' A new entry is dated today when today falls inside the filter range, otherwise
                ' on the start date. Journals then move it up to the current period's first day if
                ' it is earlier.
                Dim 日期 As Date = IIf(Date.Today >= 起始日期 And Date.Today <= 终止日期, Date.Today, 起始日期)
                If 是日记账() And 日期 < 当期起始 Then 日期 = 当期起始
                R("日期") = 日期
                R("借方金额") = 0
                R("贷方金额") = 0
                R("已勾对") = False
                ' The new entry goes just above the total row, so the running balance counts it
                ' last.
                MyTable.Rows.InsertAt(R, MyTable.Rows.IndexOf(合计行))
                计算余额()
            End If
            ' The table index is offset by the grid's fixed header rows to select the new row.
            C1FlexGrid1.Row = MyTable.Rows.IndexOf(R) + C1FlexGrid1.Rows.Fixed
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 删除_Click(ByVal sender As Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 删除.Click
        Try
            ' Rows above Fixed are headers, so selecting one deletes nothing.
            If MyTable Is Nothing OrElse C1FlexGrid1.Row < C1FlexGrid1.Rows.Fixed Then Exit Sub
            Dim R As DataRow = 行(C1FlexGrid1.Row)
            If R Is 期初行 Or R Is 合计行 Then Exit Sub
            If Me.Text = "出纳初始数据" Then
                ' An account cannot be removed while any journal or statement row still carries
                ' its code.
                For Each 表 As String In New String() {"出纳日记账", "银行对账单"}
                    Cmd = New OleDbCommand("SELECT COUNT(*) FROM " & 表 & " WHERE 账户代码=?", FrmLogin.SystemCon)
                    Cmd.Parameters.AddWithValue("@账户代码", R("账户代码").ToString)
                    If 数(Cmd.ExecuteScalar) > 0 Then
                        MsgBox("该账户已有日记账或对账单记录，不能删除！", MsgBoxStyle.Exclamation)
                        Exit Sub
                    End If
                Next
            ElseIf 已锁定(R) Then
                MsgBox(IIf(R("已勾对"), "已勾对的记录不能删除！", "已结账期间的记录不能删除！"), MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            If MsgBox("是否删除选定的记录？", MsgBoxStyle.Question Or MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                ' A row never saved has no ID, so it is only dropped from the table.
                If Not IsDBNull(R("ID")) Then
                    Cmd = New OleDbCommand("DELETE FROM " & 表名() & " WHERE ID=?", FrmLogin.SystemCon)
                    Cmd.Parameters.AddWithValue("@ID", R("ID"))
                    Cmd.ExecuteNonQuery()
                End If
                MyTable.Rows.Remove(R)
                If 合计行 IsNot Nothing Then 计算余额()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 保存_Click(ByVal sender As Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 保存.Click
        Try
            If MyTable Is Nothing Then Exit Sub
            ' Codes are trimmed before the duplicate check. For example, "1001 " and "1001" count
            ' as the same code.
            Dim 代码 As New List(Of String)
            ' Every row is checked before anything is written, so one bad row stops the whole save
            ' with nothing stored.
            For Each R As DataRow In MyTable.Rows
                If R Is 期初行 Or R Is 合计行 Then Continue For
                If Me.Text = "出纳初始数据" Then
                    If R("账户代码").ToString.Trim = "" Then
                        MsgBox("账户代码不能为空！", MsgBoxStyle.Exclamation)
                        Exit Sub
                    End If
                    If 代码.Contains(R("账户代码").ToString.Trim) Then
                        MsgBox("账户代码""" & R("账户代码").ToString.Trim & """重复！", MsgBoxStyle.Exclamation)
                        Exit Sub
                    End If
                    代码.Add(R("账户代码").ToString.Trim)
                    If R("账户类别").ToString <> "现金" And R("账户类别").ToString <> "银行存款" Then
                        MsgBox("账户类别只能是现金或银行存款！", MsgBoxStyle.Exclamation)
                        Exit Sub
                    End If
                ElseIf R.RowState <> DataRowState.Unchanged Then
                    If IsDBNull(R("日期")) Then
                        MsgBox("日期不能为空！", MsgBoxStyle.Exclamation)
                        Exit Sub
                    End If
                    If 是日记账() And CDate(R("日期")) < 当期起始 Then
                        MsgBox("日期不能早于出纳管理当前期间！", MsgBoxStyle.Exclamation)
                        Exit Sub
                    End If
                End If
            Next
            For Each R As DataRow In MyTable.Rows
                ' The second pass writes only changed rows. It inserts when the ID is empty and
                ' updates otherwise.
                If R Is 期初行 Or R Is 合计行 Or R.RowState = DataRowState.Unchanged Then Continue For
                Dim 值 As New List(Of Object)
                Select Case Me.Text
                    Case "出纳初始数据"
                        If IsDBNull(R("ID")) Then
                            Cmd = New OleDbCommand("INSERT INTO 账户管理 (账户代码,账户名称,账户类别,科目代码,期初余额,对账单期初余额,启用) VALUES (?,?,?,?,?,?,?)", FrmLogin.SystemCon)
                        Else
                            Cmd = New OleDbCommand("UPDATE 账户管理 SET 账户代码=?,账户名称=?,账户类别=?,科目代码=?,期初余额=?,对账单期初余额=?,启用=? WHERE ID=?", FrmLogin.SystemCon)
                        End If
                        值.AddRange(New Object() {R("账户代码").ToString.Trim, R("账户名称").ToString, R("账户类别").ToString, R("科目代码").ToString, 数(R("期初余额")), 数(R("对账单期初余额")), CBool(IIf(IsDBNull(R("启用")), False, R("启用")))})
                    Case "银行对账单"
                        If IsDBNull(R("ID")) Then
                            Cmd = New OleDbCommand("INSERT INTO 银行对账单 (日期,摘要,结算方式,结算号,借方金额,贷方金额,账户代码) VALUES (?,?,?,?,?,?,?)", FrmLogin.SystemCon)
                        Else
                            Cmd = New OleDbCommand("UPDATE 银行对账单 SET 日期=?,摘要=?,结算方式=?,结算号=?,借方金额=?,贷方金额=?,账户代码=? WHERE ID=?", FrmLogin.SystemCon)
                        End If
                        值.AddRange(New Object() {CDate(R("日期")).Date, R("摘要").ToString, R("结算方式").ToString, R("结算号").ToString, 数(R("借方金额")), 数(R("贷方金额")), 账户代码})
                    Case Else
                        If IsDBNull(R("ID")) Then
                            Cmd = New OleDbCommand("INSERT INTO 出纳日记账 (日期,凭证字,凭证号,摘要,结算方式,结算号,借方金额,贷方金额,账户代码) VALUES (?,?,?,?,?,?,?,?,?)", FrmLogin.SystemCon)
                        Else
                            Cmd = New OleDbCommand("UPDATE 出纳日记账 SET 日期=?,凭证字=?,凭证号=?,摘要=?,结算方式=?,结算号=?,借方金额=?,贷方金额=?,账户代码=? WHERE ID=?", FrmLogin.SystemCon)
                        End If
                        值.AddRange(New Object() {CDate(R("日期")).Date, R("凭证字").ToString, CInt(数(R("凭证号"))), R("摘要").ToString, R("结算方式").ToString, R("结算号").ToString, 数(R("借方金额")), 数(R("贷方金额")), 账户代码})
                End Select
                ' Parameters are positional, so the values must follow the order of the "?" marks.
                ' For an update, the ID is added last to match "WHERE ID=?".
                If Not IsDBNull(R("ID")) Then 值.Add(R("ID"))
                For Each V As Object In 值
                    Cmd.Parameters.AddWithValue("?", V)
                Next
                Cmd.ExecuteNonQuery()
            Next
            查询()
            MsgBox("保存成功！", MsgBoxStyle.Information)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    '出纳初始数据：所选账户对应总账的一个明细科目，期初余额取该科目的期初余额（按借方计）
    Private Sub 引入总账数据_Click(ByVal sender As Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 引入总账数据.Click
        Try
            If MyTable Is Nothing OrElse C1FlexGrid1.Row < C1FlexGrid1.Rows.Fixed Then
                MsgBox("请先选择账户！", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            Dim R As DataRow = 行(C1FlexGrid1.Row)
            Dim Frm As New Frm引入总账数据
            If Frm.ShowDialog = Windows.Forms.DialogResult.OK And Frm.起始科目.Text <> "" Then
                ' The subject code is the text before the first space of the chosen item.
                Dim 科目代码 As String = Frm.起始科目.Text.Split(" "c)(0)
                Cmd = New OleDbCommand("SELECT 借贷方向,期初余额 FROM 会计科目 WHERE 科目代码=?", FrmLogin.SystemCon)
                Cmd.Parameters.AddWithValue("@科目代码", 科目代码)
                Myreader = Cmd.ExecuteReader
                If Myreader.Read Then
                    R("科目代码") = 科目代码
                    ' Subjects with credit direction have their opening balance negated, so the
                    ' account holds a debit-positive figure, e.g. credit 300 becomes -300. Only
                    ' the grid changes until 保存 runs.
                    R("期初余额") = IIf(Myreader("借贷方向").ToString = "贷", -1, 1) * 数(Myreader("期初余额"))
                    Myreader.Close()
                Else
                    Myreader.Close()
                    MsgBox("科目不存在！", MsgBoxStyle.Exclamation)
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    '日记账：把所选账户对应科目在总账中的凭证行引入为日记账（已引入过的凭证行不再引入）
    Private Sub 引入日记账_Click(ByVal sender As Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 引入日记账.Click
        Try
            If 账户代码 = "" Then Exit Sub
            Cmd = New OleDbCommand("SELECT 允许从总账引入日记账 FROM 账套设置", FrmLogin.SystemCon)
            If Cmd.ExecuteScalar <> True Then
                MsgBox("账套设置不允许从总账引入日记账！", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            Cmd = New OleDbCommand("SELECT 科目代码 FROM 账户管理 WHERE 账户代码=?", FrmLogin.SystemCon)
            Cmd.Parameters.AddWithValue("@账户代码", 账户代码)
            Dim 科目代码 As String = Cmd.ExecuteScalar.ToString
            If 科目代码 = "" Then
                MsgBox("账户没有对应的会计科目，请先在出纳初始数据中引入总账数据！", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            Dim Frm As New Frm引入日记账
            ' The import range starts no earlier than the current period's first day. A start the
            ' user moves earlier is refused below.
            Frm.起始日期.Value = IIf(起始日期 < 当期起始, 当期起始, 起始日期)
            Frm.终止日期.Value = 终止日期
            If Frm.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub
            If Frm.起始日期.Value.Date < 当期起始 Then
                MsgBox("起始日期不能早于出纳管理当前期间！", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            ' Voided voucher lines are skipped. So are lines whose ID already appears in
            ' 出纳日记账.记账凭证ID, which is what stops a second import from duplicating entries.
            Dim SQL As String = "SELECT ID,日期,凭证字,凭证号,摘要,结算方式,结算号,借方金额,贷方金额 FROM 记账凭证 WHERE 科目代码=? AND 日期 BETWEEN ? AND ? AND 作废标志=FALSE AND ID NOT IN (SELECT 记账凭证ID FROM 出纳日记账)"
            Dim 值 As New List(Of Object)(New Object() {科目代码, Frm.起始日期.Value.Date, Frm.终止日期.Value.Date})
            ' Selection index 0 adds no condition. Extra values are appended in the same order as
            ' their placeholders.
            If Frm.凭证字.SelectedIndex > 0 Then
                SQL &= " AND 凭证字=? AND 凭证号 BETWEEN ? AND ?"
                值.AddRange(New Object() {Frm.凭证字.Text, CInt(Frm.起始凭证号.Value), CInt(Frm.终止凭证号.Value)})
            End If
            If Frm.制单人.SelectedIndex > 0 Then
                SQL &= " AND 制单人=?"
                值.Add(Frm.制单人.Text)
            End If
            ' r11 and r12 limit the import to unposted or posted vouchers, and r21 and r22 to
            ' unaudited or audited ones. When neither of a pair is checked, no condition is added.
            If Frm.r11.Checked Then SQL &= " AND 过账标志=FALSE"
            If Frm.r12.Checked Then SQL &= " AND 过账标志=TRUE"
            If Frm.r21.Checked Then SQL &= " AND 审核标志=FALSE"
            If Frm.r22.Checked Then SQL &= " AND 审核标志=TRUE"
            Cmd = New OleDbCommand(SQL & " ORDER BY 日期,凭证字,凭证号", FrmLogin.SystemCon)
            For Each V As Object In 值
                Cmd.Parameters.AddWithValue("?", V)
            Next
            Dim 笔数 As Integer = 0
            Myreader = Cmd.ExecuteReader
            While Myreader.Read
                ' A separate command does the insert for each row while the reader stays open on
                ' Cmd. Values are added in column order, so the voucher line's ID lands in 记账凭证ID.
                Dim Cmd1 As New OleDbCommand("INSERT INTO 出纳日记账 (账户代码,日期,凭证字,凭证号,摘要,结算方式,结算号,借方金额,贷方金额,记账凭证ID) VALUES (?,?,?,?,?,?,?,?,?,?)", FrmLogin.SystemCon)
                Cmd1.Parameters.AddWithValue("@账户代码", 账户代码)
                For Each 列 As String In New String() {"日期", "凭证字", "凭证号", "摘要", "结算方式", "结算号", "借方金额", "贷方金额", "ID"}
                    Cmd1.Parameters.AddWithValue("@" & 列, Myreader(列))
                Next
                Cmd1.ExecuteNonQuery()
                笔数 += 1
            End While
            Myreader.Close()
            查询()
            MsgBox("共引入" & 笔数 & "笔日记账！", MsgBoxStyle.Information)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 关闭_Click(ByVal sender As Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 关闭.Click
        Me.Close()
    End Sub

    Private Sub 列属性_Click(ByVal sender As Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 列属性.Click
        Try
            Dim Newfrm As New Frm列属性
            Newfrm.Text = Me.Text
            If Newfrm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                If MyTable IsNot Nothing Then FieldSet()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub C1FlexGrid1_AfterResizeColumn(ByVal sender As Object, ByVal e As RowColEventArgs) Handles C1FlexGrid1.AfterResizeColumn
        Try
            ' The width is stored per form title and column name, and FieldSet applies it on the
            ' next load.
            Cmd = New OleDbCommand("UPDATE 列属性 SET 列宽=? WHERE 所属窗体=? AND 列名=?", FrmLogin.SystemCon)
            Cmd.Parameters.AddWithValue("@列宽", C1FlexGrid1.Cols(e.Col).Width)
            Cmd.Parameters.AddWithValue("@所属窗体", Me.Text)
            Cmd.Parameters.AddWithValue("@列名", C1FlexGrid1.Cols(e.Col).Name)
            Cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    '列属性 的各行按次序对应表格的 0、1、2……列
    Private Sub FieldSet()
        ' 列属性 rows, in 排序 order, are matched to grid columns 0, 1, 2… by position. The loop stops
        ' when either runs out, so each title's rows must follow its table's column order.
        Cmd = New OleDbCommand("SELECT 列名,列宽,显示,数据类型 FROM 列属性 WHERE 所属窗体=? ORDER BY 排序 ASC", FrmLogin.SystemCon)
        Cmd.Parameters.AddWithValue("@所属窗体", Me.Text)
        Myreader = Cmd.ExecuteReader
        Dim I As Integer = 0
        Do While Myreader.Read() And I < C1FlexGrid1.Cols.Count
            C1FlexGrid1.Cols(I).Name = Myreader("列名")
            C1FlexGrid1.Cols(I).Caption = Myreader("列名")
            C1FlexGrid1.Cols(I).Width = Myreader("列宽")
            C1FlexGrid1.Cols(I).Visible = Myreader("显示")
            C1FlexGrid1.Cols(I).TextAlignFixed = TextAlignEnum.CenterCenter
            ' The data type picks the display format and alignment. An unlisted type leaves both
            ' as they were.
            Select Case Myreader("数据类型")
                Case "日期"
                    C1FlexGrid1.Cols(I).Format = "yyyy-MM-dd"
                    C1FlexGrid1.Cols(I).TextAlign = TextAlignEnum.CenterCenter
                Case "实数"
                    C1FlexGrid1.Cols(I).Format = "N2"
                    C1FlexGrid1.Cols(I).TextAlign = TextAlignEnum.RightCenter
                Case "整数"
                    C1FlexGrid1.Cols(I).TextAlign = TextAlignEnum.RightCenter
                Case "是/否"
                    C1FlexGrid1.Cols(I).TextAlign = TextAlignEnum.CenterCenter
                Case "文本"
                    C1FlexGrid1.Cols(I).TextAlign = TextAlignEnum.LeftCenter
            End Select
            I += 1
        Loop
        Myreader.Close()
    End Sub

    Private Sub 导出_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 导出.Click
        Try
            Dim SaveFile As New SaveFileDialog
            SaveFile.Filter = "Microsoft Excel(*.xls)|*.xls|文本文件 (*.txt)|*.txt"
            SaveFile.AddExtension = True
            SaveFile.FileName = Me.Text
            If SaveFile.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Select Case SaveFile.FilterIndex
                    Case 1
                        Dim xlBook As New C1.C1Excel.C1XLBook
                        Dim xlSheet As C1.C1Excel.XLSheet = xlBook.Sheets(0)
                        xlSheet.Name = Me.Text
                        ' The header goes in sheet row 0 and grid row R is copied to sheet row R.
                        ' Hidden columns keep their place but are hidden and left empty.
                        For C As Integer = 0 To C1FlexGrid1.Cols.Count - 1
                            xlSheet(0, C).Value = C1FlexGrid1.Cols(C).Caption
                            xlSheet.Columns(C).Width = C1.C1Excel.C1XLBook.PixelsToTwips(C1FlexGrid1.Cols(C).Width)
                            xlSheet.Columns(C).Visible = C1FlexGrid1.Cols(C).Visible
                            For R As Integer = 1 To C1FlexGrid1.Rows.Count - 1
                                If C1FlexGrid1.Cols(C).Visible Then
                                    ' Dates are written as short-date text rather than date
                                    ' values.
                                    If C1FlexGrid1.Cols(C).DataType Is GetType(Date) And C1FlexGrid1(R, C).ToString <> "" Then
                                        xlSheet(R, C).Value = Format(C1FlexGrid1(R, C), "d")
                                    Else
                                        xlSheet(R, C).Value = C1FlexGrid1(R, C)
                                    End If
                                End If
                            Next
                        Next
                        xlBook.Save(SaveFile.FileName)
                    Case 2
                        ' The text export writes tab-separated Unicode and includes the header
                        ' cells.
                        C1FlexGrid1.SaveGrid(SaveFile.FileName, FileFormatEnum.TextTab, FileFlags.IncludeFixedCells, System.Text.Encoding.Unicode)
                End Select
                MsgBox("导出" & """" & SaveFile.FileName & """" & "成功！", MsgBoxStyle.Information)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    '页面设置：按窗体标题保存在 页面设置 中（毫米），打印和预览时读出
    Private Sub 页面设置_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 页面设置.Click
        窗口打印.页面设置(Me.Text)
    End Sub

    Private Sub 预览_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 打印.Click, 预览.Click
        Try
            Frm打印预览 = New Frm打印预览
            LeftAlign.Alignment = StringAlignment.Near : LeftAlign.LineAlignment = StringAlignment.Center : LeftAlign.FormatFlags = StringFormatFlags.LineLimit
            RightAlign.Alignment = StringAlignment.Far : RightAlign.LineAlignment = StringAlignment.Center : RightAlign.FormatFlags = StringFormatFlags.LineLimit
            CenterAlign.Alignment = StringAlignment.Center : CenterAlign.LineAlignment = StringAlignment.Center : CenterAlign.FormatFlags = StringFormatFlags.LineLimit
            Pd = 窗口打印.打印文档(Me.Text)
            ' Resetting the counters at BeginPrint means both preview and print start from grid
            ' row 1 on page 1.
            AddHandler Pd.BeginPrint, Sub()
                                          PageNo = 1 : RowBegin = 1
                                      End Sub
            AddHandler Pd.PrintPage, AddressOf Pd_PrintPage
            窗口打印.输出(Pd, Frm打印预览, e.CallerLink.Command.Name = "预览")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' 每次打印一页：标题、过滤条件、单位名称和页码，然后是表头和从 RowBegin 起的各行（只打可见列，
    ''' 列宽超出版心时按比例缩小），页脚为打印日期和操作员。
    ''' </summary>
    Private Sub Pd_PrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs)
        Try
            Dim 字体 As New Font("宋体", 9, FontStyle.Regular)
            ' Each row is 20 units tall, 140 is set aside for the header and footer, and one more
            ' row goes to the column header. Example: a margin height of 900 gives 760 \ 20 − 1 =
            ' 37 data rows. There is never fewer than one.
            Dim 每页行数 As Integer = Math.Max((e.MarginBounds.Height - 140) \ 20 - 1, 1)
            If e.PageSettings.PrinterSettings.PrintRange = PrintRange.SomePages Then
                ' For a page range, earlier pages are skipped by advancing RowBegin without
                ' drawing. The skipping never goes past the last row.
                While PageNo < e.PageSettings.PrinterSettings.FromPage And RowBegin + 每页行数 < C1FlexGrid1.Rows.Count
                    RowBegin += 每页行数
                    PageNo += 1
                End While
            End If
            Dim 列 As New List(Of Integer)
            Dim 总宽 As Integer = 0
            For I As Integer = 0 To C1FlexGrid1.Cols.Count - 1
                If C1FlexGrid1.Cols(I).Visible And C1FlexGrid1.Cols(I).Width > 0 Then
                    列.Add(I)
                    总宽 += C1FlexGrid1.Cols(I).Width
                End If
            Next
            ' When the visible columns are wider than the printable area, every width is scaled by
            ' the same factor, e.g. 1,000 into 750 gives 0.75. Math.Max keeps the division off
            ' zero.
            Dim 比例 As Single = IIf(总宽 > e.MarginBounds.Width, e.MarginBounds.Width / Math.Max(总宽, 1), 1)
            Dim 左 As Integer = e.PageSettings.Margins.Left
            Dim 上 As Integer = e.PageSettings.Margins.Top
            e.Graphics.DrawString(Me.Text, New Font("黑体", 18, FontStyle.Bold), Brushes.Black, New Rectangle(左, 上, e.MarginBounds.Width, 30), CenterAlign)
            ' The status-bar text, minus "就绪", prints as the filter line.
            e.Graphics.DrawString(FrmMdi.Msg.Text.Replace("就绪", ""), 字体, Brushes.Black, New Rectangle(左, 上 + 38, e.MarginBounds.Width, 15), LeftAlign)
            e.Graphics.DrawString("单位名称：" & FrmMdi.单位名称.Text, 字体, Brushes.Black, New Rectangle(左, 上 + 50, e.MarginBounds.Width, 20), LeftAlign)
            e.Graphics.DrawString("第 " & PageNo.ToString & " 页", 字体, Brushes.Black, New Rectangle(左, 上 + 50, e.MarginBounds.Width, 20), RightAlign)
            ' Grid row 0, the column header, is repeated on every page before that page's rows.
            Dim 行号 As New List(Of Integer)
            行号.Add(0)
            For R As Integer = RowBegin To Math.Min(RowBegin + 每页行数, C1FlexGrid1.Rows.Count) - 1
                行号.Add(R)
            Next
            Dim Y As Integer = 上 + 70
            For Each R As Integer In 行号
                Dim X As Single = 左
                For Each C As Integer In 列
                    Dim 格 As New RectangleF(X, Y, C1FlexGrid1.Cols(C).Width * 比例, 20)
                    e.Graphics.DrawRectangle(LinePen, 格.X, 格.Y, 格.Width, 格.Height)
                    Dim 文字 As String = C1FlexGrid1.GetDataDisplay(R, C)
                    Dim 对齐 As StringFormat = CenterAlign
                    If R > 0 Then
                        If C1FlexGrid1.Cols(C).TextAlign = TextAlignEnum.LeftCenter Then 对齐 = LeftAlign
                        If C1FlexGrid1.Cols(C).TextAlign = TextAlignEnum.RightCenter Then 对齐 = RightAlign
                        ' Boolean cells print as a check mark or blank.
                        If TypeOf C1FlexGrid1(R, C) Is Boolean Then 文字 = IIf(C1FlexGrid1(R, C), "√", "")
                    End If
                    e.Graphics.DrawString(文字, 字体, Brushes.Black, 格, 对齐)
                    X += 格.Width
                Next
                Y += 20
            Next
            e.Graphics.DrawString("打印日期：" & Date.Today.ToShortDateString, 字体, Brushes.Black, New Rectangle(左, Y, e.MarginBounds.Width, 30), LeftAlign)
            e.Graphics.DrawString("操作员：" & FrmMdi.操作员.Text, 字体, Brushes.Black, New Rectangle(左, Y, e.MarginBounds.Width, 30), CenterAlign)
            RowBegin += 每页行数
            ' Printing stops after the last grid row or once the page range's last page is done.
            ' The preview form then shows the final page count.
            If RowBegin >= C1FlexGrid1.Rows.Count Or (e.PageSettings.PrinterSettings.PrintRange = PrintRange.SomePages And e.PageSettings.PrinterSettings.ToPage <= PageNo) Then
                Frm打印预览.PageCount.Text = PageNo
                e.HasMorePages = False
            Else
                e.HasMorePages = True
                PageNo += 1
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
