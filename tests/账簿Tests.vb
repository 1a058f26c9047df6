Imports System.Reflection

''' <summary>总账的账簿与报表：财务处理主题栏的九个链接，各带过滤对话框。</summary>
Public Class 账簿Tests
    Inherits 账套测试

    '对话框的处理放到定时器的这一跳之后再做，其中弹出的消息框才有人应答
    Private Sub 当出现(Of T As Form)(ByVal 处理 As Action(Of T))
        界面.当出现(Of T)(Sub(f) f.BeginInvoke(New MethodInvoker(Sub() 处理(f))))
    End Sub

    '点主题栏的链接，等报表建好
    Private Function 报表(ByVal 名称 As String) As Frm财务处理_账簿
        ' Every link on every page of the 财务处理 topic bar is checked, and each link whose text
        ' equals 名称 is clicked. If no link matches, nothing is clicked and the form reference
        ' below is returned as it stands.
        For Each 页 As C1.Win.C1Command.C1TopicPage In 窗体.FrmMain.财务处理.Pages
            For Each L As C1.Win.C1Command.C1TopicLink In 页.Links
                ' OnLinkClick is non-public, so it is reached through reflection and given the
                ' link in a C1TopicBarClickEventArgs. This raises the same handling a user click
                ' would, without the control needing screen focus.
                If L.Text = 名称 Then GetType(C1.Win.C1Command.C1TopicBar).GetMethod("OnLinkClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(窗体.FrmMain.财务处理, New Object() {New C1.Win.C1Command.C1TopicBarClickEventArgs(L)})
            Next
        Next
        ' Handlers posted by 当出现 through BeginInvoke only run when messages are pumped. These 50
        ' DoEvents passes let the filter dialog open, get filled in and confirmed, and let the
        ' report load before the form is read.
        For i = 1 To 50
            Application.DoEvents()
        Next
        ' The form comes from the shared 窗体 holder. Tests that call 报表 again for another report
        ' overwrite their local F with whatever it holds then.
        Return 窗体.Frm财务处理_账簿
    End Function

    '账套 2024年01月启用，当前 2024年03月；库存现金期初 500；四张已过账的凭证，一张在二月
    Private Sub 准备()
        查("UPDATE 账套设置 SET 启用账套=-1,启用期间='2024年01月',财务处理当前期间='2024年03月'")
        科目表()
        查("UPDATE 会计科目 SET 期初余额=500 WHERE 科目代码='1001'")
        凭证(1, "2024-02-10", "收", 1, "1001", "6001", 100, 0)
        凭证(2, "2024-03-05", "付", 1, "1002", "1001", 300, 0)
        凭证(3, "2024-03-06", "付", 2, "660201", "1001", 50, 0)
        凭证(4, "2024-03-07", "转", 1, "1403", "1002", 200, 10)
        窗体.FrmMain.MySelItem.Row = 0
    End Sub

    '七个科目，1403 按数量金额核算
    Private Sub 科目表()
        ' Each entry is "code name category direction level" separated by single spaces. Level-2
        ' entries get 6602 as their parent code, and only 1403 is flagged for quantity-and-amount
        ' accounting.
        For Each 科目 In {"1001 库存现金 资产 借 1", "1002 银行存款 资产 借 1", "1403 原材料 资产 借 1", "6001 主营业务收入 损益 贷 1", "6602 管理费用 损益 借 1", "660201 办公费 损益 借 2", "660202 差旅费 损益 借 2"}
            Dim S = 科目.Split(" "c)
            查("INSERT INTO 会计科目(科目代码,上级代码,科目名称,科目全称,类别,借贷方向,科目级别,数量金额核算) VALUES (?,?,?,?,?,?,?,?)", S(0), If(S(4) = "2", "6602", ""), S(1), S(1), S(2), S(3), CInt(S(4)), S(0) = "1403")
        Next
    End Sub

    ''' <summary>
    ''' Writes one posted voucher as two rows under the same 顺序号: a debit line and a credit line for
    ''' the same 金额.
    ''' </summary>
    Private Sub 凭证(ByVal 顺序号 As Integer, ByVal 日期 As String, ByVal 字 As String, ByVal 号 As Integer, ByVal 借方科目 As String, ByVal 贷方科目 As String, ByVal 金额 As Double, ByVal 数量 As Double)
        ' The debit row holds {account, amount, 0} and the credit row holds {account, 0, amount}.
        ' Quantity goes only on the row with a debit amount, while the unit price goes on both
        ' rows whenever 数量 > 0. For voucher 4 that is 200 / 10 = 20.
        For Each 行 In {New Object() {借方科目, 金额, 0}, New Object() {贷方科目, 0, 金额}}
            查("INSERT INTO 记账凭证(顺序号,会计期间,日期,凭证字,凭证号,摘要,科目代码,借方金额,贷方金额,数量,单价,制单人,过账标志) VALUES (?,?,?,?,?,'业务',?,?,?,?,?,'张三',TRUE)",
              顺序号, CDbl(日期.Substring(0, 7).Replace("-", ".")), CDate(日期), 字, 号, 行(0), 行(1), 行(2), If(行(1) > 0, 数量, 0), If(数量 > 0, 金额 / 数量, 0))
        Next
    End Sub

    '表格里第一行 列=值 的那一行的 取 列的显示文字
    Private Function 格(ByVal F As Frm财务处理_账簿, ByVal 列 As String, ByVal 值 As String, ByVal 取 As String) As String
        ' The scan starts at the first non-fixed row. The key column is trimmed before comparing,
        ' but the 取 cell is returned untrimmed.
        For R = F.C1FlexGrid1.Rows.Fixed To F.C1FlexGrid1.Rows.Count - 1
            If F.C1FlexGrid1.GetDataDisplay(R, 列).Trim = 值 Then Return F.C1FlexGrid1.GetDataDisplay(R, 取)
        Next
        ' The sentinel makes a failed assertion show that no row matched, instead of an empty
        ' string.
        Return "（无）"
    End Function

    ''' <summary>
    ''' The pickers select February through March 2024, which takes in voucher 1 in February and
    ''' vouchers 2–4 in March.
    ''' </summary>
    Private Sub 期间(ByVal 起始 As DateTimePicker, ByVal 终止 As DateTimePicker)
        起始.Value = New Date(2024, 2, 1)
        终止.Value = New Date(2024, 3, 1)
    End Sub

    <Fact>
    Public Sub 总分类账_期初本期合计与余额()
        界面.运行(Sub()
                    准备()
                    当出现(Of Frm财务处理_总账过滤)(Sub(d)
                                                     期间(d.起始期间, d.终止期间)
                                                     ' 准备 inserts every voucher with 过账标志 TRUE, so
                                                     ' ticking this box should not change any total.
                                                     d.包括未过账凭证.Checked = True
                                                     d.BtnOK.PerformClick()
                                                 End Sub)
                    Dim F = 报表("总分类账")
                    ' An empty 界面.消息 means no message was recorded while the report was built.
                    Assert.Equal(New String() {}, 界面.消息.ToArray)
                    Dim 行 As New List(Of String)
                    ' The loop starts at row 1 rather than Rows.Fixed. Every row is visited, but
                    ' only the ones picked below are kept.
                    For R = 1 To F.C1FlexGrid1.Rows.Count - 1
                        ' AndAlso binds tighter than OrElse. The row with code 1001 starts the
                        ' capture, and the next four rows are taken whatever their code, until
                        ' five rows are held.
                        If F.C1FlexGrid1.GetDataDisplay(R, "科目代码") = "1001" OrElse 行.Count > 0 AndAlso 行.Count < 5 Then
                            行.Add(String.Join("|", {"期间", "摘要", "借方", "贷方", "借贷方向", "余额"}.Select(Function(c) F.C1FlexGrid1.GetDataDisplay(R, c))))
                        End If
                    Next
                    ' Traced for 1001: February opens at 500, debit 100 gives 600. In March,
                    ' credits 300 + 50 = 350 give 250, and the year-to-date figures are debit 100
                    ' and credit 350.
                    Assert.Equal({"2024.02|期初余额|||借|500.00", "2024.02|本期合计|100.00||借|600.00", "2024.02|本年累计|100.00||借|600.00", "2024.03|本期合计||350.00|借|250.00", "2024.03|本年累计|100.00|350.00|借|250.00"}, 行)
                End Sub)
    End Sub

    '表格中从 起 行起 列 各列的显示文字，一行一串
    Private Function 各行(ByVal F As Frm财务处理_账簿, ByVal ParamArray 列() As String) As List(Of String)
        Dim 结果 As New List(Of String)
        ' Unlike 格, each cell is trimmed here, and every data row is returned, including subtotal
        ' and total rows.
        For R = F.C1FlexGrid1.Rows.Fixed To F.C1FlexGrid1.Rows.Count - 1
            结果.Add(String.Join("|", 列.Select(Function(c) F.C1FlexGrid1.GetDataDisplay(R, c).Trim)))
        Next
        Return 结果
    End Function

    <Fact>
    Public Sub 明细分类账_从期初余额起算并翻到下一科目()
        界面.运行(Sub()
                    准备()
                    当出现(Of Frm财务处理_明细账过滤)(Sub(d)
                                                       期间(d.起始期间, d.终止期间)
                                                       d.起始科目.Text = "1001"
                                                       d.终止科目.Text = "1002"
                                                       d.BtnOK.PerformClick()
                                                   End Sub)
                    Dim F = 报表("明细分类账")
                    Assert.Equal(New String() {}, 界面.消息.ToArray)
                    ' The running balance for 1001 goes 500 → 600 after voucher 1, then → 300
                    ' after voucher 2, then → 250 after voucher 3. Each month ends with its period
                    ' total and its year-to-date total.
                    Assert.Equal({"期初余额|||借|500.00", "业务|100.00||借|600.00", "本期合计|100.00||借|600.00", "本年累计|100.00||借|600.00",
                                  "业务||300.00|借|300.00", "业务||50.00|借|250.00", "本期合计||350.00|借|250.00", "本年累计|100.00|350.00|借|250.00"},
                                 各行(F, "摘要", "借方金额", "贷方金额", "借贷方向", "余额"))
                    ' 下一 moves to the next account in the 1001–1002 range. Account 1002 has no
                    ' opening balance and no February entries, so those rows show 平 with an empty
                    ' balance.
                    F.下一.PerformClick()
                    ' In March, 1002 takes debit 300 from voucher 2 and credit 200 from voucher 4,
                    ' leaving a balance of 100.
                    Assert.Equal({"期初余额|||平|", "本期合计|||平|", "本年累计|||平|", "业务|300.00||借|300.00", "业务||200.00|借|100.00", "本期合计|300.00|200.00|借|100.00", "本年累计|300.00|200.00|借|100.00"},
                                 各行(F, "摘要", "借方金额", "贷方金额", "借贷方向", "余额"))
                End Sub)
    End Sub

    <Fact>
    Public Sub 科目余额表_期初本期本年与期末()
        界面.运行(Sub()
                    准备()
                    '本年无发生额的科目，本年累计仍含建账前的累计借方
                    查("INSERT INTO 会计科目(科目代码,科目名称,科目全称,类别,借贷方向,累计借方) VALUES ('1122','应收账款','应收账款','资产','借',70)")
                    当出现(Of Frm财务处理_总账过滤)(Sub(d)
                                                     期间(d.起始期间, d.终止期间)
                                                     d.BtnOK.PerformClick()
                                                 End Sub)
                    Dim F = 报表("科目余额表")
                    Assert.Equal(New String() {}, 界面.消息.ToArray)
                    ' For 1001 the opening balance is 500 because the range starts in February.
                    ' The period and year-to-date columns agree because the range starts inside
                    ' the ledger's first year.
                    Assert.Equal("500.00|100.00|350.00|100.00|350.00|250.00", String.Join("|", {"期初余额借方", "本期发生借方", "本期发生贷方", "本年累计借方", "本年累计贷方", "期末余额借方"}.Select(Function(c) 格(F, "科目代码", "1001", c))))
                    Assert.Equal("70.00", 格(F, "科目代码", "1122", "本年累计借方"))
                    ' Period debits are 100 + 300 + 50 + 200 = 650, with the 50 counted once
                    ' across 6602 and 660201. Adding the 70 carried on 1122 gives a year-to-date
                    ' total of 720.
                    Assert.Equal("650.00|650.00|720.00", 格(F, "科目名称", "合计", "本期发生借方") & "|" & 格(F, "科目名称", "合计", "本期发生贷方") & "|" & 格(F, "科目名称", "合计", "本年累计借方"))
                End Sub)
    End Sub

    <Fact>
    Public Sub 试算平衡表_一个期间()
        界面.运行(Sub()
                    准备()
                    当出现(Of Frm财务处理_试算平衡)(Sub(d)
                                                     ' Only March is chosen, so 1001 opens at 500 + 100 =
                                                     ' 600 and has no debit in the period.
                                                     d.期间.Value = New Date(2024, 3, 1)
                                                     d.BtnOK.PerformClick()
                                                 End Sub)
                    Dim F = 报表("试算平衡表")
                    Assert.Equal(New String() {}, 界面.消息.ToArray)
                    Assert.Equal("600.00||350.00|250.00", String.Join("|", {"期初余额借方", "本期发生借方", "本期发生贷方", "期末余额借方"}.Select(Function(c) 格(F, "科目代码", "1001", c))))
                    ' The March debits from vouchers 2–4 are 300 + 50 + 200 = 550, and the credits
                    ' match.
                    Assert.Equal("550.00|550.00", 格(F, "科目名称", "合计", "本期发生借方") & "|" & 格(F, "科目名称", "合计", "本期发生贷方"))
                End Sub)
    End Sub

    <Fact>
    Public Sub 凭证汇总表_按日期汇总()
        界面.运行(Sub()
                    准备()
                    ' This is set inside the dialog callback, which only runs while 报表 pumps
                    ' messages, so it is read after that call returns.
                    Dim 字数 As Integer
                    当出现(Of Frm财务处理_凭证汇总)(Sub(d)
                                                     字数 = d.凭证字.Items.Count
                                                     d.起始日期.Value = New Date(2024, 3, 1)
                                                     d.终止日期.Value = New Date(2024, 3, 31)
                                                     d.BtnOK.PerformClick()
                                                 End Sub)
                    Dim F = 报表("凭证汇总表")
                    Assert.Equal(4, 字数)
                    Assert.Equal(New String() {}, 界面.消息.ToArray)
                    ' The 50 booked to 660201 is summed under its first-level account 6602. The
                    ' closing 合计 row has an empty code.
                    Assert.Equal({"1001|库存现金||350.00", "1002|银行存款|300.00|200.00", "1403|原材料|200.00|", "6602|管理费用|50.00|", "|合计|550.00|550.00"}, 各行(F, "科目代码", "科目名称", "借方金额", "贷方金额"))
                End Sub)
    End Sub

    '选一个凭证字：凭证号过了 100 也照样汇总
    <Fact>
    Public Sub 凭证汇总表_按凭证字汇总_凭证号过百()
        界面.运行(Sub()
                    准备()
                    凭证(5, "2024-03-08", "收", 101, "1001", "6001", 70, 0)
                    当出现(Of Frm财务处理_凭证汇总)(Sub(d)
                                                     d.起始日期.Value = New Date(2024, 3, 1)
                                                     d.终止日期.Value = New Date(2024, 3, 31)
                                                     ' In March only voucher 5 uses 收, because voucher 1
                                                     ' falls in February. The summary therefore holds
                                                     ' just its 70.
                                                     d.凭证字.Text = "收"
                                                     d.BtnOK.PerformClick()
                                                 End Sub)
                    Dim F = 报表("凭证汇总表")
                    Assert.Equal(New String() {}, 界面.消息.ToArray)
                    Assert.Equal({"1001|库存现金|70.00|", "6001|主营业务收入||70.00", "|合计|70.00|70.00"}, 各行(F, "科目代码", "科目名称", "借方金额", "贷方金额"))
                End Sub)
    End Sub

    <Fact>
    Public Sub 科目日报表_上日本日余额()
        界面.运行(Sub()
                    准备()
                    '一张凭证在当前期间之后：日期的范围到那个期间为止
                    查("UPDATE 记账凭证 SET 会计期间=2024.04,日期=#2024-04-07# WHERE 顺序号=4")
                    当出现(Of Frm财务处理_科目日报)(Sub(d)
                                                     ' On 2024-03-05 the previous-day balance of 1001 is
                                                     ' 500 + 100 = 600. That day has one credit of 300
                                                     ' from voucher 2, giving 300. Voucher 3 on 03-06 is
                                                     ' not counted.
                                                     d.日期.Value = New Date(2024, 3, 5)
                                                     d.BtnOK.PerformClick()
                                                 End Sub)
                    Dim F = 报表("科目日报表")
                    Assert.Equal(New String() {}, 界面.消息.ToArray)
                    Assert.Equal("借|600.00||300.00|借|300.00||1", String.Join("|", {"借贷方向1", "上日余额", "本日借方", "本日贷方", "借贷方向2", "本日余额", "借方笔数", "贷方笔数"}.Select(Function(c) 格(F, "科目代码", "1001", c).Trim)))
                End Sub)
    End Sub

    <Fact>
    Public Sub 数量金额总账与明细账_数量单价金额()
        界面.运行(Sub()
                    准备()
                    当出现(Of Frm财务处理_总账过滤)(Sub(d)
                                                     期间(d.起始期间, d.终止期间)
                                                     d.BtnOK.PerformClick()
                                                 End Sub)
                    Dim F = 报表("数量金额总账")
                    Assert.Equal(New String() {}, 界面.消息.ToArray)
                    ' For 1403, 10 units were debited for 200, so the closing unit price is 200 /
                    ' 10 = 20.
                    Assert.Equal("10.00|200.00|10.00|20.00|借|200.00", String.Join("|", {"本期借方数量", "本期借方金额", "期末余额数量", "期末余额单价", "期末余额方向", "期末余额金额"}.Select(Function(c) 格(F, "科目代码", "1403", c))))
                    当出现(Of Frm财务处理_明细账过滤)(Sub(d)
                                                       期间(d.起始期间, d.终止期间)
                                                       d.BtnOK.PerformClick()
                                                   End Sub)
                    F = 报表("数量金额明细账")
                    Assert.Equal(New String() {}, 界面.消息.ToArray)
                    ' The 余额数量 column shows "10" with no decimals, while the other quantity
                    ' columns show two decimals.
                    Assert.Equal("10.00|20.00|200.00|10|借|200.00", String.Join("|", {"借方数量", "借方单价", "借方金额", "余额数量", "借贷方向", "余额金额"}.Select(Function(c) 格(F, "摘要", "业务", c))))
                End Sub)
    End Sub

    <Fact>
    Public Sub 多栏式明细账_方案的栏目分列金额()
        界面.运行(Sub()
                    准备()
                    当出现(Of Frm财务处理_多栏式明细账)(Sub(d)
                                                         d.Planname.Text = "管理费用"
                                                         d.上级科目.Text = "6602"
                                                         ' The columns are built after the plan name and
                                                         ' parent 6602 are set. The expected columns 办公费 and
                                                         ' 差旅费 are the two level-2 accounts under 6602 from
                                                         ' 科目表.
                                                         d.BtnAuto.PerformClick()
                                                         期间(d.起始期间, d.终止期间)
                                                         d.BtnOK.PerformClick()
                                                     End Sub)
                    Dim F = 报表("多栏式明细账")
                    Assert.Equal(New String() {}, 界面.消息.ToArray)
                    ' Voucher 3 hit only 660201, so the 办公费 column holds 50 and the 差旅费 column
                    ' stays empty.
                    Assert.Equal("50.00|50.00|", String.Join("|", {"借方金额", "办公费", "差旅费"}.Select(Function(c) 格(F, "摘要", "业务", c))))
                    ' The plan is expected to have two rows in 多栏账方案, the same as the number of
                    ' columns checked above.
                    Assert.Equal(2, CInt(查("SELECT COUNT(*) FROM 多栏账方案 WHERE 方案名称='管理费用'")))
                End Sub)
    End Sub

    '2026年12月启用：库存现金期初 1000、建账前累计借方 800、累计贷方 300，应收账款只有累计借方 70；
    '十二月五张已过账的凭证，经 期末结账 进入 2027年01月
    Private Sub 建账()
        查("UPDATE 账套设置 SET 启用账套=-1,启用期间='2026年12月',财务处理当前期间='2026年12月'")
        科目表()
        查("UPDATE 会计科目 SET 期初余额=1000,累计借方=800,累计贷方=300 WHERE 科目代码='1001'")
        查("INSERT INTO 会计科目(科目代码,科目名称,科目全称,类别,借贷方向,科目级别,期初余额,累计借方) VALUES ('1122','应收账款','应收账款','资产','借',1,70,70)")
        凭证(1, "2026-12-03", "收", 1, "1001", "6001", 300, 0)
        凭证(2, "2026-12-08", "收", 2, "1001", "6001", 200, 0)
        凭证(3, "2026-12-10", "付", 1, "660201", "1001", 120, 0)
        凭证(4, "2026-12-15", "转", 1, "1403", "1002", 200, 10)
        凭证(5, "2026-12-20", "付", 2, "660202", "1002", 80, 0)
        窗体.FrmMain.MySelItem.Row = 0
        界面.当出现(Of Frm财务处理_期末结账)(Sub(f) 稍后(f, Sub()
                                                          ' Confirming and then closing makes 点击 run the
                                                          ' period-end close, which moves the books into
                                                          ' 2027年01月.
                                                          f.BtnOK.PerformClick()
                                                          f.Close()
                                                      End Sub))
        点击("期末结账")
    End Sub

    '总分类账：过滤框选 起～止 的期间
    Private Function 总分类账(ByVal 起 As Date, ByVal 止 As Date) As Frm财务处理_账簿
        当出现(Of Frm财务处理_总账过滤)(Sub(d)
                                         d.起始期间.Value = 起
                                         d.终止期间.Value = 止
                                         ' The handler is registered before 报表 opens the dialog,
                                         ' because it only acts on the next dialog that appears.
                                         d.BtnOK.PerformClick()
                                     End Sub)
        Return 报表("总分类账")
    End Function

    '下一个明细账过滤框：选 起～止 的期间和 起始科目～终止科目
    Private Sub 明细账过滤(ByVal 起 As Date, ByVal 止 As Date, ByVal 起始科目 As String, ByVal 终止科目 As String)
        当出现(Of Frm财务处理_明细账过滤)(Sub(d)
                                           d.起始期间.Value = 起
                                           d.终止期间.Value = 止
                                           d.起始科目.Text = 起始科目
                                           d.终止科目.Text = 终止科目
                                           ' Only the handler is registered here. The caller must
                                           ' still open the report or the filter afterwards.
                                           d.BtnOK.PerformClick()
                                       End Sub)
    End Sub

    <Fact>
    Public Sub 总分类账_没有凭证的期间列出各科目的年初余额()
        界面.运行(Sub()
                    建账()
                    Dim F = 总分类账(New Date(2027, 1, 1), New Date(2027, 1, 1))
                    ' The only message recorded is the one from the period-end close in 建账.
                    Assert.Equal({"结账成功！"}, 界面.消息)
                    ' The year-opening balances are the December closing balances. For 1001: 1000
                    ' + 300 + 200 − 120 = 1380. For 1002: 200 + 80 = 280 on the credit side. For
                    ' 6602: 120 + 80 = 200. For 6001: a credit of 500.
                    Assert.Equal({"1001|2027.01|年初余额|借|1,380.00", "1002|2027.01|年初余额|贷|280.00", "1122|2027.01|年初余额|借|70.00", "1403|2027.01|年初余额|借|200.00",
                                  "6001|2027.01|年初余额|贷|500.00", "6602|2027.01|年初余额|借|200.00"},
                                 各行(F, "科目代码", "期间", "摘要", "借贷方向", "余额"))
                End Sub)
    End Sub

    <Fact>
    Public Sub 明细分类账与数量金额明细账_本年累计从本年一月起算()
        界面.运行(Sub()
                    建账()
                    '启用当年：只有一行本年累计，含建账前的累计；本期没有凭证的科目也是
                    明细账过滤(New Date(2026, 12, 1), New Date(2026, 12, 1), "1001", "1122")
                    Dim F = 报表("明细分类账")
                    ' The year-to-date line adds the pre-ledger totals to December. Debit is 800 +
                    ' 500 = 1300 and credit is 300 + 120 = 420.
                    Assert.Equal({"期初余额||", "业务|300.00|", "业务|200.00|", "业务||120.00", "本期合计|500.00|120.00", "本年累计|1,300.00|420.00"}, 各行(F, "摘要", "借方金额", "贷方金额"))
                    ' 最后 jumps to 1122, the last account in the range. It has no vouchers, yet its
                    ' year-to-date debit is the 70 carried from before the ledger.
                    F.最后.PerformClick()
                    Assert.Equal({"期初余额||", "本期合计||", "本年累计|70.00|"}, 各行(F, "摘要", "借方金额", "贷方金额"))
                    '下一年没有凭证的期间：本年累计为零，不是上年的发生额
                    明细账过滤(New Date(2027, 1, 1), New Date(2027, 1, 1), "1001", "1122")
                    ' This reopens the filter on the current report form rather than clicking the
                    ' topic link again. The handler registered just above fills it in.
                    F.过滤.PerformClick()
                    ' In January 2027 the first row is labelled 年初余额, and the year-to-date totals
                    ' start again from zero.
                    Assert.Equal({"年初余额||", "本期合计||", "本年累计||"}, 各行(F, "摘要", "借方金额", "贷方金额"))
                    明细账过滤(New Date(2027, 1, 1), New Date(2027, 1, 1), "1403", "1403")
                    F = 报表("数量金额明细账")
                    Assert.Equal({"年初余额||", "本期合计||", "本年累计||"}, 各行(F, "摘要", "借方数量", "借方金额"))
                    Assert.Equal({"结账成功！"}, 界面.消息)
                End Sub)
    End Sub

    '跨年的期间范围：2027年01月的本年累计从 2027年01月起算，不含上年的发生额和建账前的累计
    <Fact>
    Public Sub 跨年范围_下一年的本年累计从该年一月起算()
        界面.运行(Sub()
                    建账()
                    凭证(6, "2027-01-05", "收", 1, "1001", "6001", 70, 0)
                    凭证(7, "2027-01-06", "转", 1, "1403", "1002", 200, 5)
                    ' The range covers December 2026 and January 2027. Take(5) keeps only the 1001
                    ' block, where January adds 70 to reach 1450.
                    Dim F = 总分类账(New Date(2026, 12, 1), New Date(2027, 1, 1))
                    Assert.Equal({"1001|2026.12|期初余额|||借|1,000.00", "|2026.12|本期合计|500.00|120.00|借|1,380.00", "|2026.12|本年累计|1,300.00|420.00|借|1,380.00",
                                  "|2027.01|本期合计|70.00||借|1,450.00", "|2027.01|本年累计|70.00||借|1,450.00"},
                                 各行(F, "科目代码", "期间", "摘要", "借方", "贷方", "借贷方向", "余额").Take(5))
                    明细账过滤(New Date(2026, 12, 1), New Date(2027, 1, 1), "1001", "1001")
                    F = 报表("明细分类账")
                    ' The last row is January's year-to-date line, which holds only voucher 6's
                    ' 70.
                    Assert.Equal("本年累计|70.00|", 各行(F, "摘要", "借方金额", "贷方金额").Last)
                    明细账过滤(New Date(2026, 12, 1), New Date(2027, 1, 1), "1403", "1403")
                    F = 报表("数量金额明细账")
                    ' The January year-to-date line counts voucher 7's 5 units and 200, not
                    ' December's 10 units.
                    Assert.Equal("本年累计|5.00|200.00", 各行(F, "摘要", "借方数量", "借方金额").Last)
                    Assert.Equal({"结账成功！"}, 界面.消息)
                End Sub)
    End Sub

    '十一月起的总分类账：期初一行是期初余额，只有一月才是年初余额
    <Fact>
    Public Sub 总分类账_十一月起始为期初余额()
        界面.运行(Sub()
                    准备()
                    查("UPDATE 账套设置 SET 财务处理当前期间='2024年12月'")
                    ' Moving the current period to December leaves November inside the open
                    ' periods. A range starting in November opens with 期初余额, because only a
                    ' January start is labelled 年初余额.
                    Assert.Equal("期初余额", 格(总分类账(New Date(2024, 11, 1), New Date(2024, 11, 1)), "科目代码", "1001", "摘要"))
                End Sub)
    End Sub
End Class
