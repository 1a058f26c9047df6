Imports System.Reflection

''' <summary>出纳管理一栏的作业：账户与期初、日记账、从总账引入、对账单与银行对账、现金盘点、出纳结账、出纳账表、基础资料。</summary>
Public Class 出纳Tests
    Inherits 账套测试

    ''' <summary>
    ''' Every link whose text matches is clicked, on any page of the 出纳管理 bar, not only the first
    ''' one found.
    ''' </summary>
    Private Sub 链接(ByVal 名称 As String)
        For Each 页 As C1.Win.C1Command.C1TopicPage In 窗体.FrmMain.出纳管理.Pages
            For Each L As C1.Win.C1Command.C1TopicLink In 页.Links
                ' OnLinkClick is protected, so it is invoked by reflection with click arguments
                ' built for the link found.
                If L.Text = 名称 Then GetType(C1.Win.C1Command.C1TopicBar).GetMethod("OnLinkClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(窗体.FrmMain.出纳管理, New Object() {New C1.Win.C1Command.C1TopicBarClickEventArgs(L)})
            Next
        Next
    End Sub

    '打开一个出纳账表窗口（标签或出纳管理栏的链接），过滤取默认（第一个账户、本期）或所给的账户
    Private Function 打开(ByVal 名称 As String, Optional ByVal 账户 As Integer = 0) As Frm出纳管理账表
        ' 账户管理 opens without the filter dialog; every other window gets the dialog answered with
        ' the account at the given index, 0 being the first.
        If 名称 <> "账户管理" Then 界面.当出现(Of Frm出纳管理_对账过滤)(Sub(f)
                                                                   f.账户.SelectedIndex = 账户
                                                                   f.BtnOK.PerformClick()
                                                               End Sub)
        ' A control on the main form with this name is clicked directly; otherwise the name is
        ' looked up as a link in the 出纳管理 bar.
        If 窗体.FrmMain.Controls.Find(名称, True).Length > 0 Then 点击(名称) Else 链接(名称)
        ' The last Frm出纳管理账表 in OpenForms is returned, taken to be the window just opened.
        Return Application.OpenForms.OfType(Of Frm出纳管理账表).Last
    End Function

    '出纳管理当前期间 2024年03月；现金账户 XJ（科目 1001，期初 500）、银行账户 YH（科目 1002，日记账与对账单期初都是 10000）
    Private Sub 准备()
        查("UPDATE 账套设置 SET 启用期间='2024年01月',出纳管理当前期间='2024年03月'")
        查("INSERT INTO 会计科目(科目代码,科目名称,科目全称,期初余额) VALUES ('1001','库存现金','库存现金',500)")
        查("INSERT INTO 会计科目(科目代码,科目名称,科目全称,期初余额) VALUES ('1002','银行存款','银行存款',10000)")
        查("INSERT INTO 账户管理(账户代码,账户名称,账户类别,科目代码,期初余额) VALUES ('XJ','库存现金','现金','1001',500)")
        查("INSERT INTO 账户管理(账户代码,账户名称,账户类别,科目代码,期初余额,对账单期初余额) VALUES ('YH','工商银行','银行存款','1002',10000,10000)")
        窗体.FrmMain.MySelItem.Row = 4
    End Sub

    ''' <summary>
    ''' The table name is put into the SQL text and is either 出纳日记账 or 银行对账单 in these tests; the
    ''' summary is always empty.
    ''' </summary>
    Private Sub 日记账(ByVal 表 As String, ByVal 账户 As String, ByVal 日期 As Date, ByVal 借方 As Double, ByVal 贷方 As Double)
        查("INSERT INTO " & 表 & "(账户代码,日期,摘要,借方金额,贷方金额) VALUES (?,?,'',?,?)", 账户, 日期, 借方, 贷方)
    End Sub

    Private Function 末行(ByVal f As Frm出纳管理账表, ByVal 列 As String) As Object
        ' The last row holds the totals checked by the report tests.
        Return f.C1FlexGrid1(f.C1FlexGrid1.Rows.Count - 1, 列)
    End Function

    '在日记账或对账单窗口里新增一笔并填写
    Private Sub 记一笔(ByVal f As Frm出纳管理账表, ByVal 日期 As Date, ByVal 摘要 As String, ByVal 借方 As Double, ByVal 贷方 As Double)
        f.新增.PerformClick()
        ' 新增 moves the current row to the new line, so the row is read only after the click.
        Dim R As Integer = f.C1FlexGrid1.Row
        f.C1FlexGrid1(R, "日期") = 日期
        f.C1FlexGrid1(R, "摘要") = 摘要
        f.C1FlexGrid1(R, "借方金额") = 借方
        f.C1FlexGrid1(R, "贷方金额") = 贷方
    End Sub

    ''' <summary>
    ''' A new account row gets its opening balance from the general ledger account chosen in the
    ''' import dialog.
    ''' </summary>
    <Fact>
    Public Sub 账户管理_新增账户并从总账引入期初余额()
        界面.运行(Sub()
                    准备()
                    Dim f = 打开("账户管理")
                    ' This window's caption is 出纳初始数据, not the name it was opened by.
                    Assert.Equal("出纳初始数据", f.Text)
                    f.新增.PerformClick()
                    Dim R As Integer = f.C1FlexGrid1.Row
                    f.C1FlexGrid1(R, "账户代码") = "XJ2"
                    f.C1FlexGrid1(R, "账户名称") = "备用金"
                    界面.当出现(Of Frm引入总账数据)(Sub(d)
                                                   ' Starting from 1001 brings in that account's
                                                   ' opening balance of 500 seeded in 准备.
                                                   d.起始科目.Text = "1001  库存现金"
                                                   d.BtnOK.PerformClick()
                                               End Sub)
                    f.引入总账数据.PerformClick()
                    f.保存.PerformClick()
                    Assert.Contains("保存成功！", 界面.消息)
                    ' The saved row must carry 500, subject 1001 and the category 现金, all filled
                    ' by the import.
                    Assert.Equal(500.0, CDbl(查("SELECT 期初余额 FROM 账户管理 WHERE 账户代码='XJ2' AND 科目代码='1001' AND 账户类别='现金'")))
                    f.Close()
                End Sub)
    End Sub

    <Fact>
    Public Sub 现金日记账_逐笔录入并结出余额()
        界面.运行(Sub()
                    准备()
                    Dim f = 打开("现金日记账")
                    记一笔(f, #3/5/2024#, "提现", 1000, 0)
                    记一笔(f, #3/8/2024#, "购办公用品", 0, 300)
                    f.保存.PerformClick()
                    Dim G = f.C1FlexGrid1
                    ' Rows start at 1 to skip the header: the opening line, the two entries and
                    ' the totals line.
                    Assert.Equal({"期初余额", "提现", "购办公用品", "本期合计"}, Enumerable.Range(1, G.Rows.Count - 1).Select(Function(i) G(i, "摘要").ToString))
                    ' 500 + 1000 = 1500, then 1500 − 300 = 1200; the totals line shows the closing
                    ' 1200.
                    Assert.Equal({500.0, 1500.0, 1200.0, 1200.0}, Enumerable.Range(1, G.Rows.Count - 1).Select(Function(i) CDbl(G(i, "余额"))))
                    ' Only the two entries are stored; the opening and totals lines exist only in
                    ' the grid, and COUNT comes back as Long.
                    Assert.Equal(2L, 查("SELECT COUNT(*) FROM 出纳日记账 WHERE 账户代码='XJ'"))
                    f.Close()
                End Sub)
    End Sub

    <Fact>
    Public Sub 银行日记账_从总账引入凭证行()
        界面.运行(Sub()
                    准备()
                    查("INSERT INTO 记账凭证(会计期间,日期,凭证字,凭证号,摘要,科目代码,借方金额,贷方金额,结算号) VALUES (2024.03,?,'收',1,'收货款','1002',2000,0,'Z01')", #3/10/2024#)
                    查("INSERT INTO 记账凭证(会计期间,日期,凭证字,凭证号,摘要,科目代码,借方金额,贷方金额) VALUES (2024.03,?,'付',1,'付房租','1002',0,800)", #3/12/2024#)
                    查("INSERT INTO 记账凭证(会计期间,日期,凭证字,凭证号,摘要,科目代码,借方金额,贷方金额) VALUES (2024.03,?,'付',1,'付房租','6602',800,0)", #3/12/2024#)
                    Dim f = 打开("银行日记账")
                    f.引入日记账.PerformClick()
                    ' The first import is refused because 允许从总账引入日记账 is still off.
                    Assert.Equal({"账套设置不允许从总账引入日记账！"}, 界面.消息)
                    查("UPDATE 账套设置 SET 允许从总账引入日记账=TRUE")
                    ' The import runs twice with the dialog confirmed each time; the second run
                    ' must not bring the same voucher rows in again.
                    For I As Integer = 1 To 2
                        界面.当出现(Of Frm引入日记账)(Sub(d) d.BtnOK.PerformClick())
                        f.引入日记账.PerformClick()
                    Next
                    '再引入时已引入的凭证行不再引入
                    Assert.Equal({"共引入2笔日记账！", "共引入0笔日记账！"}, 界面.消息.Skip(1))
                    ' 10000 + 2000 − 800 = 11200; the 6602 row is not on subject 1002, so it is
                    ' left out.
                    Assert.Equal(11200.0, CDbl(末行(f, "余额")))
                    ' The settlement number is copied from the voucher row into the journal.
                    Assert.Equal("Z01", 查("SELECT 结算号 FROM 出纳日记账 WHERE 借方金额=2000 AND 凭证字='收'"))
                    f.Close()
                End Sub)
    End Sub

    <Fact>
    Public Sub 银行对账_勾对后调节表列出未达账()
        界面.运行(Sub()
                    准备()
                    日记账("出纳日记账", "YH", #3/10/2024#, 2000, 0)
                    日记账("出纳日记账", "YH", #3/12/2024#, 0, 800)
                    Dim s = 打开("银行对账单")
                    记一笔(s, #3/11/2024#, "存入", 2000, 0)
                    记一笔(s, #3/20/2024#, "手续费", 0, 50)
                    s.保存.PerformClick()
                    s.Close()
                    界面.当出现(Of Frm出纳管理_对账过滤)(Sub(x) x.BtnOK.PerformClick())
                    点击("银行对账")
                    Dim d = Application.OpenForms.OfType(Of Frm出纳管理_出纳对账).Last
                    ' The 2000 journal receipt on 3/10 and the 2000 statement deposit on 3/11
                    ' match in direction and amount, so one pair is matched; 800 and 50 stay open.
                    d.自动对账.PerformClick()
                    Assert.Contains("自动对账完成，共勾对1笔！", 界面.消息)
                    Assert.NotEqual(0, CInt(查("SELECT 对账单ID FROM 出纳日记账 WHERE 借方金额=2000")))
                    '金额不同的两笔不能手工勾对
                    d.C1FlexGrid1.Row = 2 : d.C1FlexGrid2.Row = 2
                    ' Row 2 of each grid holds the unmatched 800 journal payment and the 50
                    ' statement charge, which differ in amount.
                    d.手工对账.PerformClick()
                    Assert.Contains("日记账与对账单的方向或金额不同，不能勾对！", 界面.消息)
                    Dim f = 打开("银行存款余额调节表")
                    Dim G = f.C1FlexGrid1
                    ' Journal 10000 + 2000 − 800 = 11200, less the 50 charge the bank paid =
                    ' 11150; statement 10000 + 2000 − 50 = 11950, less the 800 not yet paid by the
                    ' bank = 11150, so both sides agree.
                    Assert.Equal({"银行存款日记账余额 11200", "减：银行已付企业未付 50", "调节后的日记账余额 11150", "银行对账单余额 11950", "减：企业已付银行未付 800", "调节后的对账单余额 11150"},
                                 Enumerable.Range(1, G.Rows.Count - 1).Select(Function(i) G(i, "项目") & " " & G(i, "金额")))
                    '取消勾对后两笔都回到未达账
                    d.C1FlexGrid1.Row = 1
                    ' Unmatching the matched pair clears the link ids on both the journal and the
                    ' statement.
                    d.取消对账.PerformClick()
                    Assert.Equal(0L, 查("SELECT COUNT(*) FROM 银行对账单 WHERE 日记账ID<>0"))
                    Assert.Equal(0L, 查("SELECT COUNT(*) FROM 出纳日记账 WHERE 对账单ID<>0"))
                    f.Close()
                    d.Close()
                End Sub)
    End Sub

    <Fact>
    Public Sub 现金盘点_实存与账面余额比较()
        界面.运行(Sub()
                    准备()
                    日记账("出纳日记账", "XJ", #3/5/2024#, 1000, 0)
                    日记账("出纳日记账", "XJ", #3/20/2024#, 0, 200)
                    Dim 账面 As String = ""
                    界面.当出现(Of Frm出纳管理_现金盘点)(Sub(d) 稍后(d, Sub()
                                                                    ' On 3/10 only the 3/5 receipt counts: 500 + 1000 =
                                                                    ' 1500, and the 3/20 payment is after the date.
                                                                    d.盘点日期.Value = #3/10/2024#
                                                                    账面 = d.账面余额.Text
                                                                    ' An actual count of 1450 against the book's 1500 is
                                                                    ' a shortage of 50.
                                                                    d.实存金额.Value = 1450
                                                                    d.BtnOK.PerformClick()
                                                                    d.Close()
                                                                End Sub))
                    点击("现金盘点")
                    ' The book balance shows thousands separators and two decimals.
                    Assert.Equal("1,500.00", 账面)
                    Assert.Equal({"现金短款 50.00，盘点结果已保存！"}, 界面.消息)
                    ' The stored difference is actual minus book, 1450 − 1500 = −50.
                    Assert.Equal(-50.0, 查("SELECT 差额 FROM 现金盘点 WHERE 账户代码='XJ' AND 账面余额=1500 AND 盘点人='系统管理员'"))
                End Sub)
    End Sub

    <Fact>
    Public Sub 出纳结账_结账与反结账移动期间()
        界面.运行(Sub()
                    准备()
                    界面.当出现(Of Frm出纳管理_出纳结账)(Sub(d) 稍后(d, Sub() d.BtnOK.PerformClick()))
                    点击("出纳结账")
                    ' Closing moves the cashier period from March to April, both in the settings
                    ' and in the main window's period label.
                    Assert.Equal("2024年04月", 查("SELECT 出纳管理当前期间 FROM 账套设置"))
                    Assert.Equal("2024年04月", 窗体.FrmMdi.当前期间.Text)
                    '已结账的三月不能再记日记账
                    Dim f = 打开("现金日记账")
                    记一笔(f, #3/31/2024#, "补记", 10, 0)
                    f.保存.PerformClick()
                    ' 3/31 falls before the new April period, so the save is refused.
                    Assert.Contains("日期不能早于出纳管理当前期间！", 界面.消息)
                    f.Close()
                    界面.当出现(Of Frm出纳管理_出纳结账)(Sub(d) 稍后(d, Sub()
                                                                    ' Checking 反结账 makes the same dialog reverse the
                                                                    ' close, which moves the period back to March.
                                                                    d.反结账.Checked = True
                                                                    d.BtnOK.PerformClick()
                                                                End Sub))
                    点击("出纳结账")
                    Assert.Equal("2024年03月", 查("SELECT 出纳管理当前期间 FROM 账套设置"))
                    ' The messages are checked in the order they appeared.
                    Assert.Equal({"结账成功！", "日期不能早于出纳管理当前期间！", "反结账成功！"}, 界面.消息)
                End Sub)
    End Sub

    <Fact>
    Public Sub 出纳账表_各表合计()
        界面.运行(Sub()
                    准备()
                    日记账("出纳日记账", "XJ", #3/5/2024#, 1000, 0)
                    日记账("出纳日记账", "XJ", #3/8/2024#, 0, 300)
                    日记账("出纳日记账", "YH", #2/20/2024#, 0, 100)
                    日记账("出纳日记账", "YH", #3/10/2024#, 2000, 0)
                    日记账("出纳日记账", "YH", #3/12/2024#, 0, 800)
                    日记账("银行对账单", "YH", #3/11/2024#, 2000, 0)
                    Dim f = 打开("现金日报表")
                    ' Cash: the previous balance is the 500 opening, and 500 + 1000 gives the 1500
                    ' day balance.
                    Assert.Equal({500.0, 1500.0}, {CDbl(f.C1FlexGrid1(1, "上日余额")), CDbl(f.C1FlexGrid1(1, "本日余额"))})
                    Assert.Equal({1000.0, 300.0}, {CDbl(末行(f, "本日收入")), CDbl(末行(f, "本日支出"))})
                    f = 打开("银行存款日报表")
                    ' The bank's previous balance is 10000 − 100 from the February payment = 9900.
                    Assert.Equal(9900.0, CDbl(f.C1FlexGrid1(1, "上日余额")))
                    Assert.Equal({2000.0, 800.0}, {CDbl(末行(f, "本日收入")), CDbl(末行(f, "本日支出"))})
                    f = 打开("银行对账日报表")
                    Assert.Equal(4, f.C1FlexGrid1.Rows.Count - 1)
                    ' With the seeded rows the journal balance after 3/12 is 9900 + 2000 − 800 =
                    ' 11100 and the statement balance 10000 + 2000 = 12000, which gives the −900
                    ' in row 3.
                    Assert.Equal(-900.0, CDbl(f.C1FlexGrid1(3, "差额")))
                    Assert.Equal({2000.0, 800.0, 2000.0}, {CDbl(末行(f, "日记账收入")), CDbl(末行(f, "日记账支出")), CDbl(末行(f, "对账单收入"))})
                    f = 打开("资金月报表")
                    ' Opening 500 + 9900 = 10400; income 1000 + 2000 = 3000; expense 300 + 800 =
                    ' 1100; closing 10400 + 3000 − 1100 = 12300.
                    Assert.Equal({10400.0, 3000.0, 1100.0, 12300.0}, {CDbl(末行(f, "期初余额")), CDbl(末行(f, "本期收入")), CDbl(末行(f, "本期支出")), CDbl(末行(f, "期末余额"))})
                    f = 打开("长期未达账")
                    Assert.Equal({"日记账", "合  计"}, {f.C1FlexGrid1(1, "来源"), f.C1FlexGrid1(2, "来源")})
                    ' 2024 is a leap year, so 2/20 to 3/31 is 9 + 31 = 40 days.
                    Assert.Equal(40, CInt(f.C1FlexGrid1(1, "未达天数")))
                    ' The totals line holds the 100 February payment, the only item listed.
                    Assert.Equal(100.0, CDbl(末行(f, "贷方金额")))
                End Sub)
    End Sub

    <Fact>
    Public Sub 基础资料_结算方式供日记账选用()
        界面.运行(Sub()
                    准备()
                    界面.当出现(Of Frm公共_基础资料)(Sub(b) 稍后(b, Sub()
                                                                  输入框("新增结算方式", "支票")
                                                                  ' The answer for the 新增结算方式 prompt is set up before
                                                                  ' the add click that asks for it.
                                                                  b.BtnAddRow.PerformClick()
                                                                  b.Close()
                                                              End Sub))
                    链接("结算方式")
                    Dim f = 打开("银行日记账")
                    ' The bank journal's 结算方式 column offers the method just added as its choice
                    ' list.
                    Assert.Equal("|支票", f.C1FlexGrid1.Cols("结算方式").ComboList)
                    f.Close()
                End Sub)
    End Sub
End Class
