Imports System.IO
Imports System.Reflection
Imports NPOI.HSSF.UserModel

''' <summary>固定资产两组测试共用：点固定资产导航栏的链接，结账，计提折旧。</summary>
Friend Module 固定资产测试工具
    ''' <summary>
    ''' Finds every link on any page of the 固定资产 topic bar whose text equals 名称 and raises the bar's
    ''' protected OnLinkClick through reflection, as a user click would. A name that matches nothing
    ''' does nothing, and a name that appears on several pages fires once per match.
    ''' </summary>
    Sub 链接(ByVal 名称 As String)
        For Each 页 As C1.Win.C1Command.C1TopicPage In 窗体.FrmMain.固定资产.Pages
            For Each L As C1.Win.C1Command.C1TopicLink In 页.Links
                If L.Text = 名称 Then GetType(C1.Win.C1Command.C1TopicBar).GetMethod("OnLinkClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(窗体.FrmMain.固定资产, New Object() {New C1.Win.C1Command.C1TopicBarClickEventArgs(L)})
            Next
        Next
    End Sub

    ''' <summary>
    ''' The handler is registered before 点击 because the close form opens during that click. Pressing
    ''' OK with 反结账 left unchecked moves 固定资产当前期间 forward one period, from 2024年03月 to 2024年04月 as
    ''' 结账与反结账 asserts.
    ''' </summary>
    Sub 结账()
        界面.当出现(Of Frm固定资产_结账)(Sub(f) f.BtnOK.PerformClick())
        点击("固定资产结账")
    End Sub

    ''' <summary>
    ''' Presses BtnNext three times and then closes the form. Depreciation is entered for the
    ''' current period, so a card added in 2024.03 first depreciates after one 结账, in 2024.04.
    ''' </summary>
    Sub 计提折旧()
        界面.当出现(Of Frm固定资产_计提折旧)(Sub(f)
                                                              ' Three presses walk the form through all of its
                                                              ' steps; the depreciation tests rely on the rows
                                                              ' written by the last one.
                                                              f.BtnNext.PerformClick()
                                                              f.BtnNext.PerformClick()
                                                              f.BtnNext.PerformClick()
                                                              f.Close()
                                                          End Sub)
        点击("计提折旧")
    End Sub
End Module

''' <summary>固定资产一栏的作业：卡片的增加、复制、修改、变动、清理、审核，工作量、计提折旧、结账、导入和基础资料。</summary>
Public Class 固定资产Tests
    Inherits 账套测试

    ''' <summary>
    ''' Raises the protected OnModalButtonClick of a C1DropDownControl through reflection, which
    ''' opens its selection dialog. The handler for that dialog has to be registered with 界面.当出现
    ''' before this call.
    ''' </summary>
    Private Sub 选取(ByVal 控件 As Object)
        GetType(C1.Win.C1Input.C1DropDownControl).GetMethod("OnModalButtonClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(控件, New Object() {EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' Reads the management form through 窗体 each time, so it refers to whichever instance the last
    ''' 点击 opened.
    ''' </summary>
    Private ReadOnly Property 管理 As Frm固定资产_固定资产管理
        Get
            Return 窗体.Frm固定资产_固定资产管理
        End Get
    End Property

    '固定资产当前期间 2024年03月；科目、部门、资产类别"办公设备"（平均年限法 60 期，编码 BG+4 位）和各基础资料一项
    Private Sub 准备()
        查("UPDATE 账套设置 SET 启用期间='2024年01月',固定资产当前期间='2024年03月'")
        ' Each entry is "code name" split on the single space. Code, name and full name are taken
        ' from it, and the name is used for both name columns.
        For Each 科目 In {"1601 固定资产", "1602 累计折旧", "6602 管理费用", "1001 库存现金"}
            查("INSERT INTO 会计科目(科目代码,科目名称,科目全称) VALUES (?,?,?)", 科目.Split(" "c)(0), 科目.Split(" "c)(1), 科目.Split(" "c)(1))
        Next
        查("INSERT INTO 部门(项目代码,项目名称,项目全称) VALUES ('01','办公室','办公室')")
        查("INSERT INTO 资产类别(项目名称,计量单位,预计使用期数,固定资产科目,累计折旧科目,折旧方法,卡片编码前缀,卡片编码位数,排序) VALUES ('办公设备','台',60,'1601','1602','平均年限法','BG',6,1)")
        ' Adds one item named after its table, for example 经济用途甲. The cards and the import sheet
        ' below refer to these names.
        For Each 表 In {"经济用途", "使用状态", "存放地点", "计量单位"}
            查("INSERT INTO " & 表 & "(项目名称,排序) VALUES (?,1)", 表 & "甲")
        Next
        窗体.FrmMain.MySelItem.Row = 1
    End Sub

    '直接记入一张 2024年03月 新增的卡片
    Private Sub 卡片(ByVal 编码 As String, ByVal 原值 As Double, ByVal 方法 As String, ByVal 期数 As Double)
        查("INSERT INTO 固定资产(会计期间,备注,资产编码,资产名称,变动日期,资产类别,变动方式,经济用途,计量单位,数量,存放地点,原值,预计使用期数,开始使用日期,固定资产科目,累计折旧科目,折旧方法,工作量单位,折旧费用科目,使用部门,使用状态,制单人) " &
          "VALUES (2024.03,'新增',?,?,?,'办公设备','购入','经济用途甲','台',1,'存放地点甲',?,?,?,'1601','1602',?,'小时','6602','01','使用状态甲','系统管理员')",
          编码, 编码 & "名", New Date(2024, 3, 31), 原值, 期数, New Date(2024, 3, 31), 方法)
    End Sub

    ''' <summary>
    ''' The filter dialog is accepted unchanged, so the 固定资产变动 list is opened with default
    ''' filtering.
    ''' </summary>
    Private Sub 打开变动()
        界面.当出现(Of Frm公共_过滤)(Sub(f) f.BtnOK.PerformClick())
        点击("固定资产变动")
    End Sub

    '在卡片上填写：资产类别用选择框选，其余直接填
    Private Sub 填卡片(ByVal f As Frm固定资产_固定资产卡片, ByVal 名称 As String, ByVal 原值 As Double)
        界面.当出现(Of Frm公共_基础资料)(Sub(b)
                                      ' Index 0 is the only category that 准备 inserts, 办公设备.
                                      ' Choosing it through the dialog lets the card take that
                                      ' category's defaults rather than having them typed in.
                                      b.ListBox1.SelectedIndex = 0
                                      b.BtnOK.PerformClick()
                                  End Sub)
        选取(f.资产类别)
        f.资产名称.Text = 名称
        f.变动方式.Text = "购入"
        f.经济用途.Text = "经济用途甲"
        f.存放地点.Text = "存放地点甲"
        f.使用状态.Text = "使用状态甲"
        ' Both Value (the code) and Text (the display name) are set, so the card keeps code 6602
        ' and shows 管理费用.
        f.折旧费用科目.Value = "6602" : f.折旧费用科目.Text = "管理费用"
        f.使用部门.Value = "01" : f.使用部门.Text = "办公室"
        f.原值.Value = 原值
    End Sub

    ''' <summary>
    ''' Searches the management grid from row 1, since row 0 is the header. It returns the first row
    ''' whose 资产编码 matches, or -1 when none does; several tests assert on that -1 directly.
    ''' </summary>
    Private Function 行(ByVal 编码 As String) As Integer
        For I As Integer = 1 To 管理.C1FlexGrid1.Rows.Count - 1
            If 管理.C1FlexGrid1.Rows(I)("资产编码").ToString = 编码 Then Return I
        Next
        Return -1
    End Function

    ''' <summary>
    ''' The card starts use on 2023-09-30 while the current period is 2024年03月. The assertions
    ''' expect six periods already used (October through March) and the entered 600 as the
    ''' accumulated depreciation.
    ''' </summary>
    <Fact>
    Public Sub 新增卡片_保存后列入固定资产增加并从期初数开始()
        界面.运行(Sub()
                    准备()
                    点击("固定资产增加")
                    界面.当出现(Of Frm固定资产_固定资产卡片)(Sub(f)
                                                                         填卡片(f, "电脑", 6000)
                                                                         ' The opening accumulated depreciation is carried
                                                                         ' into 累计折旧 unchanged, as the assertion on 600.0
                                                                         ' shows.
                                                                         f.期初累计折旧.Value = 600
                                                                         f.开始使用日期.Value = New Date(2023, 9, 30)
                                                                         ' Saving happens inside the card handler. The grid
                                                                         ' and database checks run only after 管理.新增 returns.
                                                                         f.保存.PerformClick()
                                                                         f.Close()
                                                                     End Sub)
                    管理.新增.PerformClick()
                    Assert.Equal({"保存成功！"}, 界面.消息)
                    ' The first card of 办公设备 receives code BG0001 and sits on grid row 1, right
                    ' below the header.
                    Assert.Equal(1, 行("BG0001"))
                    Assert.Equal(6, CInt(查("SELECT 期初已使用期间数 FROM 固定资产 WHERE 资产编码='BG0001'")))
                    Assert.Equal(6, CInt(查("SELECT 已使用期间数 FROM 固定资产 WHERE 资产编码='BG0001'")))
                    Assert.Equal(600.0, CDbl(查("SELECT 累计折旧 FROM 固定资产 WHERE 资产编码='BG0001'")))
                End Sub)
    End Sub

    ''' <summary>
    ''' Two cards are inserted, so the preview should report two pages and a real print should also
    ''' produce two pages.
    ''' </summary>
    <Fact>
    Public Sub 卡片预览后打印_每张卡片一页()
        界面.运行(Sub()
                    准备()
                    卡片("BG0001", 6000, "平均年限法", 60)
                    卡片("BG0002", 3000, "平均年限法", 60)
                    点击("固定资产增加")
                    管理.C1FlexGrid1.Row = 1
                    ' The results are captured inside the preview handler and asserted outside it,
                    ' once 卡片预览 has returned.
                    Dim 页数 As String = ""
                    Dim 打印页数 As Integer
                    出现后(Of Frm打印预览)(Sub(f)
                                          页数 = f.PageCount.Text
                                          '每次打印（预览或送打印机）从零数起：最后一次是预览后的打印
                                          AddHandler f.PrintPreviewControl1.Document.BeginPrint, Sub() 打印页数 = 0
                                          ' Counts PrintPage events. The BeginPrint handler above
                                          ' resets the count, so only the last print job counts.
                                          AddHandler f.PrintPreviewControl1.Document.PrintPage, Sub() 打印页数 += 1
                                          界面.对话框确定()
                                          ' 界面.对话框确定 is called before the print button, so the
                                          ' print dialog opened by BtnPrint is confirmed.
                                          f.BtnPrint.PerformClick()
                                      End Sub)
                    管理.卡片预览.PerformClick()
                    Assert.Equal("2", 页数)
                    Assert.Equal(2, 打印页数)
                    Assert.Empty(界面.消息)
                End Sub)
    End Sub

    ''' <summary>
    ''' Copies the card selected on row 1. The copy keeps every field except the code, which moves
    ''' to the next free one in the category's sequence.
    ''' </summary>
    <Fact>
    Public Sub 复制卡片_取下一个编码()
        界面.运行(Sub()
                    准备()
                    卡片("BG0001", 6000, "平均年限法", 60)
                    点击("固定资产增加")
                    管理.C1FlexGrid1.Row = 1
                    界面.当出现(Of Frm固定资产_固定资产卡片)(Sub(f)
                                                                         ' The card already in the table is BG0001, so the
                                                                         ' next code is BG0002.
                                                                         Assert.Equal("BG0002", f.资产编码.Text)
                                                                         f.保存.PerformClick()
                                                                         f.Close()
                                                                     End Sub)
                    管理.复制.PerformClick()
                    ' The copy keeps the source name BG0001名, so two rows now have that name.
                    Assert.Equal(2, CInt(查("SELECT COUNT(*) FROM 固定资产 WHERE 资产名称='BG0001名'")))
                    Assert.NotEqual(-1, 行("BG0002"))
                End Sub)
    End Sub

    <Fact>
    Public Sub 修改卡片_双击打开并保存()
        界面.运行(Sub()
                    准备()
                    卡片("BG0001", 6000, "平均年限法", 60)
                    点击("固定资产增加")
                    管理.C1FlexGrid1.Row = 1
                    界面.当出现(Of Frm固定资产_固定资产卡片)(Sub(f)
                                                                         f.资产名称.Text = "打印机"
                                                                         f.保存.PerformClick()
                                                                         f.Close()
                                                                     End Sub)
                    ' Raises Control's protected OnDoubleClick on the grid through reflection.
                    ' This opens the card on the selected row, row 1.
                    GetType(Control).GetMethod("OnDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(管理.C1FlexGrid1, New Object() {EventArgs.Empty})
                    Assert.Equal("打印机", 查("SELECT 资产名称 FROM 固定资产 WHERE 资产编码='BG0001'"))
                    ' Checks the grid row as well as the table, so the list is refreshed after the
                    ' save.
                    Assert.Equal("打印机", 管理.C1FlexGrid1.Rows(1)("资产名称"))
                End Sub)
    End Sub

    '附属设备有一行缺必填项时确定：提示并保留原有的附属设备；补上后确定即存入
    <Fact>
    Public Sub 附属设备_必填项为空时不丢原有行()
        界面.运行(Sub()
                    准备()
                    卡片("BG0001", 6000, "平均年限法", 60)
                    查("INSERT INTO 附属设备(资产编码,设备编码,设备名称,计量单位,数量,存放地点) VALUES ('BG0001','SB01','显示器','台',1,'存放地点甲')")
                    点击("固定资产增加")
                    管理.C1FlexGrid1.Row = 1
                    ' Holds the database value read between the two OK presses. This shows what
                    ' was stored after the failed attempt and before the corrected one.
                    Dim 存下 As Object = Nothing
                    界面.当出现(Of Frm固定资产_附属设备)(Sub(f)
                                                                      ' Cell (1,1) is the 设备名称 of the first data row, as
                                                                      ' the expected message "第1行设备名称不能为空！" confirms.
                                                                      f.C1FlexGrid1(1, 1) = ""
                                                                      f.BtnOK.PerformClick()
                                                                      存下 = 查("SELECT 设备名称 FROM 附属设备 WHERE 资产编码='BG0001' AND 设备编码='SB01'")
                                                                      ' After the refused OK the form is still open, so
                                                                      ' the same grid is edited and confirmed again.
                                                                      f.C1FlexGrid1(1, 1) = "键盘"
                                                                      f.BtnOK.PerformClick()
                                                                  End Sub)
                    界面.当出现(Of Frm固定资产_固定资产卡片)(Sub(f)
                                                                         ' The 附属设备 form is handled by the handler registered
                                                                         ' earlier, and the card is closed afterwards.
                                                                         f.附属设备.PerformClick()
                                                                         f.Close()
                                                                     End Sub)
                    ' The double click opens the card and its handler sets off the whole nested
                    ' sequence. All assertions below depend on that sequence.
                    GetType(Control).GetMethod("OnDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(管理.C1FlexGrid1, New Object() {EventArgs.Empty})
                    Assert.Equal({"第1行设备名称不能为空！"}, 界面.消息)
                    Assert.Equal("显示器", 存下)
                    Assert.Equal("键盘", 查("SELECT 设备名称 FROM 附属设备 WHERE 资产编码='BG0001' AND 设备编码='SB01'"))
                End Sub)
    End Sub

    '变动后的新卡片从当时的累计折旧接着计提，先前的折旧不再计入第二次
    <Fact>
    Public Sub 变动卡片_其后计提不重复计算已提折旧()
        界面.运行(Sub()
                    准备()
                    卡片("BG0001", 6000, "平均年限法", 60)
                    结账()
                    计提折旧()
                    打开变动()
                    管理.C1FlexGrid1.Row = 行("BG0001")
                    界面.当出现(Of Frm固定资产_固定资产卡片)(Sub(f)
                                                                         ' After one 结账 and one depreciation run, the card
                                                                         ' holds 6000 / 60 = 100 of accumulated depreciation.
                                                                         Assert.Equal(100.0, CDbl(f.累计折旧.Value))
                                                                         ' Raising the cost to 7180 with 盘盈 writes a new 变动
                                                                         ' row for 2024.04, as the assertion after 管理.变动
                                                                         ' checks.
                                                                         f.原值.Value = 7180
                                                                         f.变动方式.Text = "盘盈"
                                                                         f.保存.PerformClick()
                                                                         f.Close()
                                                                     End Sub)
                    管理.变动.PerformClick()
                    Assert.Equal(1, CInt(查("SELECT COUNT(*) FROM 固定资产 WHERE 资产编码='BG0001' AND 备注='变动' AND 会计期间=2024.04")))
                    结账()
                    计提折旧()
                    ' The expected 120 equals (7180 − 100) / (60 − 1): the remaining value over
                    ' the remaining periods. If the earlier 100 were counted a second time, the
                    ' charge would not come out to 120.
                    Assert.Equal(120.0, Math.Round(CDbl(查("SELECT 本期折旧额 FROM 固定资产折旧 WHERE 会计期间=2024.05")), 2))
                    ' 220 is the 100 carried over plus the 120 charged in 2024.05.
                    Assert.Equal(220.0, Math.Round(CDbl(查("SELECT 累计折旧 FROM 固定资产 WHERE 备注='变动'")), 2))
                End Sub)
    End Sub

    ''' <summary>
    ''' The card is cleared in 2024.04, after one 结账. The next 结账 moves to 2024.05, where no
    ''' depreciation row is expected.
    ''' </summary>
    <Fact>
    Public Sub 清理卡片_记入清理并不再计提()
        界面.运行(Sub()
                    准备()
                    卡片("BG0001", 6000, "平均年限法", 60)
                    结账()
                    打开变动()
                    管理.C1FlexGrid1.Row = 行("BG0001")
                    界面.当出现(Of Frm固定资产_清理)(Sub(f)
                                                                  ' The first OK press is made with the fields still
                                                                  ' empty, so the form refuses it with the message
                                                                  ' checked by Assert.Contains below.
                                                                  f.BtnOK.PerformClick()
                                                                  f.变动方式.Text = "报废"
                                                                  f.清理费用.Value = 50
                                                                  f.清理费用对应科目.Value = "1001" : f.清理费用对应科目.Text = "库存现金"
                                                                  f.残值收入对应科目.Value = "1001" : f.残值收入对应科目.Text = "库存现金"
                                                                  ' With 变动方式, 清理费用 and both account fields filled,
                                                                  ' the second OK press stores the 清理 row.
                                                                  f.BtnOK.PerformClick()
                                                              End Sub)
                    管理.清理.PerformClick()
                    Assert.Contains("残值收入对应科目不能为空！", 界面.消息)
                    Assert.Equal(50.0, CDbl(查("SELECT 清理费用 FROM 固定资产清理 WHERE 资产编码='BG0001'")))
                    Assert.Equal(1, CInt(查("SELECT COUNT(*) FROM 固定资产 WHERE 资产编码='BG0001' AND 备注='清理'")))
                    结账()
                    计提折旧()
                    ' A cleared card yields no depreciation in the following period. With this
                    ' single card, that leaves no rows at all for 2024.05.
                    Assert.Equal(0, CInt(查("SELECT COUNT(*) FROM 固定资产折旧 WHERE 会计期间=2024.05")))
                    管理.Close()
                    打开变动()
                    ' The change list is opened again so its grid is rebuilt. It no longer lists
                    ' the cleared card.
                    Assert.Equal(-1, 行("BG0001"))
                End Sub)
    End Sub

    <Fact>
    Public Sub 排序_按所选列排列并记住()
        界面.运行(Sub()
                    准备()
                    卡片("BG0001", 6000, "平均年限法", 60)
                    卡片("BG0002", 9000, "平均年限法", 60)
                    点击("固定资产增加")
                    界面.当出现(Of Frm公共_排序)(Sub(f)
                                                  ' Looks for the row whose first column reads 原值 in
                                                  ' the sort form's grid and selects it. If no row
                                                  ' matches, the selection stays where it was.
                                                  For I As Integer = 1 To f.C1FlexGrid1.Rows.Count - 1
                                                      If f.C1FlexGrid1(I, 0) = "原值" Then f.C1FlexGrid1.Row = I
                                                  Next
                                                  f.Btn降序.PerformClick()
                                                  f.BtnOK.PerformClick()
                                              End Sub)
                    管理.排序.PerformClick()
                    ' The sort is stored under the form name 固定资产增加 as the text "[原值] DESC".
                    Assert.Equal("[原值] DESC", 查("SELECT 排序结果 FROM 排序 WHERE 所属窗体='固定资产增加'"))
                    ' Descending by cost puts BG0002 (9000) ahead of BG0001 (6000).
                    Assert.Equal("BG0002", 管理.C1FlexGrid1.Rows(1)("资产编码"))
                End Sub)
    End Sub

    ''' <summary>
    ''' The creator is changed to 会计甲 first, because the current user 系统管理员 cannot approve a card
    ''' they created, as the next test shows.
    ''' </summary>
    <Fact>
    Public Sub 审核与销章()
        界面.运行(Sub()
                    准备()
                    卡片("BG0001", 6000, "平均年限法", 60)
                    查("UPDATE 固定资产 SET 制单人='会计甲'")
                    点击("固定资产增加")
                    管理.C1FlexGrid1.Row = 1
                    管理.审核.PerformClick()
                    ' Approval writes the current user into 审核人.
                    Assert.Equal("系统管理员", 查("SELECT 审核人 FROM 固定资产"))
                    管理.C1FlexGrid1.Row = 1
                    管理.修改.PerformClick()
                    ' An approved card refuses 修改 with a message, and its data is left as it was.
                    Assert.Equal({"已审核不能修改！"}, 界面.消息)
                    管理.C1FlexGrid1.Row = 1
                    管理.销章.PerformClick()
                    ' 销章 clears 审核人 to an empty string, which makes the card editable again.
                    Assert.Equal("", 查("SELECT 审核人 FROM 固定资产"))
                End Sub)
    End Sub

    <Fact>
    Public Sub 制单人不能审核自己的卡片()
        界面.运行(Sub()
                    准备()
                    卡片("BG0001", 6000, "平均年限法", 60)
                    点击("固定资产增加")
                    管理.C1FlexGrid1.Row = 1
                    管理.审核.PerformClick()
                    ' The card inserted by 卡片 carries 制单人 系统管理员, the same user who presses 审核, so
                    ' approval is refused and 审核人 stays empty.
                    Assert.Equal({"制单人与审核人不能同一人"}, 界面.消息)
                    Assert.Equal("", 查("SELECT 审核人 FROM 固定资产"))
                End Sub)
    End Sub

    <Fact>
    Public Sub 工作量管理_保存本期工作量()
        界面.运行(Sub()
                    准备()
                    卡片("GZ01", 10000, "工作量法", 1000)
                    卡片("BG0001", 6000, "平均年限法", 60)
                    点击("工作量管理")
                    ' 点击 opens this form directly, and it is read from 窗体 with no dialog handler
                    ' in between.
                    Dim f = 窗体.Frm固定资产_工作量管理
                    ' Two rows are the header plus GZ01. The straight-line card BG0001 is not
                    ' listed, so only 工作量法 cards take workload entries.
                    Assert.Equal(2, f.C1FlexGrid1.Rows.Count)
                    ' Row 1 is GZ01, the only data row. Its 本期工作量 is saved for the current period,
                    ' 2024.03.
                    f.C1FlexGrid1.Rows(1)("本期工作量") = 50
                    f.保存.PerformClick()
                    Assert.Equal({"保存成功！"}, 界面.消息)
                    Assert.Equal(50.0, CDbl(查("SELECT 本期工作量 FROM 工作量 WHERE 资产编码='GZ01' AND 会计期间=2024.03")))
                End Sub)
    End Sub

    ''' <summary>
    ''' The workload row is inserted for 2024.04 after 结账, because depreciation then runs in that
    ''' period.
    ''' </summary>
    <Fact>
    Public Sub 计提折旧_平均年限法与工作量法并生成转账凭证()
        界面.运行(Sub()
                    准备()
                    卡片("BG0001", 6000, "平均年限法", 60)
                    卡片("GZ01", 10000, "工作量法", 1000)
                    结账()
                    查("INSERT INTO 工作量(会计期间,资产编码,本期工作量) VALUES (2024.04,'GZ01',50)")
                    计提折旧()
                    ' Straight-line: 6000 / 60 = 100 per period.
                    Assert.Equal(100.0, CDbl(查("SELECT 本期折旧额 FROM 固定资产折旧 WHERE 资产编码='BG0001'")))
                    ' Workload method: 10000 / 1000 × 50 = 500.
                    Assert.Equal(500.0, CDbl(查("SELECT 本期折旧额 FROM 固定资产折旧 WHERE 资产编码='GZ01'")))
                    ' For a 工作量法 card, 已使用期间数 grows by the workload units, 50 here, and not by one
                    ' period.
                    Assert.Equal(50.0, CDbl(查("SELECT 已使用期间数 FROM 固定资产 WHERE 资产编码='GZ01'")))
                    ' The generated 转 voucher credits 1602 and debits 6602 with the total, 100 +
                    ' 500 = 600.
                    Assert.Equal(600.0, CDbl(查("SELECT SUM(贷方金额) FROM 记账凭证 WHERE 科目代码='1602' AND 凭证字='转'")))
                    Assert.Equal(600.0, CDbl(查("SELECT SUM(借方金额) FROM 记账凭证 WHERE 科目代码='6602'")))
                End Sub)
    End Sub

    ''' <summary>
    ''' With only a straight-line card, depreciation runs without asking about missing workload, and
    ''' the usual 100 is charged.
    ''' </summary>
    <Fact>
    Public Sub 计提折旧_没有工作量法卡片时不问工作量()
        界面.运行(Sub()
                    准备()
                    卡片("BG0001", 6000, "平均年限法", 60)
                    结账()
                    计提折旧()
                    ' The check is on the message list recorded during the run, so the question
                    ' never appeared.
                    Assert.DoesNotContain("本期未录入任何工作量，是否继续？", 界面.消息)
                    Assert.Equal(100.0, CDbl(查("SELECT 本期折旧额 FROM 固定资产折旧")))
                End Sub)
    End Sub

    ''' <summary>
    ''' Closing moves both the stored period and the period shown on the main window. 反结账 then moves
    ''' the stored period back one.
    ''' </summary>
    <Fact>
    Public Sub 结账与反结账()
        界面.运行(Sub()
                    准备()
                    结账()
                    Assert.Equal("2024年04月", 查("SELECT 固定资产当前期间 FROM 账套设置"))
                    Assert.Equal("2024年04月", 窗体.FrmMdi.当前期间.Text)
                    界面.当出现(Of Frm固定资产_结账)(Sub(f)
                                                                  ' Checking 反结账 turns the same OK button into a
                                                                  ' reopen of the previous period.
                                                                  f.反结账.Checked = True
                                                                  f.BtnOK.PerformClick()
                                                              End Sub)
                    点击("固定资产结账")
                    Assert.Equal("2024年03月", 查("SELECT 固定资产当前期间 FROM 账套设置"))
                End Sub)
    End Sub

    ''' <summary>
    ''' With 启用期间 equal to the current period, a reopen would move to a period before the start. It
    ''' is refused and nothing changes.
    ''' </summary>
    <Fact>
    Public Sub 反结账不能早于启用期间()
        界面.运行(Sub()
                    准备()
                    查("UPDATE 账套设置 SET 启用期间='2024年03月'")
                    界面.当出现(Of Frm固定资产_结账)(Sub(f)
                                                                  f.反结账.Checked = True
                                                                  f.BtnOK.PerformClick()
                                                                  ' The form is closed here because a refused reopen
                                                                  ' does not close it.
                                                                  f.Close()
                                                              End Sub)
                    点击("固定资产结账")
                    ' Exactly one message is expected, so the refusal adds no further prompts.
                    Assert.Equal({"固定资产当前期间不能小于启用期间！"}, 界面.消息)
                    Assert.Equal("2024年03月", 查("SELECT 固定资产当前期间 FROM 账套设置"))
                End Sub)
    End Sub

    ''' <summary>
    ''' Writes a three-row .xls (a header and two cards) next to the account file and imports it.
    ''' The file name is a fresh GUID, so runs do not collide.
    ''' </summary>
    <Fact>
    Public Sub 导入两行的工作表()
        界面.运行(Sub()
                    准备()
                    ' The file sits in the same folder as 账套路径, and "N" gives a GUID of 32 hex
                    ' digits with no dashes.
                    Dim 文件 As String = Path.Combine(Path.GetDirectoryName(账套路径), Guid.NewGuid.ToString("N") & ".xls")
                    Dim Book As New HSSFWorkbook
                    Dim Sheet = Book.CreateSheet("卡片")
                    ' The header names are the columns the import form reads. Their order only
                    ' fixes which cell each value goes into.
                    Dim 列() As String = {"资产编码", "资产名称", "入账日期", "资产类别", "增加方式", "经济用途", "计量单位", "数量", "存放地点", "原值", "预计使用期数", "开始使用日期", "固定资产科目", "累计折旧科目", "折旧方法", "折旧费用科目", "使用部门", "使用状态"}
                    ' Row 0 holds the headers; rows 1 and 2 become cards DR01 and DR02.
                    For I As Integer = 0 To 2
                        Dim R = Sheet.CreateRow(I)
                        For J As Integer = 0 To 列.Length - 1
                            If I = 0 Then
                                R.CreateCell(J).SetCellValue(列(J))
                            ElseIf 列(J) = "资产编码" Then
                                ' Codes come from the row number, "DR0" & I, which gives DR01 and
                                ' DR02.
                                R.CreateCell(J).SetCellValue("DR0" & I)
                            ElseIf 列(J) = "经济用途" And I = 2 Then
                                '空的基础资料单元格取表的默认值
                            ElseIf 列(J) = "原值" Or 列(J) = "预计使用期数" Or 列(J) = "数量" Then
                                ' Cost is 1000 × row, so DR02 is worth 2000. Quantity is 1 and
                                ' periods are 60 on both rows.
                                R.CreateCell(J).SetCellValue(If(列(J) = "原值", 1000.0 * I, If(列(J) = "数量", 1.0, 60.0)))
                            ElseIf 列(J) = "入账日期" Or 列(J) = "开始使用日期" Then
                                ' Dates are written as text and not as Excel date cells, so the
                                ' import has to accept them in that form.
                                R.CreateCell(J).SetCellValue("2024-03-31")
                            Else
                                ' Each remaining column takes its value from a second comma list,
                                ' at the position its name holds in the first list. The two lists
                                ' must stay the same length and in the same order; a header
                                ' missing from the first list gives index -1 and throws.
                                R.CreateCell(J).SetCellValue(Split("资产名称,办公设备,购入,经济用途甲,计量单位甲,存放地点甲,固定资产,累计折旧,平均年限法,管理费用,办公室,使用状态甲", ",")(Array.IndexOf(Split("资产名称,资产类别,增加方式,经济用途,计量单位,存放地点,固定资产科目,累计折旧科目,折旧方法,折旧费用科目,使用部门,使用状态", ","), 列(J))))
                            End If
                        Next
                    Next
                    ' The workbook is written and the stream closed before the import opens the
                    ' file.
                    Using S As New FileStream(文件, FileMode.Create)
                        Book.Write(S)
                    End Using
                    点击("固定资产增加")
                    界面.当出现(Of Frm公共_导入)(Sub(f)
                                                             界面.文件对话框(文件)
                                                             ' 界面.文件对话框 is armed before Btn浏览, so the browse
                                                             ' dialog returns this file.
                                                             f.Btn浏览.PerformClick()
                                                             f.BtnOK.PerformClick()
                                                         End Sub)
                    管理.导入.PerformClick()
                    ' Three grid rows are the header plus the two imported cards.
                    Assert.Equal(3, 管理.C1FlexGrid1.Rows.Count)
                    ' Both cards are stored as new, unapproved cards in 2024.03. The names 办公室 and
                    ' 固定资产 become the codes 01 and 1601.
                    Assert.Equal(2, CInt(查("SELECT COUNT(*) FROM 固定资产 WHERE 备注='新增' AND 会计期间=2024.03 AND 使用部门='01' AND 固定资产科目='1601' AND 审核人=''")))
                    Assert.Equal(2000.0, CDbl(查("SELECT 原值 FROM 固定资产 WHERE 资产编码='DR02'")))
                    ' The cell left empty on row 2 is stored as an empty string and not as a
                    ' default item.
                    Assert.Equal("", 查("SELECT 经济用途 FROM 固定资产 WHERE 资产编码='DR02'"))
                End Sub)
    End Sub

    ''' <summary>
    ''' The detail form's handler is registered inside the list form's handler, before BtnAddRow,
    ''' because the detail form opens during that click.
    ''' </summary>
    <Fact>
    Public Sub 资产类别_新增与删除()
        界面.运行(Sub()
                    准备()
                    界面.当出现(Of Frm公共_基础资料)(Sub(f)
                                                                  界面.当出现(Of Frm固定资产_资产类别)(Sub(z)
                                                                                                    ' A new category with prefix YS and 5 code digits is
                                                                                                    ' added, then the entry at list index 0 is deleted.
                                                                                                    z.项目名称.Value = "运输设备"
                                                                                                    z.计量单位.Value = "辆"
                                                                                                    z.预计使用期数.Value = 96
                                                                                                    z.折旧方法.Value = "平均年限法"
                                                                                                    z.固定资产科目.Value = "1601"
                                                                                                    z.累计折旧科目.Value = "1602"
                                                                                                    z.卡片编码前缀.Value = "YS"
                                                                                                    z.卡片编码位数.Value = 5
                                                                                                    z.BtnOK.PerformClick()
                                                                                                End Sub)
                                                                  f.BtnAddRow.PerformClick()
                                                                  ' The new category is already in the table while the
                                                                  ' list form is still open, so BtnAddRow saves right
                                                                  ' away.
                                                                  Assert.Equal(1, CInt(查("SELECT COUNT(*) FROM 资产类别 WHERE 项目名称='运输设备' AND 卡片编码前缀='YS'")))
                                                                  f.ListBox1.SelectedIndex = 0
                                                                  ' The later assertion expects 运输设备 to be the
                                                                  ' remaining category, so the item at index 0 is the
                                                                  ' pre-existing 办公设备.
                                                                  f.BtnDelRow.PerformClick()
                                                                  f.Close()
                                                              End Sub)
                    链接("资产类别")
                    Assert.Equal("运输设备", 查("SELECT 项目名称 FROM 资产类别"))
                End Sub)
    End Sub

    <Fact>
    Public Sub 基础资料_各列表新增与删除()
        界面.运行(Sub()
                    准备()
                    ' The same add-then-delete run is repeated on each of the four simple lists
                    ' that 准备 filled with one 甲 item.
                    For Each 表 In {"使用状态", "存放地点", "计量单位", "经济用途"}
                        Dim 名 As String = 表
                        界面.当出现(Of Frm公共_基础资料)(Sub(f)
                                                                      输入框("新增" & 名, 名 & "乙")
                                                                      f.BtnAddRow.PerformClick()
                                                                      f.ListBox1.SelectedIndex = 0
                                                                      f.BtnDelRow.PerformClick()
                                                                      f.Close()
                                                                  End Sub)
                        链接(表)
                        ' After the delete at index 0, only the newly added 乙 item is expected to
                        ' remain.
                        Assert.Equal(名 & "乙", 查("SELECT 项目名称 FROM " & 表))
                    Next
                End Sub)
    End Sub

    <Fact>
    Public Sub 基础资料_上移保存新次序()
        界面.运行(Sub()
                    准备()
                    查("INSERT INTO 使用状态(项目名称,排序) VALUES ('使用状态乙',2)")
                    ' The list text is captured before the form closes and compared after 链接
                    ' returns.
                    Dim 列表 As String = ""
                    界面.当出现(Of Frm公共_基础资料)(Sub(f)
                                                      ' Index 1 is 使用状态乙 (排序 2), below 使用状态甲 (排序 1) from
                                                      ' 准备.
                                                      f.ListBox1.SelectedIndex = 1
                                                      f.BtnUp.PerformClick()
                                                      列表 = String.Join(",", f.ListBox1.Items.Cast(Of Object).Select(Function(I) f.ListBox1.GetItemText(I)))
                                                      f.Close()
                                                  End Sub)
                    链接("使用状态")
                    Assert.Equal("使用状态乙,使用状态甲", 列表)
                    ' Moving up renumbers the order values: the stored 排序 values become 0 and 1,
                    ' not a swap of the original 1 and 2.
                    Assert.Equal("使用状态乙", 查("SELECT 项目名称 FROM 使用状态 WHERE 排序=0"))
                    Assert.Equal("使用状态甲", 查("SELECT 项目名称 FROM 使用状态 WHERE 排序=1"))
                End Sub)
    End Sub

    <Fact>
    Public Sub 卡片使用部门_从部门树选取()
        界面.运行(Sub()
                    准备()
                    点击("固定资产增加")
                    Dim 部门 As String = ""
                    界面.当出现(Of Frm固定资产_固定资产卡片)(Sub(f)
                                                                         界面.当出现(Of Frm公共_树型资料)(Sub(t)
                                                                                                        ' Node 0 is the root of the department tree; its
                                                                                                        ' text is 办公室 and its value is 01, as the assertion
                                                                                                        ' below expects.
                                                                                                        t.TreeView1.SelectedNode = t.TreeView1.Nodes(0)
                                                                                                        t.BtnOK.PerformClick()
                                                                                                    End Sub)
                                                                         选取(f.使用部门)
                                                                         部门 = f.使用部门.Text & "|" & f.使用部门.Value
                                                                         f.Close()
                                                                     End Sub)
                    管理.新增.PerformClick()
                    Assert.Equal("办公室|01", 部门)
                    Assert.Empty(界面.消息)
                End Sub)
    End Sub

    <Fact>
    Public Sub 变动方式_新增下级与删除()
        界面.运行(Sub()
                    准备()
                    界面.当出现(Of Frm公共_树型资料)(Sub(f)
                                                      ' The new item is added as a child of node 0, whose
                                                      ' code is 01, as the 上级代码 assertion shows.
                                                      f.TreeView1.SelectedNode = f.TreeView1.Nodes(0)
                                                      界面.当出现(Of Frm公共_树型资料_明细)(Sub(z)
                                                                                        z.TextBox1.Text = "0106"
                                                                                        z.TextBox2.Text = "接受抵债"
                                                                                        z.BtnOK.PerformClick()
                                                                                    End Sub)
                                                      f.BtnAdd.PerformClick()
                                                      Assert.Equal("01", 查("SELECT 上级代码 FROM 变动方式 WHERE 项目代码='0106' AND 项目名称='接受抵债'"))
                                                      ' Finds the new child by its text starting with
                                                      ' 0106. First throws if the add did not create it.
                                                      f.TreeView1.SelectedNode = f.TreeView1.Nodes(0).Nodes.Cast(Of TreeNode).First(Function(N) N.Text.StartsWith("0106"))
                                                      f.BtnDel.PerformClick()
                                                      f.Close()
                                                  End Sub)
                    链接("变动方式")
                    ' After BtnDel the code 0106 is gone from the table.
                    Assert.Equal(0, CInt(查("SELECT COUNT(*) FROM 变动方式 WHERE 项目代码='0106'")))
                End Sub)
    End Sub

    <Fact>
    Public Sub 折旧方法只能查看()
        界面.运行(Sub()
                    准备()
                    界面.当出现(Of Frm公共_基础资料)(Sub(f)
                                                      ' All three edit buttons are hidden, so the
                                                      ' depreciation methods can only be viewed.
                                                      Assert.False(f.BtnAddRow.Visible Or f.BtnDelRow.Visible Or f.BtnModify.Visible)
                                                      ' Four methods are listed. 准备 inserts none, so this
                                                      ' count reflects only what the account data already
                                                      ' holds.
                                                      Assert.Equal(4, f.ListBox1.Items.Count)
                                                      f.Close()
                                                  End Sub)
                    链接("折旧方法")
                End Sub)
    End Sub
    <Fact>
    Public Sub 页面设置两次确定_页边距不变()
        界面.运行(Sub()
                    准备()
                    点击("固定资产增加")
                    查("INSERT INTO 页面设置(所属窗体,横向,打印机,上,下,左,右,页宽,页高,纸张) VALUES (?,0,'PDF',25,15,25,15,210,297,'A4')", 管理.Text)
                    ' The page-setup dialog is opened and confirmed twice. Each 界面.对话框确定 is armed
                    ' before its click.
                    For i = 1 To 2
                        界面.对话框确定()
                        管理.页面设置.PerformClick()
                    Next
                    ' Margins are saved under the form's title, 管理.Text, and must read 25 15 25 15
                    ' after both confirmations. Opening and confirming the dialog does not change
                    ' stored margins.
                    Assert.Equal("25 15 25 15", String.Join(" ", 查("SELECT 上 & ' ' & 下 & ' ' & 左 & ' ' & 右 FROM 页面设置 WHERE 所属窗体=?", 管理.Text)))
                    Assert.Empty(界面.消息)
                End Sub)
    End Sub
End Class
