''' <summary>工资管理（二）：工资项目、工资公式、工资录入、计件工资、月末处理、工资报表。</summary>
Public Class 工资Tests
    Inherits 账套测试

    ''' <summary>当前工资期间（yyyy.MM 的数）。</summary>
    Private Function 本期() As Double
        ' The period date is formatted as yyyy.MM and read back as a number, so March 2024 becomes
        ' 2024.03. Later periods compare as larger numbers.
        Return CDbl(Format(CDate(查("SELECT 工资管理当前期间 FROM 账套设置")), "yyyy.MM"))
    End Function

    ''' <summary>
    ''' 两名职员（张三 生产部、李四 管理部）和数值工资项目 基本工资、扣款、实发工资 及本期工资，
    ''' 再经工资项目窗口的确定写出各窗口的列属性。
    ''' </summary>
    Private Sub 准备(ParamArray 额外项目() As String)
        查("INSERT INTO 人事档案(职员代码,职员姓名,部门) VALUES ('001','张三','生产部')")
        查("INSERT INTO 人事档案(职员代码,职员姓名,部门) VALUES ('002','李四','管理部')")
        ' The three base items always come first; extra items follow, with 排序 continuing from 4.
        Dim 项目 As New List(Of String)({"基本工资", "扣款", "实发工资"})
        项目.AddRange(额外项目)
        ' For each item, a DOUBLE column is added to 工资表 and a '实数' row to 工资项目, in list order.
        For i = 0 To 项目.Count - 1
            查("ALTER TABLE 工资表 ADD COLUMN [" & 项目(i) & "] DOUBLE")
            查("INSERT INTO 工资项目(列名,数据类型,排序) VALUES (?,'实数',?)", 项目(i), i + 1)
        Next
        查("INSERT INTO 工资表(人事档案ID,月份,基本工资,扣款,实发工资) SELECT ID,?,3000,100,2900 FROM 人事档案 WHERE 职员代码='001'", 本期)
        查("INSERT INTO 工资表(人事档案ID,月份,基本工资,扣款,实发工资) SELECT ID,?,2000,0,2000 FROM 人事档案 WHERE 职员代码='002'", 本期)
        出现后(Of Frm工资管理_工资项目)(Sub(f) f.BtnOK.PerformClick())
        点标签("工资项目")
    End Sub

    Private Function 张三(ByVal 列 As String) As Object
        ' The column name is put into the SQL in brackets and the current period is a parameter.
        ' This gives 张三's value for that one column, or DBNull when the cell is empty.
        Return 查("SELECT [" & 列 & "] FROM 工资表 WHERE 人事档案ID=(SELECT ID FROM 人事档案 WHERE 职员代码='001') AND 月份=?", 本期)
    End Function

    <Fact> Sub 新增工资项目成为工资表的列()
        界面.运行(Sub()
                    出现后(Of Frm工资管理_工资项目)(Sub(f)
                                                 出现后(Of Frm工资管理_工资项目_子项)(Sub(z)
                                                                                  ' The sub-dialog callback is registered before
                                                                                  ' BtnAddRow opens it.
                                                                                  z.CmbName.Text = "岗位工资"
                                                                                  z.BtnOK.PerformClick()
                                                                              End Sub)
                                                 f.BtnAddRow.PerformClick()
                                                 f.BtnOK.PerformClick()
                                             End Sub)
                    点标签("工资项目")
                    ' The COUNT runs only if 岗位工资 now exists as a column of 工资表. It is 0 because
                    ' no rows hold a value in it.
                    Assert.Equal(0L, CLng(查("SELECT COUNT([岗位工资]) FROM 工资表")))
                    ' Confirming the window also wrote a 列属性 row for the 工资录入 window with the type
                    ' 实数.
                    Assert.Equal("实数", 查("SELECT 数据类型 FROM 列属性 WHERE 所属窗体='工资录入' AND 列名='岗位工资'"))
                    Assert.Empty(界面.消息)
                End Sub)
    End Sub

    <Fact> Sub 删除有数据的工资项目要再确认()
        界面.运行(Sub()
                    准备()
                    界面.应答.Enqueue(MsgBoxResult.Ok)
                    界面.应答.Enqueue(MsgBoxResult.Cancel)
                    出现后(Of Frm工资管理_工资项目)(Sub(f)
                                                 ' Row 1 is the first item by 排序, 基本工资.
                                                 f.C1FlexGrid1.Row = 1
                                                 f.BtnDelRow.PerformClick()
                                                 ' The queued answers are used first in, first out:
                                                 ' Ok for the first prompt, Cancel for the data
                                                 ' warning. Closing with BtnCancel then keeps the
                                                 ' data: 基本工资 is still 3000.
                                                 f.BtnCancel.PerformClick()
                                             End Sub)
                    点标签("工资项目")
                    Assert.Contains("项目""基本工资""已存在工资数据,确定永久删除此项目和相关联的工资数据吗？", 界面.消息)
                    Assert.Equal(3000.0, CDbl(张三("基本工资")))
                End Sub)
    End Sub

    <Fact> Sub 工资公式算出实发工资()
        界面.运行(Sub()
                    准备()
                    出现后(Of Frm工资管理_工资公式)(Sub(f)
                                                 f.ListBox1.SelectedItem = "实发工资"
                                                 ' The formula gives 3000 - 100*2 = 2800 for 张三.
                                                 f.RichTextBox1.Text = "[基本工资]-[扣款]*2"
                                                 f.BtnOK.PerformClick()
                                             End Sub)
                    点标签("工资公式")
                    点标签("工资录入")
                    窗体.Frm工资管理_工资录入.计算.PerformClick()
                    窗体.Frm工资管理_工资录入.保存.PerformClick()
                    Assert.Equal(2800.0, CDbl(张三("实发工资")))
                    ' Both messages are expected, in this order, and no others.
                    Assert.Equal({"计算完成！", "保存成功！"}, 界面.消息)
                End Sub)
    End Sub

    <Fact> Sub 工资录入保存()
        界面.运行(Sub()
                    准备()
                    点标签("工资录入")
                    Dim G = 窗体.Frm工资管理_工资录入.C1FlexGrid1
                    ' One header row plus one row for each of the two employees.
                    Assert.Equal(3, G.Rows.Count)
                    ' FindRow searches column 职员姓名 from row 1, case-sensitive, whole-cell match,
                    ' without wrapping.
                    G(G.FindRow("张三", 1, G.Cols.IndexOf("职员姓名"), True, True, False), "基本工资") = 3500
                    窗体.Frm工资管理_工资录入.保存.PerformClick()
                    Assert.Equal(3500.0, CDbl(张三("基本工资")))
                End Sub)
    End Sub

    <Fact> Sub 计件工资按工价计价()
        界面.运行(Sub()
                    准备("计件工资")
                    查("INSERT INTO 工价(产品,工序,工价,废扣工价) VALUES ('甲产品','装配',2.5,1)")
                    点标签("计件工资")
                    出现后(Of Frm工资管理_人员选择)(Sub(f)
                                                 ' Row 1 of the selection grid is 张三; the amount is
                                                 ' checked later in his 计件工资 column.
                                                 f.C1FlexGrid1(1, "选中") = True
                                                 f.BtnOK.PerformClick()
                                             End Sub)
                    窗体.Frm工资管理_工资录入.增加.PerformClick()
                    Dim G = 窗体.Frm工资管理_工资录入.C1FlexGrid1
                    ' Only the one selected employee gets a row.
                    Assert.Equal(2, G.Rows.Count)
                    G(1, "产品") = "甲产品"
                    G(1, "工序") = "装配"
                    G(1, "数量") = 100
                    G(1, "废品数量") = 2
                    窗体.Frm工资管理_工资录入.保存.PerformClick()
                    ' 100 × 2.5 - 2 × 1 = 248: quantity times price, less scrap times the scrap
                    ' price.
                    Assert.Equal(248.0, CDbl(G(1, "金额")))
                    Assert.Equal(248.0, CDbl(张三("计件工资")))
                    ' The piece-work entry itself is saved to 计件工资 with its quantity.
                    Assert.Equal(100.0, CDbl(查("SELECT 数量 FROM 计件工资 WHERE 产品='甲产品' AND 工序='装配'")))
                End Sub)
    End Sub

    '生产部 下后来加了 一车间：选 生产部 也列出仍在 生产部 本身的张三；没填部门的赵六在“全部”下也列出
    <Fact> Sub 人员选择选上级部门含其本身的职员()
        界面.运行(Sub()
                    准备()
                    查("INSERT INTO 部门(项目代码,上级代码,项目名称,项目全称,节点位置) VALUES ('01','','生产部','生产部',0)")
                    查("INSERT INTO 部门(项目代码,上级代码,项目名称,项目全称,节点位置) VALUES ('0101','01','一车间','生产部 - 一车间',0)")
                    查("INSERT INTO 人事档案(职员代码,职员姓名,部门) VALUES ('003','王五','生产部 - 一车间')")
                    查("INSERT INTO 人事档案(职员代码,职员姓名,部门) VALUES ('004','赵六',NULL)")
                    点标签("计件工资")
                    Dim 全部 As Integer
                    出现后(Of Frm工资管理_人员选择)(Sub(f)
                                                 ' Moving the selection to the child first makes the
                                                 ' following selection of the root a change.
                                                 f.TreeView1.SelectedNode = f.TreeView1.Nodes(0).Nodes(0)
                                                 f.TreeView1.SelectedNode = f.TreeView1.Nodes(0)
                                                 全部 = f.C1FlexGrid1.Rows.Count - 1
                                                 ' The child here is 生产部; its list takes in 一车间 below
                                                 ' it.
                                                 f.TreeView1.SelectedNode = f.TreeView1.Nodes(0).Nodes(0)
                                                 f.BtnAllSel.PerformClick()
                                                 f.BtnOK.PerformClick()
                                             End Sub)
                    窗体.Frm工资管理_工资录入.增加.PerformClick()
                    ' 张三 (in 生产部 itself) and 王五 (in 一车间) give two piece-work rows.
                    Assert.Equal(2L, CLng(查("SELECT COUNT(*) FROM 计件工资")))
                    ' Under the root, all four employees are listed, 赵六 with no department
                    ' included. One row is taken off for the header.
                    Assert.Equal(4, 全部)
                    Assert.Empty(界面.消息)
                End Sub)
    End Sub

    <Fact> Sub 人事项目改名()
        界面.运行(Sub()
                    查("INSERT INTO 工资项目(列名,数据类型,排序) VALUES ('职员姓名','人事项目',1)")
                    出现后(Of Frm工资管理_工资项目)(Sub(f)
                                                 出现后(Of Frm工资管理_工资项目_子项)(Sub(z)
                                                                                  z.CmbName.Text = "部门"
                                                                                  z.BtnOK.PerformClick()
                                                                              End Sub)
                                                 ' Row 1 is the single 人事项目 row inserted above.
                                                 f.C1FlexGrid1.Row = 1
                                                 f.BtnModify.PerformClick()
                                                 f.BtnOK.PerformClick()
                                             End Sub)
                    点标签("工资项目")
                    ' The 人事项目 row is renamed to 部门 in place.
                    Assert.Equal("部门", 查("SELECT 列名 FROM 工资项目 WHERE 数据类型='人事项目'"))
                    Assert.Empty(界面.消息)
                End Sub)
    End Sub

    <Fact> Sub 月末结账转下期且试用期不过三期()
        界面.运行(Sub()
                    准备()
                    Dim 期间 = 本期()
                    For i = 1 To 3
                        出现后(Of Frm工资管理_月末处理)(Sub(f)
                                                     ' Ticking item 0 before the two BtnNext clicks is
                                                     ' what brings 基本工资 across on the first close, while
                                                     ' 扣款 starts empty.
                                                     f.CheckedListBox1.SetItemChecked(0, True)
                                                     f.BtnNext.PerformClick()
                                                     f.BtnNext.PerformClick()
                                                 End Sub)
                        点标签("月末处理")
                        If i = 1 Then
                            ' After the first close, the new period already holds 张三's carried
                            ' 基本工资.
                            Assert.Equal(3000.0, CDbl(张三("基本工资")))
                            Assert.True(IsDBNull(张三("扣款")))
                        End If
                    Next
                    ' Two closes succeed; the third is refused with the trial limit message.
                    Assert.Equal({"结账成功！", "结账成功！", "软件处于试用状态，不能超过三期！"}, 界面.消息)
                    ' 期间 as 2024.03 formats as "2024.03", becomes "2024-03-01", and plus 2 months
                    ' gives May: one month for each successful close.
                    Assert.Equal(CDate(Format(期间, "0000.00").Replace(".", "-") & "-01").AddMonths(2), CDate(查("SELECT 工资管理当前期间 FROM 账套设置")))
                    ' Each employee gets exactly one row in the final period.
                    Assert.Equal(2L, CLng(查("SELECT COUNT(*) FROM 工资表 WHERE 月份=?", 本期)))
                End Sub)
    End Sub

    <Fact> Sub 反结账回到上期()
        界面.运行(Sub()
                    准备()
                    出现后(Of Frm工资管理_月末处理)(Sub(f)
                                                 ' This close runs with no item ticked.
                                                 f.BtnNext.PerformClick()
                                                 f.BtnNext.PerformClick()
                                             End Sub)
                    点标签("月末处理")
                    Dim 期间 = 本期()
                    出现后(Of Frm工资管理_月末处理)(Sub(f)
                                                 f.反结账.Checked = True
                                                 f.BtnNext.PerformClick()
                                             End Sub)
                    点标签("月末处理")
                    Assert.Equal("反结账成功！", 界面.消息.Last)
                    ' Numeric yyyy.MM keeps order across years too: 2023.12 < 2024.01.
                    Assert.True(本期() < 期间)
                End Sub)
    End Sub

    ''' <summary>
    ''' Cases from the two rows in 准备. 发放 and 代发: 2900+2000=4900. 汇总 人均: 4900/2=2450. 统计 扣款: 100+0.
    ''' 职员台账: 张三's 2900 alone. 台账汇总 基本工资: 3000+2000. 配款 100元: 29+20=49 notes.
    ''' </summary>
    <Theory>
    <InlineData("工资发放表", "实发工资", 4900.0)>
    <InlineData("银行代发表", "实发工资", 4900.0)>
    <InlineData("工资汇总表", "人均", 2450.0)>
    <InlineData("工资统计表", "扣款", 100.0)>
    <InlineData("职员台账", "实发工资", 2900.0)>
    <InlineData("职员台账汇总表", "基本工资", 5000.0)>
    <InlineData("工资配款表", "100元", 49.0)>
    Sub 工资报表的合计(ByVal 报表 As String, ByVal 列 As String, ByVal 合计 As Double)
        界面.运行(Sub()
                    准备()
                    点工资菜单(报表)
                    Dim G = 窗体.Frm工资管理_工资报表.C1FlexGrid1
                    ' Every report ends with a "合  计" row (two spaces) in column 0.
                    Assert.Equal("合  计", G(G.Rows.Count - 1, 0))
                    Assert.Equal(合计, CDbl(G(G.Rows.Count - 1, 列)))
                    Assert.Empty(界面.消息)
                End Sub)
    End Sub

    '人事项目 身份证号（文本）不进“合  计”行
    <Fact> Sub 工资发放表只合计数值项目()
        界面.运行(Sub()
                    查("ALTER TABLE 人事档案 ADD COLUMN [身份证号] TEXT(255)")
                    查("INSERT INTO 工资项目(列名,数据类型,排序) VALUES ('身份证号','人事项目',0)")
                    准备()
                    查("UPDATE 人事档案 SET 身份证号='375151797752026000'")
                    点工资菜单("工资发放表")
                    Dim G = 窗体.Frm工资管理_工资报表.C1FlexGrid1
                    ' Concatenating with "" turns an empty total cell (Nothing) into "", so the
                    ' assert checks that the text column gets no total.
                    Assert.Equal("", G(G.Rows.Count - 1, "身份证号") & "")
                End Sub)
    End Sub

    <Fact> Sub 工资报表预览()
        界面.运行(Sub()
                    准备()
                    点工资菜单("工资发放表")
                    Dim 页数 As String = ""
                    出现后(Of Frm打印预览)(Sub(f)
                                          页数 = f.PageCount.Text
                                          f.DialogResult = DialogResult.Cancel
                                      End Sub)
                    窗体.Frm工资管理_工资报表.预览.PerformClick()
                    Assert.Equal("1", 页数)
                    Assert.Empty(界面.消息)
                End Sub)
    End Sub

    <Fact> Sub 工资报表导出()
        界面.运行(Sub()
                    准备()
                    点工资菜单("工资汇总表")
                    ' A fresh name in the temp folder keeps runs from colliding; the file dialog
                    ' mock returns this path.
                    Dim 文件 = IO.Path.Combine(IO.Path.GetTempPath, Guid.NewGuid.ToString("N") & ".xls")
                    界面.文件对话框(文件)
                    窗体.Frm工资管理_工资报表.导出.PerformClick()
                    Assert.True(IO.File.Exists(文件))
                    ' The success message quotes the full exported path.
                    Assert.Equal({"导出""" & 文件 & """成功！"}, 界面.消息)
                End Sub)
    End Sub

    <Fact> Sub 工资条每人一条()
        界面.运行(Sub()
                    准备()
                    点工资菜单("工资条")
                    Dim G = 窗体.Frm工资管理_工资报表.C1FlexGrid1
                    ' Two employees give seven rows; each person's block repeats the item names
                    ' before the values.
                    Assert.Equal(7, G.Rows.Count)
                    ' Row 4 repeats the item names as text.
                    Assert.Equal("实发工资", G(4, "实发工资"))
                    ' Row 5 holds 李四's 2000, stored as text formatted with N2.
                    Assert.Equal(Format(2000, "N2"), G(5, "实发工资"))
                End Sub)
    End Sub
End Class
