Imports System.Reflection

''' <summary>工资管理测试共用：经 FrmMain 的链接与标签打开窗口，建职员。</summary>
Friend Module 工资测试工具
    ''' <summary>点工资管理导航栏（工资菜单）的链接。</summary>
    Sub 点工资菜单(ByVal 链接 As String)
        ' 工资菜单_LinkClick is private, so reflection calls it with the navigation bar as sender and
        ' a new topic link that carries only the text of the wanted link.
        GetType(FrmMain).GetMethod("工资菜单_LinkClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(窗体.FrmMain, New Object() {窗体.FrmMain.工资菜单, New C1.Win.C1Command.C1TopicBarClickEventArgs(New C1.Win.C1Command.C1TopicLink With {.Text = 链接})})
    End Sub

    ''' <summary>点 FrmMain 上的功能标签（工资项目、工资公式、工资录入、计件工资、月末处理）。</summary>
    Sub 点标签(ByVal 名称 As String)
        ' The label is looked up by name among public and non-public instance properties; an
        ' unknown name makes GetProperty return Nothing, and calling GetValue on it then throws
        ' NullReferenceException.
        Dim 标签 = GetType(FrmMain).GetProperty(名称, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).GetValue(窗体.FrmMain)
        ' The label itself is passed as sender, as a real click would pass it, with empty event
        ' arguments.
        GetType(FrmMain).GetMethod("LinkLbl_Click", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(窗体.FrmMain, New Object() {标签, EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' 下一个 T 类窗体出现后，由它自己的消息循环执行处理（而不是在应答定时器里），处理中再弹出的对话框和
    ''' 消息框才能被应答。
    ''' </summary>
    Sub 出现后(Of T As Form)(ByVal 处理 As Action(Of T))
        界面.当出现(Of T)(Sub(f) f.BeginInvoke(New MethodInvoker(Sub() 处理(f))))
    End Sub

    ''' <summary>职员信息窗口里标签“列名：”右边的值单元格。</summary>
    Sub 填职员信息(ByVal f As Frm工资管理_职员信息, ByVal 列名 As String, ByVal 值 As Object)
        ' Labels sit in grid columns 0, 2 and 4 with their values one column to the right; for
        ' example a cell reading 职员代码： at (3, 2) puts the value in (3, 3). Concatenating with an
        ' empty string turns an empty cell into an empty string before the comparison.
        For R As Integer = 0 To f.C1FlexGrid1.Rows.Count - 1
            For C As Integer = 0 To 4 Step 2
                If f.C1FlexGrid1(R, C) & "" = 列名 & "：" Then
                    f.C1FlexGrid1(R, C + 1) = 值
                    Exit Sub
                End If
            Next
        Next
        ' No label matched in any row, so the column name is reported as an ArgumentException
        ' instead of leaving the field unfilled.
        Throw New ArgumentException(列名)
    End Sub
End Module

''' <summary>
''' Each test runs inside 界面.运行, reads and seeds the database through 查, and opens forms through
''' FrmMain as a user would, answering them with 出现后 handlers registered before the click.
''' </summary>
Public Class 人事Tests
    Inherits 账套测试

    ''' <summary>打开职员窗口，经 新增 录入一名职员。</summary>
    Private Sub 新增职员(ByVal 代码 As String, ByVal 姓名 As String, Optional ByVal 不参与 As Boolean = False)
        出现后(Of Frm工资管理_职员信息)(Sub(f)
                                           填职员信息(f, "职员代码", 代码)
                                           填职员信息(f, "职员姓名", 姓名)
                                           ' The checkbox decides whether a 工资表 row is created for
                                           ' the employee; 新增不参与工资核算的职员 relies on it.
                                           f.不参与工资核算.Checked = 不参与
                                           ' Save and then Close end the dialog that 新增 opened.
                                           f.保存.PerformClick()
                                           f.关闭.PerformClick()
                                           '保存后重新载入又启动了编辑器定时器，免得它在下一个测试里才走
                                           f.Timer1.Stop()
                                       End Sub)
        窗体.Frm工资管理_人事档案.新增.PerformClick()
    End Sub

    ''' <summary>
    ''' Each handler is registered with 出现后 before the click that opens its form, because it answers
    ''' the next form of that type to appear; the two detail forms are therefore set up one at a
    ''' time.
    ''' </summary>
    <Fact> Sub 部门树的下级有全称()
        界面.运行(Sub()
                    出现后(Of Frm公共_树型资料)(Sub(f)
                                                 出现后(Of Frm公共_树型资料_明细)(Sub(m)
                                                                                   m.TextBox1.Text = "01" : m.TextBox2.Text = "生产部"
                                                                                   m.BtnOK.PerformClick()
                                                                               End Sub)
                                                 f.BtnAdd.PerformClick()
                                                 出现后(Of Frm公共_树型资料_明细)(Sub(m)
                                                                                   ' The second code extends the first; the asserts
                                                                                   ' below expect it stored under 01, with a full name
                                                                                   ' joining both names by a spaced dash.
                                                                                   m.TextBox1.Text = "0101" : m.TextBox2.Text = "一车间"
                                                                                   m.BtnOK.PerformClick()
                                                                               End Sub)
                                                 f.BtnAdd.PerformClick()
                                                 f.BtnOK.PerformClick()
                                             End Sub)
                    点工资菜单("部门")
                    Assert.Equal("生产部 - 一车间", 查("SELECT 项目全称 FROM 部门 WHERE 项目代码='0101'"))
                    Assert.Equal("01", 查("SELECT 上级代码 FROM 部门 WHERE 项目代码='0101'"))
                    ' No message box may appear along the way.
                    Assert.Empty(界面.消息)
                End Sub)
    End Sub

    <Fact> Sub 删除部门连同所有下级()
        界面.运行(Sub()
                    查("INSERT INTO 部门(项目代码,上级代码,项目名称,节点位置) VALUES ('01','','生产部',0)")
                    查("INSERT INTO 部门(项目代码,上级代码,项目名称,节点位置) VALUES ('0101','01','一车间',0)")
                    查("INSERT INTO 部门(项目代码,上级代码,项目名称,节点位置) VALUES ('010101','0101','甲班',0)")
                    出现后(Of Frm公共_树型资料)(Sub(f)
                                                 ' Deleting the top node must take 0101 and 010101
                                                 ' with it, leaving the table empty once OK is
                                                 ' clicked.
                                                 f.TreeView1.SelectedNode = f.TreeView1.Nodes(0)
                                                 f.BtnDel.PerformClick()
                                                 f.BtnOK.PerformClick()
                                             End Sub)
                    点工资菜单("部门")
                    ' The count is compared as a Long.
                    Assert.Equal(0L, CLng(查("SELECT COUNT(*) FROM 部门")))
                End Sub)
    End Sub

    <Fact> Sub 下移出上级后删除原上级不删它()
        界面.运行(Sub()
                    查("INSERT INTO 部门(项目代码,上级代码,项目名称,节点位置) VALUES ('01','','生产部',0)")
                    查("INSERT INTO 部门(项目代码,上级代码,项目名称,节点位置) VALUES ('0101','01','一车间',0)")
                    查("INSERT INTO 部门(项目代码,上级代码,项目名称,节点位置) VALUES ('02','','销售部',1)")
                    出现后(Of Frm公共_树型资料)(Sub(f)
                                                 f.TreeView1.SelectedNode = f.TreeView1.Nodes(0).Nodes(0)
                                                 ' Moving the only child of 01 down takes it out of
                                                 ' 01, so deleting 01 afterwards must leave 0101 at
                                                 ' the top level with no 存在下级 warning.
                                                 f.BtnDown.PerformClick()
                                                 f.TreeView1.SelectedNode = f.TreeView1.Nodes(0)
                                                 f.BtnDel.PerformClick()
                                                 f.BtnOK.PerformClick()
                                             End Sub)
                    点工资菜单("部门")
                    Assert.Equal("", 查("SELECT 上级代码 FROM 部门 WHERE 项目代码='0101'"))
                    Assert.Empty(界面.消息.Where(Function(M) M.Contains("存在下级")))
                End Sub)
    End Sub

    <Fact> Sub 部门多到滚动时只有首个部门不能上移()
        界面.运行(Sub()
                    ' Each pass inserts a top-level department; for i = 7 the code is 07, the name
                    ' 部门7 and the position 7, so the 40 rows are ordered by position.
                    For i = 1 To 40
                        查("INSERT INTO 部门(项目代码,上级代码,项目名称,节点位置) VALUES (?,'',?,?)", Format(i, "00"), "部门" & i, i)
                    Next
                    Dim 首个可上移, 顶上可上移 As Boolean
                    出现后(Of Frm公共_树型资料)(Sub(f)
                                                 首个可上移 = f.BtnUp.Enabled
                                                 ' Scrolling node 10 to the top and selecting it
                                                 ' checks that the Up button is judged by the node's
                                                 ' place in the tree, not by its being the first
                                                 ' visible node.
                                                 f.TreeView1.TopNode = f.TreeView1.Nodes(10)
                                                 f.TreeView1.SelectedNode = f.TreeView1.Nodes(10)
                                                 顶上可上移 = f.BtnUp.Enabled
                                                 f.BtnOK.PerformClick()
                                             End Sub)
                    点工资菜单("部门")
                    ' The first department can't move up; the one scrolled to the top still can.
                    Assert.False(首个可上移)
                    Assert.True(顶上可上移)
                End Sub)
    End Sub

    <Fact> Sub 部门拖到自己的下级上不丢失()
        界面.运行(Sub()
                    查("INSERT INTO 部门(项目代码,上级代码,项目名称,节点位置) VALUES ('01','','生产部',0)")
                    查("INSERT INTO 部门(项目代码,上级代码,项目名称,节点位置) VALUES ('0101','01','一车间',0)")
                    查("INSERT INTO 部门(项目代码,上级代码,项目名称,节点位置) VALUES ('02','','销售部',1)")
                    Dim 根数 As Integer
                    出现后(Of Frm公共_树型资料)(Sub(f)
                                                 Dim 拖 = f.TreeView1.Nodes(0), 到 = f.TreeView1.Nodes(0).Nodes(0)
                                                 ' DragEventArgs carries screen coordinates, so a
                                                 ' point two pixels inside the child's bounds is
                                                 ' converted with PointToScreen.
                                                 Dim 点 = f.TreeView1.PointToScreen(New Drawing.Point(到.Bounds.X + 2, 到.Bounds.Y + 2))
                                                 ' TreeView1_DragDrop is private and is invoked
                                                 ' directly, with the root 01 as the dragged data and
                                                 ' its own child as the drop target.
                                                 GetType(Frm公共_树型资料).GetMethod("TreeView1_DragDrop", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, New Object() {f.TreeView1, New DragEventArgs(New DataObject(拖), 0, 点.X, 点.Y, DragDropEffects.Move, DragDropEffects.Move)})
                                                 根数 = f.TreeView1.Nodes.Count
                                                 f.BtnOK.PerformClick()
                                             End Sub)
                    点工资菜单("部门")
                    ' Dropping a node on its own child must be refused: both roots remain and 0101
                    ' stays under 01.
                    Assert.Equal(2, 根数)
                    Assert.Equal("01", 查("SELECT 上级代码 FROM 部门 WHERE 项目代码='0101'"))
                End Sub)
    End Sub

    <Fact> Sub 新增职员存入人事档案和本期工资表()
        界面.运行(Sub()
                    点工资菜单("职员")
                    新增职员("001", "张三")
                    ' The new employee must have a 人事档案 row and a 工资表 row pointing to it through
                    ' 人事档案ID; the grid holds its header row and this one employee.
                    Dim ID = 查("SELECT ID FROM 人事档案 WHERE 职员代码='001' AND 职员姓名='张三'")
                    Assert.NotNull(ID)
                    Assert.NotNull(查("SELECT ID FROM 工资表 WHERE 人事档案ID=?", ID))
                    Assert.Equal(2, 窗体.Frm工资管理_人事档案.C1FlexGrid1.Rows.Count)
                    Assert.Contains("新增成功！", 界面.消息)
                End Sub)
    End Sub

    <Fact> Sub 新增不参与工资核算的职员()
        界面.运行(Sub()
                    点工资菜单("职员")
                    新增职员("002", "李四", True)
                    Assert.True(CBool(查("SELECT 不参与工资核算 FROM 人事档案 WHERE 职员代码='002'")))
                    ' With 不参与 set, no 工资表 row may be written at all.
                    Assert.Null(查("SELECT ID FROM 工资表"))
                End Sub)
    End Sub

    <Fact> Sub 修改职员()
        界面.运行(Sub()
                    点工资菜单("职员")
                    新增职员("001", "张三")
                    窗体.Frm工资管理_人事档案.C1FlexGrid1.Row = 1
                    出现后(Of Frm工资管理_职员信息)(Sub(f)
                                                       填职员信息(f, "职员姓名", "张山")
                                                       f.保存.PerformClick()
                                                       f.关闭.PerformClick()
                                                   End Sub)
                    窗体.Frm工资管理_人事档案.修改.PerformClick()
                    ' Adding and editing each show their own message, in this order and nothing
                    ' else.
                    Assert.Equal({"新增成功！", "保存成功！"}, 界面.消息)
                    Assert.Equal("张山", 查("SELECT 职员姓名 FROM 人事档案 WHERE 职员代码='001'"))
                End Sub)
    End Sub

    <Fact> Sub 查找职员()
        界面.运行(Sub()
                    点工资菜单("职员")
                    新增职员("001", "张三")
                    新增职员("002", "李四")
                    出现后(Of Frm公共_查找和替换)(Sub(f)
                                                   f.F查找内容.Text = "李四"
                                                   f.查找全部.PerformClick()
                                                   f.BtnClose.PerformClick()
                                               End Sub)
                    窗体.Frm工资管理_人事档案.查找和替换.PerformClick()
                    Dim G = 窗体.Frm工资管理_人事档案.C1FlexGrid1
                    ' An exact, case-sensitive search for 李四 in the 职员姓名 column, starting below
                    ' the header row.
                    Dim 行 = G.FindRow("李四", 1, G.Cols.IndexOf("职员姓名"), True, True, False)
                    ' 查找全部 must mark the matching cell with this background; colors are compared
                    ' by ARGB value because Color equality also compares how a color was named.
                    Assert.Equal(Drawing.Color.FromArgb(222, 239, 199).ToArgb, G.GetCellStyleDisplay(行, G.Cols.IndexOf("职员姓名")).BackColor.ToArgb)
                End Sub)
    End Sub

    <Fact> Sub 过滤职员()
        界面.运行(Sub()
                    点工资菜单("职员")
                    新增职员("001", "张三")
                    新增职员("002", "李四")
                    出现后(Of Frm公共_过滤)(Sub(f)
                                              ' Each filter row holds a connective in column 0, a
                                              ' field in column 1, a comparison in column 2 and a
                                              ' value in column 3; comparison 0 is the equality
                                              ' these tests use.
                                              f.TableLayoutPanel1.GetControlFromPosition(1, 0).Text = "职员姓名"
                                              CType(f.TableLayoutPanel1.GetControlFromPosition(2, 0), ComboBox).SelectedIndex = 0
                                              f.TableLayoutPanel1.GetControlFromPosition(3, 0).Text = "李四"
                                              f.BtnOK.PerformClick()
                                          End Sub)
                    窗体.Frm工资管理_人事档案.过滤.PerformClick()
                    Dim G = 窗体.Frm工资管理_人事档案.C1FlexGrid1
                    ' Only 李四 is left, below the header row.
                    Assert.Equal(2, G.Rows.Count)
                    Assert.Equal("李四", G(1, "职员姓名"))
                End Sub)
    End Sub

    '首行的值清空、次行 或 职员姓名 等于 王小于（姓名含比较词）：只列出王小于
    <Fact> Sub 过滤首行清空时次行用或且值含比较词()
        界面.运行(Sub()
                    点工资菜单("职员")
                    新增职员("001", "张三")
                    新增职员("002", "王小于")
                    出现后(Of Frm公共_过滤)(Sub(f)
                                              Dim T = f.TableLayoutPanel1
                                              T.GetControlFromPosition(1, 0).Text = "职员姓名"
                                              CType(T.GetControlFromPosition(2, 0), ComboBox).SelectedIndex = 0
                                              T.GetControlFromPosition(3, 0).Text = "张三"
                                              ' Connective index 1 joins the second row with 或,
                                              ' and the value 王小于 contains the comparison word 小于,
                                              ' which must not be read as an operator.
                                              CType(T.GetControlFromPosition(0, 1), ComboBox).SelectedIndex = 1
                                              T.GetControlFromPosition(1, 1).Text = "职员姓名"
                                              CType(T.GetControlFromPosition(2, 1), ComboBox).SelectedIndex = 0
                                              T.GetControlFromPosition(3, 1).Text = "王小于"
                                              ' The first row's value is cleared after the second
                                              ' row is filled, so the first condition must be
                                              ' dropped and the 或 row must still work on its own.
                                              T.GetControlFromPosition(3, 0).Text = ""
                                              f.BtnOK.PerformClick()
                                          End Sub)
                    窗体.Frm工资管理_人事档案.过滤.PerformClick()
                    Dim G = 窗体.Frm工资管理_人事档案.C1FlexGrid1
                    Assert.Equal(2, G.Rows.Count)
                    Assert.Equal("王小于", G(1, "职员姓名"))
                End Sub)
    End Sub

    <Fact> Sub 排序职员()
        界面.运行(Sub()
                    点工资菜单("职员")
                    新增职员("001", "张三")
                    新增职员("002", "李四")
                    出现后(Of Frm公共_排序)(Sub(f)
                                              ' The sort dialog lists field names in column 0;
                                              ' setting the 职员代码 row's column 1 to 降序 asks for
                                              ' descending order.
                                              f.C1FlexGrid1(f.C1FlexGrid1.FindRow("职员代码", 1, 0, True, True, False), 1) = "降序"
                                              f.BtnOK.PerformClick()
                                          End Sub)
                    窗体.Frm工资管理_人事档案.排序.PerformClick()
                    Assert.Equal("002", 窗体.Frm工资管理_人事档案.C1FlexGrid1(1, "职员代码"))
                    ' The chosen order is stored per form in the 排序 table as an ORDER BY fragment.
                    Assert.Equal("[职员代码] DESC", 查("SELECT 排序结果 FROM 排序 WHERE 所属窗体='人事档案'"))
                End Sub)
    End Sub

    <Fact> Sub 人事档案打印预览()
        界面.运行(Sub()
                    点工资菜单("职员")
                    新增职员("001", "张三")
                    Dim 页数 As String = ""
                    Dim 每页行数 As Integer
                    出现后(Of Frm打印预览)(Sub(f)
                                          页数 = f.PageCount.Text
                                          Dim 页 = f.PrintPreviewControl1.Document.DefaultPageSettings
                                          每页行数 = CInt((页.PaperSize.Height - 页.Margins.Top - 页.Margins.Bottom - 140) / 窗体.Frm工资管理_人事档案.C1FlexGrid1.Rows.DefaultSize)
                                          ' Cancel closes the preview once its page count has been
                                          ' read.
                                          f.DialogResult = DialogResult.Cancel
                                      End Sub)
                    窗体.Frm工资管理_人事档案.打印预览.PerformClick()
                    Assert.Equal("1", 页数)
                    ' Previewing adds no message of its own.
                    Assert.Equal({"新增成功！"}, 界面.消息)
                    '一页印表头和 每页行数-1 个职员：多出的最后一个职员印在第二页
                    For i = 2 To 每页行数
                        查("INSERT INTO 人事档案(职员代码,职员姓名) VALUES (?,?)", Format(i, "000"), "职员" & i)
                    Next
                    窗体.Frm工资管理_人事档案.刷新.PerformClick()
                    出现后(Of Frm打印预览)(Sub(f)
                                          页数 = f.PageCount.Text
                                          f.DialogResult = DialogResult.Cancel
                                      End Sub)
                    窗体.Frm工资管理_人事档案.打印预览.PerformClick()
                    Assert.Equal("2", 页数)
                End Sub)
    End Sub

    <Fact> Sub 人事档案导出()
        界面.运行(Sub()
                    点工资菜单("职员")
                    新增职员("001", "张三")
                    ' A Guid in N format gives a fresh file name without separators in the temp
                    ' folder, so runs never share a file.
                    Dim 文件 = IO.Path.Combine(IO.Path.GetTempPath, Guid.NewGuid.ToString("N") & ".xls")
                    界面.文件对话框(文件)
                    窗体.Frm工资管理_人事档案.导出.PerformClick()
                    Assert.True(IO.File.Exists(文件))
                    ' The last message must quote the path; the doubled quotes in the literal each
                    ' stand for one quote character.
                    Assert.Equal("导出""" & 文件 & """成功！", 界面.消息.Last)
                End Sub)
    End Sub

    <Fact> Sub 从工作表导入职员()
        界面.运行(Sub()
                    Dim 文件 = IO.Path.Combine(IO.Path.GetTempPath, Guid.NewGuid.ToString("N") & ".xls")
                    ' The workbook has a header row naming the columns and two employees below it.
                    Dim 簿 As New C1.C1Excel.C1XLBook
                    簿.Sheets(0)(0, 0).Value = "职员代码" : 簿.Sheets(0)(0, 1).Value = "职员姓名"
                    簿.Sheets(0)(1, 0).Value = "001" : 簿.Sheets(0)(1, 1).Value = "张三"
                    簿.Sheets(0)(2, 0).Value = "002" : 簿.Sheets(0)(2, 1).Value = "李四"
                    簿.Save(文件)
                    点工资菜单("职员")
                    出现后(Of Frm公共_导入)(Sub(f)
                                          界面.文件对话框(文件)
                                          f.Btn浏览.PerformClick()
                                          f.BtnOK.PerformClick()
                                      End Sub)
                    窗体.Frm工资管理_人事档案.导入.PerformClick()
                    '导入在报告窗口的定时器里进行，做完时停下定时器（报告窗口可能是前一个导入留下的）
                    Dim 限 = Now.AddSeconds(20)
                    ' Waits at most 20 seconds, pumping messages so the report form's timer can
                    ' run the import, until that timer has stopped.
                    Do While 窗体.Frm公共_报告.Timer1.Enabled And Now < 限
                        Application.DoEvents()
                    Loop
                    ' Both employees must be imported with a 工资表 row each, and the grid must show
                    ' them under its header row.
                    Assert.Equal(2L, CLng(查("SELECT COUNT(*) FROM 人事档案")))
                    Assert.Equal(2L, CLng(查("SELECT COUNT(*) FROM 工资表")))
                    Assert.Equal(3, 窗体.Frm工资管理_人事档案.C1FlexGrid1.Rows.Count)
                    窗体.Frm公共_报告.Close()
                End Sub)
    End Sub

    <Fact> Sub 删除职员连同工资数据()
        界面.运行(Sub()
                    点工资菜单("职员")
                    新增职员("001", "张三")
                    窗体.Frm工资管理_人事档案.C1FlexGrid1.Row = 1
                    窗体.Frm工资管理_人事档案.删除.PerformClick()
                    ' Deleting the employee must remove its 工资表 row as well, leaving only the
                    ' header row in the grid.
                    Assert.Null(查("SELECT ID FROM 人事档案"))
                    Assert.Null(查("SELECT ID FROM 工资表"))
                    Assert.Equal(1, 窗体.Frm工资管理_人事档案.C1FlexGrid1.Rows.Count)
                End Sub)
    End Sub

    <Fact> Sub 人事项目增改后是人事档案的列()
        界面.运行(Sub()
                    出现后(Of Frm工资管理_人事项目)(Sub(f)
                                                     出现后(Of Frm工资管理_人事项目_子项)(Sub(z)
                                                                                          ' An item 性别 is added, then renamed to 姓别 through
                                                                                          ' 修改, so the asserts see only the renamed item.
                                                                                          z.CmbName.Text = "性别"
                                                                                          z.BtnOK.PerformClick()
                                                                                      End Sub)
                                                     f.BtnAddRow.PerformClick()
                                                     出现后(Of Frm工资管理_人事项目_子项)(Sub(z)
                                                                                          z.CmbName.Text = "姓别"
                                                                                          z.BtnOK.PerformClick()
                                                                                      End Sub)
                                                     f.BtnModify.PerformClick()
                                                     '上移到“不参与工资核算”之前：人事档案的列按人事项目的顺序排
                                                     f.BtnUp.PerformClick()
                                                     f.BtnOK.PerformClick()
                                                 End Sub)
                    点工资菜单("人事项目")
                    ' The renamed item must be stored as a text item, and the INSERT below needs
                    ' 人事档案 to have a 姓别 column.
                    Assert.Equal("文本", 查("SELECT 数据类型 FROM 人事项目 WHERE 列名='姓别'"))
                    查("INSERT INTO 人事档案(职员代码,职员姓名,[姓别]) VALUES ('001','张三','男')")
                    点工资菜单("职员")
                    Dim G = 窗体.Frm工资管理_人事档案.C1FlexGrid1
                    ' Column 4 is the new item and column 5 is 不参与工资核算, since the Up click placed
                    ' the item before it.
                    Assert.Equal("姓别", G.Cols(4).Caption)
                    Assert.Equal("男", G(1, 4))
                    Assert.Equal("不参与工资核算", G.Cols(5).Caption)
                    Assert.Equal(False, G(1, 5))
                    Assert.Empty(界面.消息)
                End Sub)
    End Sub

    '生产部 下后来加了 一车间：选 生产部 也列出仍在 生产部 本身的张三；没填部门的王五在“全部”下也列出
    <Fact> Sub 选上级部门含其本身的职员()
        界面.运行(Sub()
                    查("INSERT INTO 部门(项目代码,上级代码,项目名称,项目全称,节点位置) VALUES ('01','','生产部','生产部',0)")
                    查("INSERT INTO 部门(项目代码,上级代码,项目名称,项目全称,节点位置) VALUES ('0101','01','一车间','生产部 - 一车间',0)")
                    查("INSERT INTO 人事档案(职员代码,职员姓名,部门) VALUES ('001','张三','生产部')")
                    查("INSERT INTO 人事档案(职员代码,职员姓名,部门) VALUES ('002','李四','生产部 - 一车间')")
                    查("INSERT INTO 人事档案(职员代码,职员姓名,部门) VALUES ('003','王五',NULL)")
                    点工资菜单("职员")
                    Dim F = 窗体.Frm工资管理_人事档案
                    ' Nodes(0) is the root over all departments and its first child is 生产部:
                    ' selecting 生产部 lists 张三 and 李四 under the header row, while the root lists all
                    ' three, 王五 included.
                    F.TreeView1.SelectedNode = F.TreeView1.Nodes(0).Nodes(0)
                    Assert.Equal(3, F.C1FlexGrid1.Rows.Count)
                    F.TreeView1.SelectedNode = F.TreeView1.Nodes(0)
                    Assert.Equal(4, F.C1FlexGrid1.Rows.Count)
                End Sub)
    End Sub

    <Fact> Sub 工价保存两次不重复且删除写回()
        界面.运行(Sub()
                    出现后(Of Frm工资管理_工价设置)(Sub(f)
                                                     ' One price row is added and OK is clicked twice;
                                                     ' the table must still hold a single row with price
                                                     ' 2.5, checked while the form is still open.
                                                     f.BtnAddRow.PerformClick()
                                                     f.C1FlexGrid1(1, "产品") = "甲产品"
                                                     f.C1FlexGrid1(1, "工序") = "装配"
                                                     f.C1FlexGrid1(1, "工价") = 2.5
                                                     f.BtnOK.PerformClick()
                                                     f.BtnOK.PerformClick()
                                                     Assert.Equal(1L, CLng(查("SELECT COUNT(*) FROM 工价")))
                                                     Assert.Equal(2.5, CDbl(查("SELECT 工价 FROM 工价 WHERE 产品='甲产品' AND 工序='装配'")))
                                                     f.C1FlexGrid1.Row = 1
                                                     ' The row is then deleted and C1Button1 is clicked,
                                                     ' after which the table must be empty.
                                                     f.BtnDelRow.PerformClick()
                                                     f.C1Button1.PerformClick()
                                                 End Sub)
                    点工资菜单("工价")
                    Assert.Equal(0L, CLng(查("SELECT COUNT(*) FROM 工价")))
                End Sub)
    End Sub
End Class
