Imports System.Reflection

''' <summary>
''' 固定资产账表的各张报表。账套：2024年03月 增加 A（办公设备 6000，60 期）、B（办公设备 12000，60 期）、
''' C（运输设备 24000，120 期）；04 月计提折旧（100、200、200）后 A 变动为 7180、B 报废清理；05 月再计提（A 120、C 200）。
''' </summary>
Public Class 固定资产账表Tests
    Inherits 账套测试

    ''' <summary>
    ''' Writes one '新增' card for period 2024.03, dated 2024-03-31 and started the same day, booked
    ''' to accounts 1601, 1602 and 6602 and department '01'. The asset name is the code plus "名" (A
    ''' gives "A名"). 期初已使用 fills both 期初已使用期间数 and 已使用期间数, so a new card starts with the two counts
    ''' equal.
    ''' </summary>
    Private Sub 卡片(ByVal 编码 As String, ByVal 类别 As String, ByVal 原值 As Double, ByVal 期数 As Double, Optional ByVal 期初已使用 As Double = 0)
        查("INSERT INTO 固定资产(会计期间,备注,资产编码,资产名称,变动日期,资产类别,变动方式,经济用途,计量单位,数量,存放地点,原值,预计使用期数,期初已使用期间数,已使用期间数,开始使用日期,固定资产科目,累计折旧科目,折旧方法,折旧费用科目,使用部门,使用状态,制单人) " &
          "VALUES (2024.03,'新增',?,?,?,?,'购入','生产用','台',1,'仓库',?,?,?,?,?,'1601','1602','平均年限法','6602','01','在用','系统管理员')",
          编码, 编码 & "名", New Date(2024, 3, 31), 类别, 原值, 期数, 期初已使用, 期初已使用, New Date(2024, 3, 31))
    End Sub

    '卡片的一张后续卡片（变动或清理），其余各列照抄最新的一张
    Private Sub 后续卡片(ByVal 编码 As String, ByVal 备注 As String, ByVal 方式 As String, ByVal 原值 As Double, ByVal 累计 As Double, ByVal 已使用 As Double)
        查("INSERT INTO 固定资产(会计期间,备注,资产编码,资产名称,变动日期,资产类别,变动方式,经济用途,计量单位,数量,存放地点,原值,期初累计折旧,累计折旧,预计使用期数,期初已使用期间数,已使用期间数,开始使用日期,固定资产科目,累计折旧科目,折旧方法,折旧费用科目,使用部门,使用状态,制单人) " &
          "SELECT 2024.04,?,资产编码,资产名称,?,资产类别,?,经济用途,计量单位,数量,存放地点,?,?,?,预计使用期数,?,?,开始使用日期,固定资产科目,累计折旧科目,折旧方法,折旧费用科目,使用部门,使用状态,制单人 FROM 固定资产 WHERE 资产编码=? AND 备注='新增'",
          备注, New Date(2024, 4, 30), 方式, 原值, 累计, 累计, 已使用, 已使用, 编码)
    End Sub

    ''' <summary>
    ''' Order matters: each 结账 then 计提折旧 closes one period and depreciates the next. April charges A
    ''' 6000/60=100, B 12000/60=200 and C 24000/120=200. The 2024.04 cards are written only after
    ''' that, so in May A's new base is (7180-100)/59=120 per period, C stays at 200, and B, cleared
    ''' with fee 50 and salvage 10, gets no May charge.
    ''' </summary>
    Private Sub 准备()
        查("UPDATE 账套设置 SET 启用期间='2024年01月',固定资产当前期间='2024年03月'")
        ' Each entry is "code name" split on the space; the name fills both 科目名称 and 科目全称.
        For Each 科目 In {"1601 固定资产", "1602 累计折旧", "6602 管理费用"}
            查("INSERT INTO 会计科目(科目代码,科目名称,科目全称) VALUES (?,?,?)", 科目.Split(" "c)(0), 科目.Split(" "c)(1), 科目.Split(" "c)(1))
        Next
        查("INSERT INTO 部门(项目代码,项目名称,项目全称) VALUES ('01','办公室','办公室')")
        窗体.FrmMain.MySelItem.Row = 1
        卡片("A", "办公设备", 6000, 60)
        卡片("B", "办公设备", 12000, 60)
        卡片("C", "运输设备", 24000, 120)
        结账()
        计提折旧()
        后续卡片("A", "变动", "盘盈", 7180, 100, 1)
        后续卡片("B", "清理", "报废", 0, 0, 1)
        查("INSERT INTO 固定资产清理(资产编码,变动日期,变动方式,清理费用,残值收入,摘要) VALUES ('B',?,'报废',50,10,'报废')", New Date(2024, 4, 30))
        结账()
        计提折旧()
    End Sub

    ''' <summary>
    ''' Every report opened by these tests fills this one grid in the 账表 window.
    ''' </summary>
    Private ReadOnly Property 表格 As C1.Win.C1FlexGrid.C1FlexGrid
        Get
            Return 窗体.Frm固定资产账表.C1FlexGrid1
        End Get
    End Property

    ''' <summary>
    ''' Returns the index of the 第-th row (1-based) whose cell in 列 reads as 值. For example, 第=2
    ''' skips the first match and returns the second. If there are fewer matches, or 第 is 0 or less,
    ''' it returns -1.
    ''' </summary>
    Private Function 行(ByVal 列 As String, ByVal 值 As String, Optional ByVal 第 As Integer = 1) As Integer
        ' Starting at Rows.Fixed skips the header rows, so a header caption never counts as a
        ' match.
        For I As Integer = 表格.Rows.Fixed To 表格.Rows.Count - 1
            If Convert.ToString(表格(I, 列)) = 值 Then
                第 -= 1
                ' The count is decremented before the test, so 第=1 returns on the first match.
                If 第 = 0 Then Return I
            End If
        Next
        ' The tests rely on -1 to assert that a row is absent, as for B and for a second D row.
        Return -1
    End Function

    ''' <summary>
    ''' Rounds to two places so float totals such as 0.23 compare exactly. A blank or non-numeric
    ''' cell makes CDbl throw.
    ''' </summary>
    Private Function 数(ByVal 行号 As Integer, ByVal 列 As String) As Double
        Return Math.Round(CDbl(表格(行号, 列)), 2)
    End Function

    '打开报表，对话框（类型 T）按 设置 填写后确定
    Private Sub 报表(Of T As Form)(ByVal 名称 As String, ByVal 设置 As Action(Of T))
        界面.当出现(Of T)(Sub(f)
                           设置(f)
                           ' T is only known to be a Form, so BtnOK is found by reflection, both
                           ' public and non-public. The callback is registered before 链接 opens the
                           ' dialog, so it is in place when the dialog appears. A form type
                           ' without a BtnOK property makes GetValue fail on Nothing.
                           CType(GetType(T).GetProperty("BtnOK", BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).GetValue(f), Button).PerformClick()
                       End Sub)
        链接(名称)
    End Sub

    ''' <summary>
    ''' 准备 writes five cards: three '新增', plus A's '变动' and B's '清理'. The 6 rows expected here are
    ''' those five plus one more row.
    ''' </summary>
    <Fact>
    Public Sub 卡片查询_列出全部卡片()
        界面.运行(Sub()
                    准备()
                    报表(Of Frm公共_过滤)("卡片查询", Sub(f)
                                                  End Sub)
                    Assert.Equal(6, 表格.Rows.Count)
                    Assert.True(窗体.Frm固定资产账表.卡片.Visible)
                End Sub)
    End Sub

    <Fact>
    Public Sub 工作总量查询_每条工作量一行()
        界面.运行(Sub()
                    准备()
                    查("INSERT INTO 工作量(会计期间,资产编码,本期工作量) VALUES (2024.05,'A',30)")
                    链接("工作总量查询")
                    ' The single 工作量 row gives three grid rows in all, the last being the 总  计
                    ' line.
                    Assert.Equal(3, 表格.Rows.Count)
                    Assert.Equal(30.0, 数(行("资产编码", "总  计"), "本期工作量"))
                End Sub)
    End Sub

    <Fact>
    Public Sub 固定资产清单_现有资产及本期本年折旧()
        界面.运行(Sub()
                    准备()
                    报表(Of Frm公共_过滤)("固定资产清单", Sub(f)
                                                     End Sub)
                    ' B is cleared, so only A and C are listed and the 总  计 row comes right after
                    ' them.
                    Dim 总计 As Integer = 行("资产编码", "总  计")
                    Assert.Equal(3, 总计)
                    ' 7180 (A after its change) + 24000 (C) = 31180.
                    Assert.Equal(31180.0, 数(总计, "原值"))
                    ' A 100+120 plus C 200+200 makes 620. B's 200 leaves with the clearance.
                    Assert.Equal(620.0, 数(总计, "累计折旧"))
                    ' May charges only: A 120 + C 200 = 320.
                    Assert.Equal(320.0, 数(总计, "本期折旧额"))
                    ' Over the year the remaining assets have A 220 + C 400 = 620, so this matches
                    ' 累计折旧.
                    Assert.Equal(620.0, 数(总计, "本年折旧额"))
                End Sub)
    End Sub

    <Fact>
    Public Sub 变动情况表_期初期末与借贷()
        界面.运行(Sub()
                    准备()
                    报表(Of Frm固定资产_变动情况表)("固定资产变动情况表", Sub(f) f.期间.Value = New Date(2024, 4, 1))
                    ' The April report is traced here.
                    Dim 合计 As Integer = 行("汇总项目", "合  计")
                    ' Original values at the start of April: 6000+12000+24000 = 42000.
                    Assert.Equal(42000.0, 数(合计, "原值期初余额"))
                    Assert.Equal(31180.0, 数(合计, "原值期末余额"))
                    ' The credit side is B's 12000 leaving on clearance.
                    Assert.Equal(12000.0, 数(合计, "原值贷方"))
                    ' At the end of April: A 100 + C 200 = 300.
                    Assert.Equal(300.0, 数(合计, "累计折旧期末余额"))
                    ' A's debit is its increase, 7180-6000 = 1180.
                    Assert.Equal(1180.0, 数(行("资产编码", "A"), "原值借方"))
                End Sub)
    End Sub

    <Fact>
    Public Sub 增减表_增加减少与期末()
        界面.运行(Sub()
                    准备()
                    报表(Of Frm固定资产_增减表)("固定资产增减表", Sub(f)
                                                          End Sub)
                    ' The first 合计 under 项目二 totals the increases: 42000 of March additions + 1180
                    ' on A = 43180. The second 合计 totals the decreases.
                    Assert.Equal(43180.0, 数(行("项目二", "合计", 1), "金额"))
                    Assert.Equal(12000.0, 数(行("项目二", "合计", 2), "金额"))
                    Assert.Equal(31180.0, 数(行("项目一", "5、固定资产原值期末数"), "金额"))
                    ' This total keeps B's April charge: April 500 + May 320 = 820. The current
                    ' total in item 6 is 620.
                    Assert.Equal(820.0, 数(行("项目一", "4、本年累计折旧总额"), "金额"))
                    Assert.Equal(620.0, 数(行("项目一", "6、累计折旧总额"), "金额"))
                    ' Net value = 31180 original - 620 accumulated = 30560.
                    Assert.Equal(30560.0, 数(行("项目一", "9、固定资产净额"), "金额"))
                End Sub)
    End Sub

    <Fact>
    Public Sub 折旧费用分配表_按所选项目汇总()
        界面.运行(Sub()
                    准备()
                    报表(Of Frm固定资产_折旧费用分配表)("折旧费用分配表", Sub(f)
                                                                  ' Starting in April takes in both depreciation runs.
                                                                  f.起始期间.Value = New Date(2024, 4, 1)
                                                                  f.汇总项目.Text = "使用部门"
                                                              End Sub)
                    ' The header cell of the 汇总项目 column takes the name of the chosen grouping.
                    Assert.Equal("使用部门", 表格(0, "汇总项目"))
                    ' Every card uses department '01', which is listed as 办公室, so its total
                    ' (500+320=820) equals the grand total.
                    Assert.Equal(820.0, 数(行("汇总项目", "办公室"), "金额"))
                    Assert.Equal(820.0, 数(行("汇总项目", "合  计"), "金额"))
                End Sub)
    End Sub

    <Fact>
    Public Sub 明细账_余额与本期本年合计()
        界面.运行(Sub()
                    准备()
                    报表(Of Frm固定资产_明细账)("固定资产明细账", Sub(f) f.起始期间.Value = New Date(2024, 4, 1))
                    ' The first 本期合计 is April's; the second is May's 120+200 = 320.
                    Assert.Equal(320.0, 数(行("摘要", "本期合计", 2), "累计折旧贷方"))
                    Dim 本年 As Integer = 行("摘要", "本年累计", 2)
                    ' The second 本年累计 covers April and May: 500+320 = 820, B's 200 included.
                    Assert.Equal(820.0, 数(本年, "累计折旧贷方"))
                    Assert.Equal(820.0, 数(本年, "累计折旧余额"))
                End Sub)
    End Sub

    <Fact>
    Public Sub 折旧明细表_各类别小计()
        界面.运行(Sub()
                    准备()
                    报表(Of Frm固定资产_变动情况表)("固定资产折旧明细表", Sub(f)
                                                                End Sub)
                    ' B is cleared and does not appear in this report.
                    Assert.Equal(-1, 行("资产编码", "B"))
                    ' Subtotals come per category: 办公设备 first (A's 120), then 运输设备 (C's 200).
                    Assert.Equal(120.0, 数(行("资产编码", "小  计", 1), "累计折旧贷方"))
                    Assert.Equal(200.0, 数(行("资产编码", "小  计", 2), "累计折旧贷方"))
                    ' C has been depreciated twice at 200, so its closing balance is 400.
                    Assert.Equal(400.0, 数(行("资产编码", "C"), "累计折旧期末余额"))
                End Sub)
    End Sub

    <Fact>
    Public Sub 折旧汇总表_本期折旧额()
        界面.运行(Sub()
                    准备()
                    报表(Of Frm固定资产_变动情况表)("固定资产折旧汇总表", Sub(f)
                                                                End Sub)
                    ' Only A remains among the 办公设备, so the category's May charge is A's 120.
                    Assert.Equal(120.0, 数(行("汇总项目", "办公设备"), "本期折旧额"))
                    Assert.Equal(320.0, 数(行("汇总项目", "合  计"), "本期折旧额"))
                    Assert.Equal(620.0, 数(行("汇总项目", "合  计"), "期末累计折旧"))
                End Sub)
    End Sub

    <Fact>
    Public Sub 数量统计表_现有资产数量()
        界面.运行(Sub()
                    准备()
                    报表(Of Frm固定资产_变动情况表)("固定资产数量统计表", Sub(f) Assert.Equal("固定资产数量统计表", f.Text))
                    ' A and C are each quantity 1; B is gone.
                    Assert.Equal(2.0, 数(行("汇总项目", "合  计"), "数量"))
                    Assert.Equal(31180.0, 数(行("汇总项目", "合  计"), "原值"))
                End Sub)
    End Sub

    <Fact>
    Public Sub 变动历史记录表_在资产间移动()
        界面.运行(Sub()
                    准备()
                    后续卡片("C", "变动", "盘盈", 25000, 200, 1)
                    报表(Of Frm固定资产_明细账)("变动历史记录表", Sub(f)
                                                          End Sub)
                    ' The report shows one asset's cards at a time and is paged with 最前, 上一 and
                    ' 下一.
                    Dim 账表 = 窗体.Frm固定资产账表
                    ' A's '新增' and '变动' cards fill the grid.
                    Assert.Equal(3, 表格.Rows.Count)
                    Assert.Equal("A", 表格(1, "资产编码"))
                    ' 上一 is disabled because A is the first asset in the sequence.
                    Assert.False(账表.上一.Enabled)
                    账表.下一.PerformClick()
                    Assert.Equal("C", 表格(1, "资产编码"))
                    ' Row 2 is C's added '变动' card, with 25000.
                    Assert.Equal(25000.0, 数(2, "原值"))
                    ' 下一 is disabled on C, so only A and C make up the sequence and B is not
                    ' listed.
                    Assert.False(账表.下一.Enabled)
                    账表.最前.PerformClick()
                    Assert.Equal("A", 表格(1, "资产编码"))
                End Sub)
    End Sub

    ''' <summary>
    ''' D costs 1000 over 2 periods with 1 already used. Moving its card to 2024.04 lets the next
    ''' 结账/计提折旧 pass charge it.
    ''' </summary>
    <Fact>
    Public Sub 到期提示表_用满的资产列一次()
        界面.运行(Sub()
                    准备()
                    卡片("D", "办公设备", 1000, 2, 1)
                    查("UPDATE 固定资产 SET 会计期间=2024.04 WHERE 资产编码='D'")
                    结账()
                    计提折旧()
                    ' With one of its two periods left and nothing yet accumulated, D takes its
                    ' whole 1000 in one charge.
                    Assert.Equal(1000.0, CDbl(查("SELECT 本期折旧额 FROM 固定资产折旧 WHERE 资产编码='D'")))
                    报表(Of Frm固定资产_增减表)("固定资产到期提示表", Sub(f)
                                                              End Sub)
                    ' D appears exactly once: in row 1, with no second match.
                    Assert.Equal(1, 行("资产编码", "D"))
                    Assert.Equal(-1, 行("资产编码", "D", 2))
                End Sub)
    End Sub

    <Fact>
    Public Sub 处理情况表_清理的资产()
        界面.运行(Sub()
                    准备()
                    报表(Of Frm固定资产_折旧费用分配表)("固定资产处理情况表", Sub(f) f.起始期间.Value = New Date(2024, 4, 1))
                    ' The clearance report lists B through the April period chosen in the dialog.
                    Dim B As Integer = 行("资产编码", "B")
                    Assert.Equal(12000.0, 数(B, "原值"))
                    ' B's only depreciation was April's 200.
                    Assert.Equal(200.0, 数(B, "累计折旧"))
                    ' The fee of 50 comes from the 固定资产清理 row written in 准备.
                    Assert.Equal(50.0, 数(行("汇总项目", "合  计"), "清理费用"))
                End Sub)
    End Sub

    <Fact>
    Public Sub 构成分析表_所占比例()
        界面.运行(Sub()
                    准备()
                    报表(Of Frm固定资产_变动情况表)("固定资产构成分析表", Sub(f)
                                                                End Sub)
                    ' A's share: 7180/31180 ≈ 0.2303, which rounds to 0.23.
                    Assert.Equal(0.23, 数(行("资产编码", "A"), "占总固定资产%"))
                    Assert.Equal(31180.0, 数(行("汇总项目", "合  计"), "期末原值"))
                End Sub)
    End Sub

    <Fact>
    Public Sub 附属设备明细表_合计()
        界面.运行(Sub()
                    准备()
                    查("INSERT INTO 附属设备(资产编码,设备编码,设备名称,计量单位,数量,金额,存放地点) VALUES ('A','01','显示器','台',2,1500,'仓库')")
                    查("INSERT INTO 附属设备(资产编码,设备编码,设备名称,计量单位,数量,金额,存放地点) VALUES ('C','01','备胎','个',1,800,'仓库')")
                    链接("附属设备明细表")
                    ' 1500 (A's monitor) + 800 (C's spare tyre) = 2300.
                    Assert.Equal(2300.0, 数(行("资产编码", "合  计"), "金额"))
                    ' The asset name is taken from the card, and 卡片 named it "A名".
                    Assert.Equal("A名", 表格(1, "资产名称"))
                End Sub)
    End Sub

    '已打开的账表窗口再点另一张报表，就生成那一张
    <Fact>
    Public Sub 另一张报表在同一窗口生成()
        界面.运行(Sub()
                    准备()
                    报表(Of Frm公共_过滤)("卡片查询", Sub(f)
                                                  End Sub)
                    报表(Of Frm固定资产_变动情况表)("固定资产数量统计表", Sub(f)
                                                                End Sub)
                    ' The open 账表 window is reused: its title changes to the new report, the 卡片
                    ' control is hidden again and the grid is rebuilt.
                    Assert.Equal("固定资产数量统计表", 窗体.Frm固定资产账表.Text)
                    Assert.False(窗体.Frm固定资产账表.卡片.Visible)
                    Assert.Equal(2.0, 数(行("汇总项目", "合  计"), "数量"))
                End Sub)
    End Sub
End Class
