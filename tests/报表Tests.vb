Imports System.Reflection

''' <summary>报表：选择窗口、报表窗口的公式（ACCT、SUM、GETSHEET）、单元格格式、保存与重新打开、主题栏链接。</summary>
Public Class 报表Tests
    Inherits 账套测试

    '进入导航的报表一栏（先离开，主题栏才重填），点主题栏上的报表链接
    Private Sub 打开(ByVal 名称 As String)
        窗体.FrmMain.MySelItem.Row = 0
        窗体.FrmMain.MySelItem.Row = 3
        ' Every link on every page whose text matches is clicked, so two links with the same name
        ' would both open.
        For Each P As C1.Win.C1Command.C1TopicPage In 窗体.FrmMain.报表.Pages
            For Each L As C1.Win.C1Command.C1TopicLink In P.Links
                ' OnLinkClick is non-public, so it is invoked by reflection with the link, which
                ' raises the bar's LinkClick handlers as a real click would.
                If L.Text = 名称 Then GetType(C1.Win.C1Command.C1TopicBar).GetMethod("OnLinkClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(窗体.FrmMain.报表, New Object() {New C1.Win.C1Command.C1TopicBarClickEventArgs(L)})
            Next
        Next
    End Sub

    Private ReadOnly Property 表 As AxTTF160.AxF1Book
        Get
            ' The spreadsheet control of the report window, where the tests set cells and read
            ' formulas and values.
            Return 窗体.Frm报表_主窗体.AxF1Book1
        End Get
    End Property

    '在当前单元用公式向导填写公式
    Private Sub 公式(ByVal 填写 As Action(Of Frm报表_公式))
        界面.当出现(Of Frm报表_公式)(Sub(f)
                                     填写(f)
                                     ' 填上公式 writes the built formula into the current cell; BtnOK
                                     ' then closes the wizard.
                                     f.填上公式.PerformClick()
                                     f.BtnOK.PerformClick()
                                 End Sub)
        窗体.Frm报表_主窗体.公式.PerformClick()
    End Sub

    <Fact>
    Public Sub 报表系统_选择窗口新增报表并打开()
        界面.运行(Sub()
                    窗体.FrmMain.MySelItem.Row = 3
                    界面.当出现(Of Frm报表_选择)(Sub(f)
                                                 ' BeginInvoke runs these steps on the dialog's
                                                 ' message loop after the 当出现 callback returns, once
                                                 ' the dialog is running. The input box answer is
                                                 ' queued before BtnAdd asks for a name.
                                                 f.BeginInvoke(New MethodInvoker(Sub()
                                                                                     输入框("新增报表", "利润表")
                                                                                     f.BtnAdd.PerformClick()
                                                                                     f.BtnOK.PerformClick()
                                                                                 End Sub))
                                             End Sub)
                    点击("报表系统")
                    ' The new report is stored under the window it was created from.
                    Assert.Equal("报表系统", 查("SELECT 所属窗体 FROM 报表 WHERE 报表名称='利润表'"))
                    Assert.True(窗体.Frm报表_主窗体.Visible)
                    Assert.Equal("利润表", 窗体.Frm报表_主窗体.Text)
                    Assert.StartsWith("最后更新时间：", 窗体.FrmMdi.Msg.Text)
                    窗体.FrmMain.MySelItem.Row = 0
                    窗体.FrmMain.MySelItem.Row = 3
                    ' Leaving row 3 and returning refills the topic bar, which now holds only the
                    ' new report's link.
                    Assert.Equal({"利润表"}, 窗体.FrmMain.报表.Pages(0).Links.Cast(Of C1.Win.C1Command.C1TopicLink).Select(Function(L) L.Text))
                    窗体.Frm报表_主窗体.Close()
                End Sub)
    End Sub

    '期初 1001 借 1000；已过账：借 1001 贷 6001 300，借 1001 贷 1122 200；未过账：借 1001 贷 6001 50
    <Fact>
    Public Sub ACCT_取科目期末余额_只计已过账凭证()
        界面.运行(Sub()
                    查("UPDATE 账套设置 SET 启用账套=-1,启用期间='2024年01月',财务处理当前期间='2024年03月'")
                    ' Each entry is code, balance direction and opening balance; the code also
                    ' serves as the name.
                    For Each 科目 In {"1001 借 1000", "1122 借 0", "6001 贷 0"}
                        Dim S = 科目.Split(" "c)
                        查("INSERT INTO 会计科目(科目代码,科目名称,借贷方向,期初余额) VALUES (?,?,?,?)", S(0), S(0), S(1), CDbl(S(2)))
                    Next
                    ' Fields: sequence and voucher number, account, debit, credit, posted flag (-1
                    ' posted, 0 not).
                    For Each 行 In {"1 1001 300 0 -1", "1 6001 0 300 -1", "2 1001 200 0 -1", "2 1122 0 200 -1", "3 1001 50 0 0", "3 6001 0 50 0"}
                        Dim S = 行.Split(" "c)
                        查("INSERT INTO 记账凭证(顺序号,会计期间,日期,凭证字,凭证号,科目代码,借方金额,贷方金额,过账标志) VALUES (?,2024.03,?,'转',?,?,?,?,?)",
                          CInt(S(0)), New Date(2024, 3, 10), CInt(S(0)), S(1), CDbl(S(2)), CDbl(S(3)), CInt(S(4)))
                    Next
                    查("INSERT INTO 报表(所属窗体,报表名称) VALUES ('报表系统','资产负债表')")
                    打开("资产负债表")
                    表.Row = 2 : 表.Col = 2
                    公式(Sub(f)
                           f.起始科目.Text = "1001" : f.终止科目.Text = "1001"
                           ' Type index 4 shows up as the Y field of the ACCT argument.
                           f.取数类型.SelectedIndex = 4
                       End Sub)
                    Assert.Equal("=ACCT(""0,0,0,Y,1001:1001"")", 表.CellEntry(2, 2))
                    ' 1000 opening + 300 + 200 posted debits = 1500; the unposted 50 is left out.
                    Assert.Equal(1500.0, 表.CellValue(2, 2))
                    表.Row = 3
                    公式(Sub(f)
                           f.起始科目.Text = "1122" : f.终止科目.Text = "1122"
                           ' The only posted movement on 1122 is the 200 credit; type 7 yields 200
                           ' for it.
                           f.取数类型.SelectedIndex = 7
                       End Sub)
                    Assert.Equal(200.0, 表.CellValue(3, 2))
                    Assert.Empty(界面.消息)
                    窗体.Frm报表_主窗体.Close()
                End Sub)
    End Sub

    <Fact>
    Public Sub SUM_合计单元并随单元改动重算()
        界面.运行(Sub()
                    查("INSERT INTO 报表(所属窗体,报表名称) VALUES ('报表分析','费用表')")
                    打开("费用表")
                    表.CellEntry(2, 2) = "120.5"
                    表.CellEntry(3, 2) = "79.5"
                    表.Row = 4 : 表.Col = 2
                    公式(Sub(f)
                           ' The third tab of the wizard lists functions; the range is typed as
                           ' text.
                           f.TabControl1.SelectedIndex = 2
                           f.FunctionList.SelectedItem = "SUM"
                           f.TxtFunction.Text = "B2:B3"
                       End Sub)
                    Assert.Equal(200.0, 表.CellValue(4, 2))
                    表.CellEntry(3, 2) = "9.5"
                    ' After B3 changes, the sum is recomputed: 120.5 + 9.5 = 130.
                    Assert.Equal(130.0, 表.CellValue(4, 2))
                    窗体.Frm报表_主窗体.Close()
                End Sub)
    End Sub

    '甲表保存后，在已打开的窗口里从主题栏打开乙表：乙表载入自己的表格，GETSHEET 取甲表的单元
    <Fact>
    Public Sub GETSHEET_取另一张报表的单元()
        界面.运行(Sub()
                    查("INSERT INTO 报表(所属窗体,报表名称) VALUES ('报表系统','甲表')")
                    查("INSERT INTO 报表(所属窗体,报表名称) VALUES ('报表分析','乙表')")
                    打开("甲表")
                    表.CellEntry(1, 1) = "甲表标题"
                    表.CellEntry(5, 3) = "=40*2+1"
                    窗体.Frm报表_主窗体.保存.PerformClick()
                    Assert.Equal({"报表""甲表""已保存！"}, 界面.消息)
                    打开("乙表")
                    Assert.Equal("乙表", 窗体.Frm报表_主窗体.Text)
                    ' 乙表 loads its own empty sheet instead of keeping 甲表's cells.
                    Assert.Equal("", 表.CellEntry(1, 1))
                    ' The private backing field of LinkClick holds the handlers. A single delegate
                    ' means opening a report from the open window did not add a second handler.
                    Dim 处理 = CType(GetType(C1.Win.C1Command.C1TopicBar).GetField("LinkClickEvent", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(窗体.FrmMain.报表), [Delegate])
                    Assert.Single(处理.GetInvocationList)
                    表.Row = 1 : 表.Col = 1
                    公式(Sub(f)
                           ' The list of reports offered for GETSHEET holds only 甲表.
                           Assert.Equal({"甲表"}, f.Listreportname.Items.Cast(Of Object))
                           f.TabControl1.SelectedIndex = 1
                           f.Listreportname.SelectedIndex = 0
                           ' The cell is typed in lower case and comes out as C5 in the formula.
                           f.TxtCellName.Text = "c5"
                       End Sub)
                    Assert.Equal("=GETSHEET(""甲表!C5"")", 表.CellEntry(1, 1))
                    ' 甲表's C5 holds =40*2+1, so GETSHEET yields 81.
                    Assert.Equal(81.0, 表.CellValue(1, 1))
                    窗体.Frm报表_主窗体.Close()
                End Sub)
    End Sub

    '选定 B2:C3 设外边框（粗线）和千分位两位小数，保存、关闭、重新打开后格式仍在，对话框也读得出
    <Fact>
    Public Sub 单元格格式_边框和数字格式保存后仍在()
        界面.运行(Sub()
                    查("INSERT INTO 报表(所属窗体,报表名称) VALUES ('报表系统','现金表')")
                    打开("现金表")
                    表.CellEntry(2, 2) = "1234.5"
                    表.SetSelection(2, 2, 3, 3)
                    界面.当出现(Of Frm报表_单元格格式)(Sub(f)
                                                     f.TabControl1.SelectedTab = f.TabPage1
                                                     ' Row 2 of the line list picks the line style; 外边框
                                                     ' applies it to the outside of B2:C3.
                                                     f.ListLine.Row = 2
                                                     f.外边框.PerformClick()
                                                     f.类型.SelectedItem = "#,##0.00"
                                                     f.BtnOK.PerformClick()
                                                 End Sub)
                    窗体.Frm报表_主窗体.单元格格式.PerformClick()
                    窗体.Frm报表_主窗体.保存.PerformClick()
                    窗体.Frm报表_主窗体.关闭.PerformClick()
                    打开("现金表")
                    ' The entered text survives saving and reopening as it was typed.
                    Assert.Equal("1234.5", 表.CellEntry(2, 2))
                    表.SetSelection(2, 2, 3, 3)
                    Dim 读出 As Frm报表_单元格格式 = Nothing
                    界面.当出现(Of Frm报表_单元格格式)(Sub(f)
                                                     读出 = f
                                                     f.BtnCanCel.PerformClick()
                                                 End Sub)
                    窗体.Frm报表_主窗体.单元格格式.PerformClick()
                    ' On reopening, the dialog reads back X1, X3, Y1 and Y3 as set for the
                    ' selection.
                    Assert.True(读出.X1 And 读出.X3 And 读出.Y1 And 读出.Y3)
                    Assert.False(读出.X2 Or 读出.Y2)
                    Assert.Equal(2, 读出.ListLine.Row)
                    Assert.Equal("#,##0.00", 读出.类型文本.Text)
                    ' The middle horizontal border inside the selection stays at 0.
                    Assert.Equal(0, 表.GetCellFormat.BorderStyle(TTF160.F1BorderConstants.F1BorderMiddleH))
                    窗体.Frm报表_主窗体.Close()
                End Sub)
    End Sub
End Class
