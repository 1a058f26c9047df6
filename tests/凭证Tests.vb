Imports System.Reflection

''' <summary>总账的凭证作业：凭证录入、凭证管理（会计分录序时簿）、凭证过账、打印预览。</summary>
Public Class 凭证Tests
    Inherits 账套测试

    '财务处理当前期间 2024年03月，三个科目
    Private Sub 准备()
        查("UPDATE 账套设置 SET 启用账套=-1,启用期间='2024年01月',财务处理当前期间='2024年03月'")
        ' Each string packs code, name, category and balance direction separated by single spaces;
        ' the name is used for both the short and the full name, e.g. "1001 库存现金 资产 借" gives
        ' S(0)="1001", S(1)="库存现金", S(2)="资产", S(3)="借".
        For Each 科目 In {"1001 库存现金 资产 借", "1002 银行存款 资产 借", "6001 主营业务收入 损益 贷"}
            ' Splitting on a single space means no field may contain a space, or the later fields
            ' shift into the wrong columns.
            Dim S = 科目.Split(" "c)
            查("INSERT INTO 会计科目(科目代码,科目名称,科目全称,类别,借贷方向) VALUES (?,?,?,?,?)", S(0), S(1), S(1), S(2), S(3))
        Next
        窗体.FrmMain.MySelItem.Row = 0
    End Sub

    '对话框的处理放到定时器的这一跳之后再做，其中弹出的消息框才有人应答
    Private Sub 当出现(Of T As Form)(ByVal 处理 As Action(Of T))
        界面.当出现(Of T)(Sub(f) f.BeginInvoke(New MethodInvoker(Sub() 处理(f))))
    End Sub

    '在凭证的表格里填一行：摘要、科目、借方或贷方（以分计的文字）
    Private Sub 分录(ByVal f As Frm财务处理_记账凭证, ByVal 行 As Integer, ByVal 科目 As String, ByVal 借方 As String, ByVal 贷方 As String)
        ' Columns 0 to 3 are summary, account, debit and credit, and every row filled here gets
        ' the same summary.
        f.C1FlexGrid1(行, 0) = "销售收款"
        f.C1FlexGrid1(行, 1) = 科目
        f.C1FlexGrid1(行, 2) = 借方
        f.C1FlexGrid1(行, 3) = 贷方
    End Sub

    ''' <summary>
    ''' A balanced two-row voucher is entered through the form; it must save without any message
    ''' box, and the amounts must read back from the database.
    ''' </summary>
    <Fact>
    Public Sub 凭证录入_平衡的凭证保存后读回()
        界面.运行(Sub()
                    准备()
                    当出现(Of Frm财务处理_记账凭证)(Sub(f)
                                                        分录(f, 0, "1001  库存现金", "12345", "")
                                                        分录(f, 1, "6001  主营业务收入", "", "12345")
                                                        ' Save comes before Close, so the rows are written
                                                        ' before the form goes away; the handler runs after
                                                        ' the timer tick, so any message box raised by Save
                                                        ' is answered.
                                                        f.保存.PerformClick()
                                                        f.Close()
                                                    End Sub)
                    点击("凭证录入")
                    ' An empty array means no message box at all appeared while the voucher was
                    ' entered, saved and closed.
                    Assert.Equal(New String() {}, 界面.消息.ToArray)
                    ' The typed text "12345" is stored as 123.45, so the entered text counts
                    ' cents.
                    Assert.Equal(123.45, CDbl(查("SELECT SUM(借方金额) FROM 记账凭证 WHERE 科目代码='1001'")))
                    Assert.Equal(123.45, CDbl(查("SELECT SUM(贷方金额) FROM 记账凭证 WHERE 科目代码='6001'")))
                    ' DISTINCT over both rows returning a single "收" means the two rows of the
                    ' voucher share one voucher word.
                    Assert.Equal("收", 查("SELECT DISTINCT 凭证字 FROM 记账凭证"))
                End Sub)
    End Sub

    ''' <summary>
    ''' With 保存后立即新增 on, one open form takes two vouchers in a row, and rows 0 and 1 are reused for
    ''' each.
    ''' </summary>
    <Fact>
    Public Sub 保存后立即新增_连续两张凭证都保留()
        界面.运行(Sub()
                    准备()
                    查("UPDATE 账套设置 SET 保存后立即新增=TRUE")
                    当出现(Of Frm财务处理_记账凭证)(Sub(f)
                                                        ' "10000" and "20000" are 100.00 and 200.00, which
                                                        ' gives the 300.0 total checked below.
                                                        For Each 金额 In {"10000", "20000"}
                                                            分录(f, 0, "1001  库存现金", 金额, "")
                                                            分录(f, 1, "6001  主营业务收入", "", 金额)
                                                            ' Each Save must leave the form ready for a new
                                                            ' voucher; otherwise the second pass would overwrite
                                                            ' the first.
                                                            f.保存.PerformClick()
                                                        Next
                                                        f.Close()
                                                    End Sub)
                    点击("凭证录入")
                    ' Two distinct 顺序号 values prove the second Save created a new voucher instead
                    ' of replacing the first.
                    Assert.Equal(2, CInt(查("SELECT COUNT(*) FROM (SELECT DISTINCT 顺序号 FROM 记账凭证)")))
                    Assert.Equal(300.0, CDbl(查("SELECT SUM(借方金额) FROM 记账凭证")))
                    ' The voucher numbers run 1 then 2, so the largest is 2.
                    Assert.Equal(2, CInt(查("SELECT MAX(凭证号) FROM 记账凭证")))
                End Sub)
    End Sub

    ''' <summary>
    ''' Debit 100.00 against credit 90.00 must be refused, and nothing must be written.
    ''' </summary>
    <Fact>
    Public Sub 凭证录入_借贷不平衡不能保存()
        界面.运行(Sub()
                    准备()
                    当出现(Of Frm财务处理_记账凭证)(Sub(f)
                                                        分录(f, 0, "1001  库存现金", "10000", "")
                                                        分录(f, 1, "6001  主营业务收入", "", "9000")
                                                        ' The queued answers are used in order by the
                                                        ' dialogs that appear; the first dialog is the
                                                        ' imbalance message asserted below.
                                                        f.保存.PerformClick()
                                                        f.Close()
                                                    End Sub)
                    界面.应答.Enqueue(MsgBoxResult.Ok)
                    界面.应答.Enqueue(MsgBoxResult.No)
                    点击("凭证录入")
                    ' 消息(0) is the first message box text recorded during the run.
                    Assert.Equal("借方金额与贷方金额不等！", 界面.消息(0))
                    ' The refused voucher leaves the table empty, because no voucher was seeded.
                    Assert.Equal(0, CInt(查("SELECT COUNT(*) FROM 记账凭证")))
                End Sub)
    End Sub

    '一张两行的凭证（收-顺序号），制单人 张三
    Private Sub 凭证(ByVal 顺序号 As Integer, ByVal 金额 As Double)
        ' Row one debits 1001 and row two credits 6001 with the same amount, and 凭证号 equals 顺序号; a
        ' negative amount gives the red voucher used later.
        For Each 行 In {New Object() {"1001", 金额, 0}, New Object() {"6001", 0, 金额}}
            查("INSERT INTO 记账凭证(顺序号,会计期间,日期,凭证字,凭证号,摘要,科目代码,借方金额,贷方金额,制单人) VALUES (?,2024.03,?,'收',?,'销售收款',?,?,?,'张三')",
              顺序号, New Date(2024, 3, 15), 顺序号, 行(0), 行(1), 行(2))
        Next
    End Sub

    '打开 凭证管理（会计分录序时簿），过滤条件为全部凭证
    Private Function 序时簿() As Frm财务处理_账簿
        当出现(Of Frm财务处理_凭证过滤)(Sub(f)
                                         ' These two options plus OK are the all-vouchers filter
                                         ' that the tests rely on; the same pair is set in the
                                         ' custom filter test.
                                         f.r13.Checked = True
                                         f.r23.Checked = True
                                         f.BtnOK.PerformClick()
                                     End Sub)
        点击("凭证管理")
        ' 当出现 runs its handler through BeginInvoke, so pumping the message loop lets the filter
        ' dialog be answered and the book finish loading before the form is returned.
        For i = 1 To 50
            Application.DoEvents()
        Next
        Return 窗体.Frm财务处理_账簿
    End Function

    '过滤：首行的值清空，次行 或 摘要 包含"大于"：只列出摘要含"大于"的凭证
    <Fact>
    Public Sub 序时簿_按摘要过滤()
        界面.运行(Sub()
                    准备()
                    凭证(1, 100)
                    凭证(2, 200)
                    查("UPDATE 记账凭证 SET 摘要=? WHERE 顺序号=2", "收回大于一年的欠款")
                    当出现(Of Frm财务处理_凭证过滤)(Sub(f)
                                                        ' The controls are addressed by position: 0 to 2 are
                                                        ' field, operator and value of the first condition,
                                                        ' 3 is the joining combo, and 4 to 6 are the second
                                                        ' condition, so a change in the panel layout breaks
                                                        ' these indexes.
                                                        Dim C = f.TableLayoutPanel1.Controls
                                                        C(0).Text = "摘要"
                                                        CType(C(1), ComboBox).SelectedItem = "包含"
                                                        C(2).Text = "收"
                                                        CType(C(3), ComboBox).SelectedItem = "或"
                                                        C(4).Text = "摘要"
                                                        CType(C(5), ComboBox).SelectedItem = "包含"
                                                        C(6).Text = "大于"
                                                        ' The first value is filled and then emptied, so the
                                                        ' filter has to cope with an empty first condition
                                                        ' joined by "或".
                                                        C(2).Text = ""
                                                        f.r13.Checked = True
                                                        f.r23.Checked = True
                                                        f.BtnOK.PerformClick()
                                                        ' Close only if OK did not already hide the dialog.
                                                        If f.Visible Then f.Close()
                                                    End Sub)
                    点击("凭证管理")
                    ' No message box means the filter with the empty condition was accepted
                    ' without an error.
                    Assert.Empty(界面.消息)
                    ' Three rows are the header plus the two rows of voucher 2, the only one whose
                    ' summary contains "大于".
                    Assert.Equal(3, 窗体.Frm财务处理_账簿.C1FlexGrid1.Rows.Count)
                End Sub)
    End Sub

    '选中一行（先离开它，命令才按这一行的标志启用）
    Private Sub 选(ByVal F As Frm财务处理_账簿, ByVal 行 As Integer)
        ' Rows 1 and 3 are the first rows of vouchers 1 and 2 (two rows per voucher after the
        ' header); stepping to the other one first makes the assignment below a real row change.
        F.C1FlexGrid1.Row = If(行 = 1, 3, 1)
        F.C1FlexGrid1.Row = 行
    End Sub

    ''' <summary>
    ''' The column name is put into the SQL text because a parameter cannot name a column; 顺序号 is
    ''' passed as a parameter, and the first matching row's value is turned into a Boolean.
    ''' </summary>
    Private Function 标志(ByVal 列 As String, ByVal 顺序号 As Integer) As Boolean
        Return CBool(查("SELECT " & 列 & " FROM 记账凭证 WHERE 顺序号=?", 顺序号))
    End Function

    ''' <summary>
    ''' One book window drives audit, unaudit, void, restore, delete and unpost, and each step is
    ''' checked against the flags in the database.
    ''' </summary>
    <Fact>
    Public Sub 序时簿_审核作废恢复删除反过账()
        界面.运行(Sub()
                    准备()
                    凭证(1, 100)
                    凭证(2, 200)
                    ' Five rows are the header plus two vouchers of two rows each.
                    Dim F = 序时簿()
                    Assert.Equal(5, F.C1FlexGrid1.Rows.Count)
                    '审核第一张：打开凭证，点 审核
                    选(F, 1)
                    当出现(Of Frm财务处理_记账凭证)(Sub(v)
                                                                                    ' Audit from the book opens the voucher form, and
                                                                                    ' the audit is clicked there.
                                                                                    v.审核.PerformClick()
                                                    v.Close()
                                                End Sub)
                    F.审核.PerformClick()
                    ' Exactly one message box, the success message, may appear.
                    Assert.Equal(New String() {"审核成功！"}, 界面.消息.ToArray)
                    Assert.True(标志("审核标志", 1))
                    ' The auditor is stored as 系统管理员, not the maker 张三 seeded with the voucher.
                    Assert.Equal("系统管理员", 查("SELECT DISTINCT 审核人 FROM 记账凭证 WHERE 顺序号=1"))
                    选(F, 1)
                    ' 销章 must clear the audit flag set a moment before.
                    F.销章.PerformClick()
                    Assert.False(标志("审核标志", 1))
                    '作废第二张，恢复，再作废后删除
                    选(F, 3)
                    ' Row 3 is the first row of voucher 2, so void, restore and delete all act on
                    ' 顺序号 2.
                    F.作废.PerformClick()
                    Assert.True(标志("作废标志", 2))
                    选(F, 3)
                    F.恢复.PerformClick()
                    Assert.False(标志("作废标志", 2))
                    选(F, 3)
                    F.作废.PerformClick()
                    选(F, 3)
                    F.删除.PerformClick()
                    ' After the delete no row of voucher 2 is left, so the query gives Nothing.
                    Assert.Null(查("SELECT ID FROM 记账凭证 WHERE 顺序号=2"))
                    '反过账
                    查("UPDATE 记账凭证 SET 过账标志=TRUE,过账人='张三'")
                    当出现(Of Frm财务处理_凭证过滤)(Sub(d) d.BtnOK.PerformClick())
                    ' The posting flags were set straight in the database, so the book is reloaded
                    ' through 过滤 with the dialog confirmed as it stands, before unposting.
                    F.过滤.PerformClick()
                    选(F, 1)
                    F.反过账.PerformClick()
                    ' Only voucher 1 is checked, because its row was the one selected.
                    Assert.False(标志("过账标志", 1))
                    F.Close()
                End Sub)
    End Sub

    '从序时簿打开一张红字凭证后点 新增：新录的金额不带红字，按正数保存
    <Fact>
    Public Sub 红字凭证后新增_新金额按正数保存()
        界面.运行(Sub()
                    准备()
                    凭证(1, -100)
                    ' The seeded voucher holds −100 on both sides, which makes it the red voucher
                    ' opened from the book.
                    Dim F = 序时簿()
                    选(F, 1)
                    当出现(Of Frm财务处理_记账凭证)(Sub(v)
                                                        ' 新增 starts a fresh voucher inside the form that was
                                                        ' opened on the red one.
                                                        v.新增.PerformClick()
                                                        分录(v, 0, "1001  库存现金", "12345", "")
                                                        分录(v, 1, "6001  主营业务收入", "", "12345")
                                                        v.保存.PerformClick()
                                                        v.Close()
                                                    End Sub)
                    ' OnDoubleClick is protected, so it is called by reflection to raise
                    ' DoubleClick on the grid, which opens the selected voucher and runs the
                    ' handler above.
                    GetType(Control).GetMethod("OnDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(F.C1FlexGrid1, {EventArgs.Empty})
                    F.Close()
                    ' Voucher 1 (−100) is left out, so the sum covers only the new voucher and
                    ' must be +123.45.
                    Assert.Equal(123.45, CDbl(查("SELECT SUM(借方金额) FROM 记账凭证 WHERE 顺序号<>1")))
                End Sub)
    End Sub

    ''' <summary>
    ''' With audit required before posting, only audited voucher 1 may post; voucher 2 must stay
    ''' unposted and be logged.
    ''' </summary>
    <Fact>
    Public Sub 凭证过账_必须审核时不过账未审核的凭证()
        界面.运行(Sub()
                    准备()
                    查("UPDATE 账套设置 SET 凭证过账前必须审核=TRUE")
                    凭证(1, 100)
                    凭证(2, 200)
                    查("UPDATE 记账凭证 SET 审核标志=TRUE,审核人='李四' WHERE 顺序号=1")
                    Dim 日志 As String = ""
                    当出现(Of Frm财务处理_凭证过账)(Sub(f)
                                                     ' Unchecking 错误停止 lets posting continue past the
                                                     ' unaudited voucher instead of stopping there.
                                                     f.错误停止.Checked = False
                                                     ' The log text is taken between the second and third
                                                     ' clicks, and the assertion on it depends on that
                                                     ' order.
                                                     f.BtnPast.PerformClick()
                                                     f.BtnPast.PerformClick()
                                                     日志 = f.RichTextBox1.Text
                                                     f.BtnPast.PerformClick()
                                                 End Sub)
                    点击("凭证过账")
                    ' Voucher 1 was audited by 李四 in the seed, so it posts.
                    Assert.True(标志("过账标志", 1))
                    Assert.False(标志("过账标志", 2))
                    ' The log line is the voucher label, exactly 20 spaces, then the reason, so
                    ' any change in that layout fails here.
                    Assert.Contains("收 - 2" & Space(20) & "凭证未审核", 日志)
                End Sub)
    End Sub

    <Fact>
    Public Sub 凭证打印预览_按套打设置数出页数()
        界面.运行(Sub()
                    准备()
                    ' Three vouchers of 100, 200 and 300, six rows in all.
                    For i = 1 To 3
                        凭证(i, 100 * i)
                    Next
                    Dim F = 序时簿()
                    Dim 页数 As String = ""
                    当出现(Of Frm打印预览)(Sub(p)
                                            ' Refresh makes the preview render before the page
                                            ' count is read.
                                            p.PrintPreviewControl1.Refresh()
                                            页数 = p.PageCount.Text
                                            p.BtnClose.PerformClick()
                                        End Sub)
                    ' The preview covers the vouchers listed in the book, which are all three
                    ' under the all-vouchers filter.
                    F.凭证打印预览.PerformClick()
                    F.Close()
                    '每张凭证两行占一联，每页两联：三张凭证两页
                    Assert.Equal("2", 页数)
                End Sub)
    End Sub

    'CUPS 里最近一个打印任务的编号（PDF-12 取 12），没有任务时为 0
    Private Function 最近打印任务() As Integer
        ' Output can only be redirected with UseShellExecute off; "-W all -o" lists jobs of every
        ' state, so finished jobs still count.
        Dim P = Process.Start(New ProcessStartInfo("lpstat", "-W all -o") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        ' The output is read to the end before WaitForExit, so a full pipe cannot leave both sides
        ' waiting.
        Dim 输出 = P.StandardOutput.ReadToEnd
        P.WaitForExit()
        ' The first word of each line is split on "-" and its last part read as the job number;
        ' for example "PDF-12 user 1024 …" gives 12, and with no lines DefaultIfEmpty makes the
        ' result 0.
        Return 输出.Split({vbLf}, StringSplitOptions.RemoveEmptyEntries).Select(Function(行) CInt(行.Split(" "c)(0).Split("-"c).Last)).DefaultIfEmpty(0).Max
    End Function

    <Fact>
    Public Sub 凭证预览后打印_送到打印机()
        界面.运行(Sub()
                    准备()
                    ' The newest job number before printing is the baseline that the print must
                    ' raise.
                    Dim 之前 = 最近打印任务()
                    当出现(Of Frm财务处理_记账凭证)(Sub(f)
                                                        分录(f, 0, "1001  库存现金", "12345", "")
                                                        分录(f, 1, "6001  主营业务收入", "", "12345")
                                                        ' The voucher is saved before the preview is opened.
                                                        f.保存.PerformClick()
                                                        当出现(Of Frm打印预览)(Sub(p) p.BtnPrint.PerformClick())
                                                        界面.对话框确定()
                                                        ' The print click in the preview and the confirming
                                                        ' answer were both set up before this click, so they
                                                        ' are ready when those dialogs appear.
                                                        f.预览.PerformClick()
                                                        f.Close()
                                                    End Sub)
                    点击("凭证录入")
                    ' A larger job number than the baseline shows a new job reached the printer
                    ' queue.
                    Assert.True(最近打印任务() > 之前)
                End Sub)
    End Sub

    '第二行的金额录在了借方：借贷方切换把它移到贷方，凭证平衡才能保存
    <Fact>
    Public Sub 借贷方切换_当前行金额移到另一方()
        界面.运行(Sub()
                    准备()
                    当出现(Of Frm财务处理_记账凭证)(Sub(f)
                                                        分录(f, 0, "1001  库存现金", "12345", "")
                                                        分录(f, 1, "6001  主营业务收入", "12345", "")
                                                        '从第一行的金额格移到第二行，第二行才可编辑
                                                        f.C1FlexGrid1.Select(0, 2)
                                                        ' Selecting a cell in row 0 first and then moving to
                                                        ' row 1 changes the row, which the comment above
                                                        ' says makes row 1 editable.
                                                        f.C1FlexGrid1.Row = 1
                                                        ' The 12345 on the second row's debit moves to its
                                                        ' credit, so debit and credit are both 123.45.
                                                        f.借贷方切换.PerformClick()
                                                        ' Save succeeds only if the switch balanced the
                                                        ' voucher.
                                                        f.保存.PerformClick()
                                                        f.Close()
                                                    End Sub)
                    点击("凭证录入")
                    ' No message box means the balance check passed.
                    Assert.Empty(界面.消息)
                    Assert.Equal(123.45, CDbl(查("SELECT SUM(贷方金额) FROM 记账凭证 WHERE 科目代码='6001'")))
                End Sub)
    End Sub

    '从序时簿打开一张凭证，第二行的科目只录了代码就保存：保存不成，原来的两行都还在
    <Fact>
    Public Sub 修改凭证保存失败_原凭证不丢()
        界面.运行(Sub()
                    准备()
                    凭证(1, 100)
                    Dim F = 序时簿()
                    选(F, 1)
                    当出现(Of Frm财务处理_记账凭证)(Sub(v)
                                                        ' Only the code "6001" is typed, not the "6001
                                                        ' 主营业务收入" form used everywhere else.
                                                        v.C1FlexGrid1(1, 1) = "6001"
                                                        v.保存.PerformClick()
                                                        v.Close()
                                                    End Sub)
                    ' OnDoubleClick is protected, so reflection raises it on the grid to open
                    ' voucher 1 and run the handler above.
                    GetType(Control).GetMethod("OnDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(F.C1FlexGrid1, {EventArgs.Empty})
                    F.Close()
                    ' Exactly one message box, the one from the failed save, may appear.
                    Assert.Equal(1, 界面.消息.Count)
                    ' Both original rows of voucher 1 must still be there after the failed save.
                    Assert.Equal(2, CInt(查("SELECT COUNT(*) FROM 记账凭证 WHERE 顺序号=1")))
                    ' The credit on 6001 is still the seeded 100, so the stored row was not
                    ' changed.
                    Assert.Equal(100.0, CDbl(查("SELECT SUM(贷方金额) FROM 记账凭证 WHERE 科目代码='6001'")))
                End Sub)
    End Sub
End Class
