Imports System.Reflection

''' <summary>总账的期末作业：自动转账、结转损益、期末结账与反结账。</summary>
Public Class 期末Tests
    Inherits 账套测试

    '财务处理当前期间 2024年03月，四个科目，本年利润科目 4103
    Private Sub 准备()
        查("UPDATE 账套设置 SET 启用账套=-1,启用期间='2024年01月',财务处理当前期间='2024年03月',本年利润科目='4103'")
        ' 4103 is the code named as 本年利润科目 in the UPDATE above, so the profit-and-loss transfer
        ' and the 4103 formulas have a target account.
        For Each 科目 In {"1001 库存现金 资产 借", "4103 本年利润 权益 贷", "6001 主营业务收入 损益 贷", "6602 管理费用 损益 借"}
            ' Each string splits on single spaces into code, name, category and direction; the
            ' name fills both 科目名称 and 科目全称.
            Dim S = 科目.Split(" "c)
            查("INSERT INTO 会计科目(科目代码,科目名称,科目全称,类别,借贷方向) VALUES (?,?,?,?,?)", S(0), S(1), S(1), S(2), S(3))
        Next
        窗体.FrmMain.MySelItem.Row = 0
    End Sub

    '一张两行的凭证：借 借方科目，贷 贷方科目
    Private Sub 凭证(ByVal 顺序号 As Integer, ByVal 借方科目 As String, ByVal 贷方科目 As String, ByVal 金额 As Double, ByVal 过账 As Boolean)
        ' Each array holds account code, debit and credit. Both rows share 顺序号 and 凭证号, so
        ' together they make one balanced voucher in period 2024.03.
        For Each 行 In {New Object() {借方科目, 金额, 0}, New Object() {贷方科目, 0, 金额}}
            查("INSERT INTO 记账凭证(顺序号,会计期间,日期,凭证字,凭证号,摘要,科目代码,借方金额,贷方金额,制单人,过账标志) VALUES (?,2024.03,?,'转',?,'测试',?,?,?,'系统管理员',?)",
              顺序号, New Date(2024, 3, 15), 顺序号, 行(0), 行(1), 行(2), 过账)
        Next
    End Sub

    ''' <summary>
    ''' Debit minus credit over every voucher row of the account, across all periods and whether
    ''' posted or not. For example, 6602 debited 300 and then credited 300 by a transfer gives 0.
    ''' </summary>
    Private Function 余额(ByVal 科目 As String) As Double
        Return CDbl(查("SELECT SUM(借方金额)-SUM(贷方金额) FROM 记账凭证 WHERE 科目代码=?", 科目))
    End Function

    '选中的模板 1（分录：科目代码、借贷、取数公式），在自动转账窗口里生成凭证
    Private Sub 生成凭证(ByVal 分录 As IEnumerable(Of Object()))
        查("INSERT INTO 自动转账(名称,凭证字,选中) VALUES ('预提','转',-1)")
        ' Every entry is tied to 序号ID 1, so this helper relies on the template inserted just above
        ' being the one with ID 1.
        For Each 行 In 分录
            查("INSERT INTO 自动转账明细(序号ID,摘要,科目代码,借贷,取数公式) VALUES (1,'预提',?,?,?)", 行(0), 行(1), 行(2))
        Next
        界面.当出现(Of Frm财务处理_自动转账)(Sub(f) 稍后(f, Sub()
                                                          ' Runs every template flagged 选中. The one inserted
                                                          ' above has 选中=-1.
                                                          f.BtnRun.PerformClick()
                                                          ' Closing the window lets 点击 return, so the asserts
                                                          ' run after generation.
                                                          f.Close()
                                                      End Sub))
        点击("自动转账")
    End Sub

    ''' <summary>
    ''' A template is built through the detail form, then run. It should post one voucher that moves
    ''' the 300 on 6602 into 4103.
    ''' </summary>
    <Fact>
    Public Sub 自动转账_新增模板后生成一张平衡的凭证()
        界面.运行(Sub()
                    准备()
                    凭证(1, "6602", "1001", 300, True)
                    界面.当出现(Of Frm财务处理_自动转账)(Sub(f) 稍后(f, Sub()
                                                       界面.当出现(Of Frm财务处理_自动转账_明细)(Sub(m)
                                                                                            ' The detail handler is registered before BtnAdd is
                                                                                            ' clicked, because BtnAdd opens this form and the
                                                                                            ' timer hands it to the oldest matching handler.
                                                                                            m.名称.Text = "结转管理费用"
                                                                                            ' Two clicks give grid rows 1 and 2, which the loop
                                                                                            ' below fills.
                                                                                            m.BtnAddRow.PerformClick() : m.BtnAddRow.PerformClick()
                                                                                            ' Row 1 debits 4103 and row 2 credits 6602, with the
                                                                                            ' same formula on both sides, so the generated
                                                                                            ' voucher balances.
                                                                                            For Each 行 In {New Object() {1, "4103", "借"}, New Object() {2, "6602", "贷"}}
                                                                                                m.C1FlexGrid1(行(0), 0) = "结转管理费用"
                                                                                                m.C1FlexGrid1(行(0), 1) = 行(1)
                                                                                                m.C1FlexGrid1(行(0), 2) = 行(2)
                                                                                                m.C1FlexGrid1(行(0), 3) = "ACCT(""0,0,0,JF,6602:6602"")/2*2"
                                                                                                m.C1FlexGrid1(行(0), 4) = False
                                                                                            Next
                                                                                            ' Saves the template and closes the detail form.
                                                                                            ' Control then returns to the BtnAdd click below.
                                                                                            m.BtnOK.PerformClick()
                                                                                        End Sub)
                                                       ' A fresh 账套 has no other template, so the new one
                                                       ' is expected in grid row 1.
                                                       f.BtnAdd.PerformClick()
                                                       Assert.Equal("结转管理费用", f.C1FlexGrid1.Rows(1)("自动转账凭证名称"))
                                                       ' Only templates marked 选中 are run by BtnRun.
                                                       f.C1FlexGrid1.Rows(1)("选中") = True
                                                       f.BtnRun.PerformClick()
                                                       f.Close()
                                                   End Sub))
                    点击("自动转账")
                    ' Voucher number 2 is expected because the voucher made above already uses
                    ' 转-1.
                    Assert.Equal({"生成一张凭证字号为""转-2""的转账凭证！" & vbCrLf}, 界面.消息)
                    ' Counting distinct 顺序号/凭证号 pairs shows the two entries form one voucher, not
                    ' two.
                    Assert.Equal(1, CInt(查("SELECT COUNT(*) FROM (SELECT DISTINCT 顺序号,凭证号 FROM 记账凭证 WHERE 业务描述='自动转账')")))
                    Assert.Equal(300.0, CDbl(查("SELECT 借方金额 FROM 记账凭证 WHERE 业务描述='自动转账' AND 科目代码='4103'")))
                    ' The 300 debited earlier is fully credited back, so 6602 nets to zero.
                    Assert.Equal(0.0, 余额("6602"))
                    ' Running a template stamps its last-run time.
                    Assert.NotNull(查("SELECT 最近一次转账时间 FROM 自动转账"))
                End Sub)
    End Sub

    '已有一个同名的模板：新模板的分录只挂在新模板下
    <Fact>
    Public Sub 自动转账_同名模板各有各的分录()
        界面.运行(Sub()
                    准备()
                    查("INSERT INTO 自动转账(名称,凭证字) VALUES ('结转管理费用','转')")
                    界面.当出现(Of Frm财务处理_自动转账)(Sub(f) 稍后(f, Sub()
                                                       界面.当出现(Of Frm财务处理_自动转账_明细)(Sub(m)
                                                                                            ' The new template uses the same name as the row
                                                                                            ' inserted above.
                                                                                            m.名称.Text = "结转管理费用"
                                                                                            m.BtnAddRow.PerformClick()
                                                                                            m.C1FlexGrid1(1, 0) = "结转管理费用"
                                                                                            m.C1FlexGrid1(1, 1) = "4103"
                                                                                            m.C1FlexGrid1(1, 2) = "借"
                                                                                            m.C1FlexGrid1(1, 3) = "ACCT(""0,0,0,JF,6602:6602"")"
                                                                                            m.C1FlexGrid1(1, 4) = False
                                                                                            m.BtnOK.PerformClick()
                                                                                        End Sub)
                                                       ' BtnAdd opens the detail form, which the handler
                                                       ' above fills and confirms.
                                                       f.BtnAdd.PerformClick()
                                                       f.Close()
                                                   End Sub))
                    点击("自动转账")
                    ' MIN(ID) is the template inserted directly, which must still have no entries.
                    ' Entries are matched by ID, not by name.
                    Assert.Equal(0, CInt(查("SELECT COUNT(*) FROM 自动转账明细 WHERE 序号ID=(SELECT MIN(ID) FROM 自动转账)")))
                    ' MAX(ID) is the template added through the form, which owns the one entry.
                    Assert.Equal(1, CInt(查("SELECT COUNT(*) FROM 自动转账明细 WHERE 序号ID=(SELECT MAX(ID) FROM 自动转账)")))
                End Sub)
    End Sub

    ''' <summary>
    ''' With no vouchers the ACCT term yields 0, so the formula gives 0+100 = 100 and a voucher is
    ''' still produced.
    ''' </summary>
    <Fact>
    Public Sub 自动转账_没有凭证和发生额时照样生成()
        界面.运行(Sub()
                    准备()
                    生成凭证({New Object() {"6602", "借", "ACCT(""0,0,0,JF,6602:6602"")+100"}, New Object() {"1001", "贷", "100"}})
                    ' This is 转-1 because no voucher exists yet in this 账套.
                    Assert.Equal({"生成一张凭证字号为""转-1""的转账凭证！" & vbCrLf}, 界面.消息)
                    Assert.Equal(100.0, 余额("6602"))
                    ' The credit side of 100 shows up as a -100 debit-minus-credit balance on
                    ' 1001.
                    Assert.Equal(-100.0, 余额("1001"))
                End Sub)
    End Sub

    '取数公式的科目范围里没有科目：只报错，不生成凭证，前面已算好的分录也不留
    <Fact>
    Public Sub 自动转账_取数出错时不生成凭证()
        界面.运行(Sub()
                    准备()
                    生成凭证({New Object() {"6602", "借", "100"}, New Object() {"1001", "贷", "ACCT(""0,0,0,Y,9999:9999"")"}})
                    ' Exactly one message is shown, the error, and no success notice follows.
                    Assert.Single(界面.消息)
                    Assert.Equal(0, CInt(查("SELECT COUNT(*) FROM 记账凭证")))
                    ' Nothing is left in 自动凭证 either, so the debit entry already computed before
                    ' the failing formula is discarded.
                    Assert.Equal(0, CInt(查("SELECT COUNT(*) FROM 自动凭证")))
                End Sub)
    End Sub

    '上年的凭证：2023年03月 10、2023年12月 20；取数公式的负年度按年、负期间跨年时连年度一起往前推
    <Fact>
    Public Sub 自动转账_负的年度和期间取上年的数()
        界面.运行(Sub()
                    准备()
                    查("UPDATE 账套设置 SET 启用期间='2023年01月'")
                    凭证(1, "6602", "1001", 300, True)
                    ' Both prior-year rows debit 6602. 启用期间 was moved back to 2023年01月 above, so
                    ' these periods fall inside the 账套.
                    For Each 行 In {New Object() {2023.03, 10}, New Object() {2023.12, 20}}
                        查("INSERT INTO 记账凭证(顺序号,会计期间,日期,凭证字,凭证号,摘要,科目代码,借方金额,贷方金额,制单人,过账标志) VALUES (9,?,#2023-01-01#,'转',9,'上年','6602',?,0,'系统管理员',TRUE)", 行(0), 行(1))
                    Next
                    生成凭证({New Object() {"6602", "借", "-1,0,0,JF"}, New Object() {"1001", "贷", "0,-3,-3,JF"}, New Object() {"4103", "贷", "0,0,-3,Y"}, New Object() {"6001", "贷", "0,-3,0,C"}}.Select(Function(行) New Object() {行(0), 行(1), "ACCT(""" & 行(2) & ",6602:6602"")"}))
                    ' The first formula should give 10, because year -1 at period 0 is 2023年03月.
                    ' The second should give 20, because three periods before 2024年03月 is
                    ' 2023年12月. The 4103 and 6001 formulas are expected to give 30 and 10. Amounts
                    ' are read as debit plus credit, whichever side was used.
                    Assert.Equal("10|20|30|10", String.Join("|", {"6602", "1001", "4103", "6001"}.Select(Function(k) CDbl(查("SELECT 借方金额+贷方金额 FROM 记账凭证 WHERE 业务描述='自动转账' AND 科目代码=?", k)))))
                End Sub)
    End Sub

    ''' <summary>
    ''' Income of 1000 and expense of 300 should be cleared into 4103 by one voucher.
    ''' </summary>
    <Fact>
    Public Sub 结转损益_损益科目余额转入本年利润()
        界面.运行(Sub()
                    准备()
                    凭证(1, "1001", "6001", 1000, True)
                    凭证(2, "6602", "1001", 300, True)
                    界面.当出现(Of Frm财务处理_结转损益)(Sub(f) 稍后(f, Sub()
                                                                      ' Three BtnNext clicks step the wizard through to
                                                                      ' generation.
                                                                      For i = 1 To 3
                                                                          f.BtnNext.PerformClick()
                                                                      Next
                                                                  End Sub))
                    点击("结转损益")
                    ' Vouchers 1 and 2 already exist, so the transfer becomes 转-3.
                    Assert.Equal({"已生成一张转账凭证，凭证字号为：转-3"}, 界面.消息)
                    Assert.Equal(0.0, 余额("6001"))
                    Assert.Equal(0.0, 余额("6602"))
                    ' 4103 receives a credit of 1000 and a debit of 300, so debit minus credit is
                    ' 300-1000 = -700.
                    Assert.Equal(-700.0, 余额("4103"))
                    ' One distinct voucher carries the 结转损益 rows.
                    Assert.Equal(1, CInt(查("SELECT COUNT(*) FROM (SELECT DISTINCT 顺序号,会计期间,凭证号 FROM 记账凭证 WHERE 业务描述='结转损益')")))
                End Sub)
    End Sub

    ''' <summary>
    ''' On the first pass the unposted voucher blocks closing. The loop then posts everything and
    ''' the second pass closes.
    ''' </summary>
    <Fact>
    Public Sub 期末结账_有未过账凭证时拒绝_过账后进入下期()
        界面.运行(Sub()
                    准备()
                    凭证(1, "6602", "1001", 300, False)
                    ' The window handler is registered again on each pass because a handler is
                    ' used only once.
                    For i = 1 To 2
                        界面.当出现(Of Frm财务处理_期末结账)(Sub(f) 稍后(f, Sub()
                                                                          f.BtnOK.PerformClick()
                                                                          f.Close()
                                                                      End Sub))
                        点击("期末结账")
                        查("UPDATE 记账凭证 SET 过账标志=-1")
                    Next
                    ' The two messages arrive in pass order: refusal first, success second.
                    Assert.Equal({"本期还有未过账的凭证，不能结账！", "结账成功！"}, 界面.消息)
                    Assert.Equal("2024年04月", 查("SELECT 财务处理当前期间 FROM 账套设置"))
                    ' The status bar on FrmMdi must follow the new period as well as the stored
                    ' setting.
                    Assert.Equal("2024年04月", 窗体.FrmMdi.当前期间.Text)
                End Sub)
    End Sub

    ''' <summary>
    ''' Moving back from 2024年01月 to 2023年12月 crosses a year. The first pass is refused while
    ''' 不允许跨年度反结账 is set, and the second pass succeeds after the loop clears it.
    ''' </summary>
    <Fact>
    Public Sub 反结账_回到上期_设置不允许时不跨年度()
        界面.运行(Sub()
                    准备()
                    查("UPDATE 账套设置 SET 启用期间='2023年10月',财务处理当前期间='2024年01月',不允许跨年度反结账=-1")
                    For i = 1 To 2
                        界面.当出现(Of Frm财务处理_期末结账)(Sub(f) 稍后(f, Sub()
                                                                          ' Ticking 反结账 makes BtnOK reopen the previous period
                                                                          ' instead of closing the current one.
                                                                          f.反结账.Checked = True
                                                                          f.BtnOK.PerformClick()
                                                                          f.Close()
                                                                      End Sub))
                        点击("期末结账")
                        查("UPDATE 账套设置 SET 不允许跨年度反结账=0")
                    Next
                    Assert.Equal({"账套设置不允许跨年度反结账！", "反结账成功！"}, 界面.消息)
                    Assert.Equal("2023年12月", 查("SELECT 财务处理当前期间 FROM 账套设置"))
                    Assert.Equal("2023年12月", 窗体.FrmMdi.当前期间.Text)
                End Sub)
    End Sub
End Class
