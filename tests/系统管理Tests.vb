Imports System.IO
Imports System.Reflection

''' <summary>系统设置与初始化两栏的作业：从主界面的链接进入，按用户的做法操作。</summary>
Public Class 系统管理Tests
    Inherits 账套测试

    '点主界面上的链接标签
    Private Function 新文件(ByVal 文件名 As String) As String
        ' A new GUID folder next to the 账套 on each call, so tests reusing a file name such as
        ' 备份.AIB never collide.
        Dim 目录 As String = Path.Combine(Path.GetDirectoryName(账套路径), Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(目录)
        Return Path.Combine(目录, 文件名)
    End Function

    <Fact>
    Public Sub 新建账套_按所选设置建立并打开()
        界面.运行(Sub()
                    ' The file dialog handler is registered before the click, so it answers the
                    ' save dialog that new-账套 creation shows.
                    Dim 新账套 As String = 新文件("新账套.AIS")
                    界面.文件对话框(新账套)
                    界面.当出现(Of Frm系统管理_新建账套)(Sub(f)
                                                      f.单位名称.Text = "新单位"
                                                      f.启用期间.Value = New Date(2024, 3, 1)
                                                      f.级长2.Value = 3
                                                      稍后(f, Sub() f.BtnOK.PerformClick())
                                                  End Sub)
                    点击("初始数据")
                    窗体.FrmMain.MySelItem.Row = 6
                    点击("新建账套")
                    ' After creation, FrmMain is expected to be the only MDI child.
                    Assert.Equal({窗体.FrmMain}, 窗体.FrmMdi.MdiChildren)
                    ' The program's connection now points at the new file, so the following
                    ' queries read the new 账套.
                    Assert.Equal(新账套, 窗体.FrmLogin.SystemCon.DataSource)
                    Assert.Equal("新单位", 查("SELECT 单位名称 FROM 账套设置"))
                    ' The cashier period is expected to start at the 启用期间 chosen above.
                    Assert.Equal("2024年03月", 查("SELECT 出纳管理当前期间 FROM 账套设置"))
                    Assert.Equal(7, CInt(查("SELECT 科目长度 FROM 科目级别 WHERE 科目级别=2")))
                    Assert.Equal("2024年03月", 窗体.FrmMdi.当前期间.Text)
                End Sub)
    End Sub

    '用户管理：新增用户"会计甲"，在授权窗口里 处理
    Private Sub 新增并授权(ByVal 处理 As Action(Of Frm系统管理_用户权限))
        界面.当出现(Of Frm系统管理_用户管理_子项)(Sub(z)
                                            ' Only the name is entered, so the new user has an
                                            ' empty password, which the later 登录 calls use.
                                            z.Txtname.Text = "会计甲"
                                            z.BtnOK.PerformClick()
                                        End Sub)
        界面.当出现(Of Frm系统管理_用户权限)(处理)
        界面.当出现(Of Frm系统管理_用户管理)(Sub(f) 稍后(f, Sub()
                                                           ' Handlers were registered in the order sub-item,
                                                           ' permission and user list, matching the forms that
                                                           ' BtnAdd, Btn授权 and BtnClose open in turn.
                                                           f.BtnAdd.PerformClick()
                                                           f.Btn授权.PerformClick()
                                                           f.BtnClose.PerformClick()
                                                       End Sub))
        点击("用户管理")
    End Sub

    <Fact>
    Public Sub 用户管理_新增用户授权后按权限放行()
        界面.运行(Sub()
                    新增并授权(Sub(q)
                              ' Sets only this node's icon to index 1. The assert in
                              ' 授权_点明细权限后关闭时问是否保存 ties index 1 to a True value in the stored
                              ' column.
                              q.TreeView1.Nodes.Find("账套备份", True)(0).ImageIndex = 1
                              q.BtnOK.PerformClick()
                          End Sub)
                    登录("会计甲", "")
                    ' After logging in as the new user, CheckLimit must give False for the changed
                    ' right and True for 账套恢复, which was left as is.
                    Assert.False(窗体.FrmMain.CheckLimit("账套备份"))
                    Assert.True(窗体.FrmMain.CheckLimit("账套恢复"))
                End Sub)
    End Sub

    '上级下第一个明细未授权、其余都已授权：重开授权窗口时上级显示半勾
    <Fact>
    Public Sub 授权_部分授权的上级显示半勾()
        界面.运行(Sub()
                    Dim 图标 As Integer
                    新增并授权(Sub(q)
                              ' These five detail rights get index 1, and the parent 系统设置 is
                              ' expected to show icon 2 when reopened.
                              For Each 名 In {"账套备份", "账套恢复", "账套整理", "账套设置", "在线升级"}
                                  q.TreeView1.Nodes.Find(名, True)(0).ImageIndex = 1
                              Next
                              q.BtnOK.PerformClick()
                          End Sub)
                    界面.当出现(Of Frm系统管理_用户权限)(Sub(q)
                                                      图标 = q.TreeView1.Nodes.Find("系统设置", True)(0).ImageIndex
                                                      ' Cancel closes the second permission window without
                                                      ' saving, so only the icon read above is checked.
                                                      q.BtnCancel.PerformClick()
                                                  End Sub)
                    界面.当出现(Of Frm系统管理_用户管理)(Sub(f) 稍后(f, Sub()
                                                                       ' The user is selected by hand here. In 新增并授权 the
                                                                       ' selection came from BtnAdd.
                                                                       f.用户列表.SelectedItem = "会计甲"
                                                                       f.Btn授权.PerformClick()
                                                                       f.BtnClose.PerformClick()
                                                                   End Sub))
                    点击("用户管理")
                    Assert.Equal(2, 图标)
                End Sub)
    End Sub

    '点一个明细权限后用关闭框关窗口：问是否保存，答是则存下
    <Fact>
    Public Sub 授权_点明细权限后关闭时问是否保存()
        界面.运行(Sub()
                    Dim 权限 As Integer
                    新增并授权(Sub(q)
                              Dim 节点 = q.TreeView1.Nodes.Find("账套备份", True)(0)
                              ' Simulates a left click at (60, 5) through the protected
                              ' OnNodeMouseClick. The resulting icon is read back instead of
                              ' assumed.
                              GetType(TreeView).GetMethod("OnNodeMouseClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(q.TreeView1, New Object() {New TreeNodeMouseClickEventArgs(节点, MouseButtons.Left, 1, 60, 5)})
                              权限 = 节点.ImageIndex
                              ' Closing by Close rather than BtnOK triggers the save prompt, which
                              ' the timer answers Yes by default.
                              q.Close()
                          End Sub)
                    Assert.Contains("是否保存对""", 界面.消息.FirstOrDefault)
                    ' The stored column must be True exactly when the clicked icon ended at index
                    ' 1.
                    Assert.Equal(权限 = 1, CBool(查("SELECT 账套备份 FROM 系统登录表 WHERE 用户名称=?", "会计甲")))
                End Sub)
    End Sub

    <Fact>
    Public Sub 用户管理_不能删除系统管理员()
        界面.运行(Sub()
                    界面.当出现(Of Frm系统管理_用户管理)(Sub(f) 稍后(f, Sub()
                                                                       ' The administrator is selected and BtnDel must
                                                                       ' refuse. BtnClose then ends the window so 点击
                                                                       ' returns.
                                                                       f.用户列表.SelectedItem = "系统管理员"
                                                                       f.BtnDel.PerformClick()
                                                                       f.BtnClose.PerformClick()
                                                                   End Sub))
                    点击("用户管理")
                    Assert.Equal({"不能删除用户""系统管理员""！"}, 界面.消息)
                    ' The administrator row is still there, exactly once.
                    Assert.Equal(1, CInt(查("SELECT COUNT(*) FROM 系统登录表 WHERE 用户名称=?", "系统管理员")))
                End Sub)
    End Sub

    <Fact>
    Public Sub 修改密码_旧密码不对则拒绝()
        界面.运行(Sub()
                    ' The first pass uses the empty password of a new 账套 and succeeds. The second
                    ' uses a wrong old password after it became abc.
                    For Each 旧密码 As String In {"", "错"}
                        ' Each handler captures its own copy of the old password.
                        Dim 密码 As String = 旧密码
                        界面.当出现(Of Frm系统管理_用户管理_子项)(Sub(z)
                                                            ' In this form Txtname takes the old password.
                                                            z.Txtname.Text = 密码
                                                            z.Txt新密码.Text = "abc"
                                                            z.Txt确认密码.Text = "abc"
                                                            稍后(z, Sub()
                                                                      z.BtnOK.PerformClick()
                                                                      ' A refused change leaves the form open, so Cancel
                                                                      ' closes it and 点击 can return.
                                                                      If z.DialogResult <> DialogResult.OK Then z.BtnCancel.PerformClick()
                                                                  End Sub)
                                                        End Sub)
                        点击("修改密码")
                    Next
                    Assert.Equal({"密码修改成功！", "旧密码错误！"}, 界面.消息)
                    ' Only the first, successful change was stored.
                    Assert.Equal(1, CInt(查("SELECT COUNT(*) FROM 系统登录表 WHERE 用户名称=? AND 密码=?", "系统管理员", "abc")))
                End Sub)
    End Sub

    <Fact>
    Public Sub 账套备份后恢复_取回备份时的数据()
        界面.运行(Sub()
                    Dim 备份 As String = 新文件("备份.AIB")
                    查("INSERT INTO 结算方式(项目名称) VALUES (?)", "支票")
                    查("INSERT INTO 系统登录表(用户名称,密码,账套恢复) VALUES (?,?,?)", "会计甲", "", True)
                    界面.文件对话框(备份)
                    点击("账套备份")
                    查("DELETE FROM 结算方式")
                    '只有恢复权限的用户恢复后仍是本人，登录窗口打开以登录恢复的账套
                    登录("会计甲", "")
                    界面.文件对话框(备份)
                    点击("账套恢复")
                    ' The restored 账套 is opened from the backup's folder.
                    Assert.Equal(Path.GetDirectoryName(备份), Path.GetDirectoryName(窗体.FrmLogin.SystemCon.DataSource))
                    Assert.Equal("支票", 查("SELECT 项目名称 FROM 结算方式"))
                    ' The operator shown after the restore is still the user who ran it.
                    Assert.Equal("会计甲", 窗体.FrmMdi.操作员.Text)
                    Assert.True(窗体.FrmLogin.Visible)
                End Sub)
    End Sub

    <Fact>
    Public Sub 账套整理_保留数据()
        界面.运行(Sub()
                    查("INSERT INTO 结算方式(项目名称) VALUES (?)", "支票")
                    点击("账套整理")
                    ' Contains is used because other messages may also appear.
                    Assert.Contains("账套整理成功！", 界面.消息)
                    Assert.Equal("支票", 查("SELECT 项目名称 FROM 结算方式"))
                End Sub)
    End Sub

    <Fact>
    Public Sub 账套设置_保存()
        界面.运行(Sub()
                    界面.当出现(Of Frm系统管理_账套设置)(Sub(f)
                                                      f.单位名称.Text = "甲公司"
                                                      ' Three decimal places are expected to be stored as
                                                      ' the format "#,##0.000".
                                                      f.单价小数位.Value = 3
                                                      f.BtnOK.PerformClick()
                                                  End Sub)
                    点击("账套设置")
                    Assert.Equal("甲公司", 查("SELECT 单位名称 FROM 账套设置"))
                    Assert.Equal("#,##0.000", 查("SELECT 单价格式 FROM 账套设置"))
                    ' The status bar takes the new unit name at once.
                    Assert.Equal("甲公司", 窗体.FrmMdi.单位名称.Text)
                End Sub)
    End Sub

    <Fact>
    Public Sub 会计科目_新增上级和明细科目()
        界面.运行(Sub()
                    ' Two detail handlers are queued, for 1001 and then 100101, and the two BtnAdd
                    ' clicks below use them in that order.
                    For Each 科目 As String() In {New String() {"1001", "库存现金"}, New String() {"100101", "人民币"}}
                        ' Copied into a local so each handler captures its own pair.
                        Dim 代码 As String() = 科目
                        界面.当出现(Of Frm财务处理_科目明细)(Sub(m)
                                                          m.科目代码.Text = 代码(0)
                                                          m.科目名称.Text = 代码(1)
                                                          稍后(m, Sub() m.BtnOK.PerformClick())
                                                      End Sub)
                    Next
                    界面.当出现(Of Frm财务处理_会计科目)(Sub(f) 稍后(f, Sub()
                                                                       f.BtnAdd.PerformClick()
                                                                       f.BtnAdd.PerformClick()
                                                                       f.BtnOK.PerformClick()
                                                                   End Sub))
                    点击("会计科目")
                    ' The child's full name is the parent and child names joined by " - ", and the
                    ' child is at level 2 under 1001.
                    Assert.Equal("库存现金 - 人民币", 查("SELECT 科目全称 FROM 会计科目 WHERE 科目代码=? AND 上级代码=? AND 科目级别=2", "100101", "1001"))
                End Sub)
    End Sub

    '改一个科目的代码：它下面各级科目的代码和上级代码都跟着改，先改二级科目，再改一级科目
    <Fact>
    Public Sub 会计科目_改代码后各级下级科目跟着改()
        界面.运行(Sub()
                    ' The format is code, parent, level and name. The double space in the first
                    ' entry splits to an empty parent, so "1002  1 银行存款" gives {"1002", "", "1",
                    ' "银行存款"}.
                    For Each 科目 In {"1002  1 银行存款", "100201 1002 2 工行", "10020101 100201 3 活期"}
                        Dim S = 科目.Split(" "c)
                        查("INSERT INTO 会计科目(科目代码,上级代码,科目级别,科目名称,科目全称,类别,借贷方向) VALUES (?,?,?,?,?,'资产','借')", S(0), S(1), CInt(S(2)), S(3), S(3))
                    Next
                    ' The order matches the two modify clicks below: 100201 becomes 100202 first,
                    ' then 1002 becomes 1003.
                    For Each 改 As String() In {New String() {"100201", "100202"}, New String() {"1002", "1003"}}
                        Dim 代码 As String() = 改
                        界面.当出现(Of Frm财务处理_科目明细)(Sub(m) 稍后(m, Sub()
                                                                            m.科目代码.Text = 代码(1)
                                                                            m.BtnOK.PerformClick()
                                                                        End Sub))
                    Next
                    界面.当出现(Of Frm财务处理_会计科目)(Sub(f) 稍后(f, Sub()
                                                                       For Each 原代码 In {"100201", "1002"}
                                                                           ' Tree nodes are found by their key, which is the
                                                                           ' 科目代码.
                                                                           f.TreeView1.SelectedNode = f.TreeView1.Nodes.Find(原代码, True)(0)
                                                                           f.BtnModify.PerformClick()
                                                                       Next
                                                                       f.BtnOK.PerformClick()
                                                                   End Sub))
                    点击("会计科目")
                    Assert.Empty(界面.消息)
                    ' 10020101 becomes 10020201 after the first rename and 10030201 after the
                    ' second, with parent 100302.
                    Assert.Equal("100302", 查("SELECT 上级代码 FROM 会计科目 WHERE 科目代码='10030201'"))
                    Assert.Equal("1003", 查("SELECT 上级代码 FROM 会计科目 WHERE 科目代码='100302'"))
                    ' No code or parent code starting with 1002 may remain.
                    Assert.Equal(0, CInt(查("SELECT COUNT(*) FROM 会计科目 WHERE LEFT(科目代码,4)='1002' OR LEFT(上级代码,4)='1002'")))
                End Sub)
    End Sub

    <Fact>
    Public Sub 初始数据_录入期初余额并保存()
        界面.运行(Sub()
                    查("INSERT INTO 会计科目(科目代码,科目名称,科目全称,类别,借贷方向) VALUES ('1001','库存现金','库存现金','资产','借')")
                    点击("初始数据")
                    ' The initial-data window opens as an MDI child rather than a modal dialog, so
                    ' it is driven directly. Single also checks that exactly one is open.
                    Dim f As Frm初始化_初始数据 = 窗体.FrmMdi.MdiChildren.OfType(Of Frm初始化_初始数据).Single
                    Assert.Equal("初始数据录入", f.Text)
                    ' Row 1 is the only 科目 inserted above, and cells are addressed by column name.
                    f.C1FlexGrid1(1, "期初余额") = 500
                    f.C1FlexGrid1(1, "累计借方") = 20
                    f.BtnSave.PerformClick()
                    f.Close()
                    Assert.Equal(500.0, 查("SELECT 期初余额 FROM 会计科目 WHERE 科目代码='1001'"))
                    Assert.Equal(20.0, 查("SELECT 累计借方 FROM 会计科目 WHERE 科目代码='1001'"))
                End Sub)
    End Sub

    <Fact>
    Public Sub 启用账套_试算不平衡拒绝_平衡则启用()
        界面.运行(Sub()
                    查("INSERT INTO 会计科目(科目代码,科目名称,科目全称,类别,借贷方向,期初余额) VALUES ('1001','库存现金','库存现金','资产','借',100)")
                    查("INSERT INTO 会计科目(科目代码,科目名称,科目全称,类别,借贷方向,期初余额) VALUES ('4001','实收资本','实收资本','权益','贷',80)")
                    界面.当出现(Of Frm初始化_启用账套)(Sub(f) 稍后(f, Sub()
                                                                     ' BtnOK is refused because the opening balances are
                                                                     ' 100 and 80. Cancel then closes the window.
                                                                     f.BtnOK.PerformClick()
                                                                     f.BtnCancel.PerformClick()
                                                                 End Sub))
                    点击("启用账套")
                    Assert.Equal({"试算结果不平衡，不能结束初始化工作！"}, 界面.消息)
                    ' The 账套 stays disabled after the refusal.
                    Assert.Equal(False, 查("SELECT 启用账套 FROM 账套设置"))
                    查("UPDATE 会计科目 SET 期初余额=100 WHERE 科目代码='4001'")
                    界面.当出现(Of Frm初始化_启用账套)(Sub(f) 稍后(f, Sub() f.BtnOK.PerformClick()))
                    界面.文件对话框(新文件("启用前.AIB"))
                    点击("启用账套")
                    Assert.Equal(True, 查("SELECT 启用账套 FROM 账套设置"))
                    ' Once the 账套 is enabled, FrmMain's Panel1 must be enabled.
                    Assert.True(窗体.FrmMain.Panel1.Enabled)
                End Sub)
    End Sub

    <Fact>
    Public Sub 打开账套_状态栏取新账套的期间与单位()
        界面.运行(Sub()
                    ' The copy is taken while 乙 values are set, then the original changes to 甲
                    ' values, so the two files differ.
                    Dim 另一账套 As String = 新文件("乙.AIS")
                    查("UPDATE 账套设置 SET 单位名称=?,启用期间=?", "乙公司", "2025年06月")
                    File.Copy(账套路径, 另一账套)
                    查("UPDATE 账套设置 SET 单位名称=?,启用期间=?", "甲公司", "2026年12月")
                    窗体.FrmMain.打开账套.PerformClick()
                    窗体.FrmLogin.C1DropDownControl1.Value = 另一账套
                    窗体.FrmLogin.确定.PerformClick()
                    Assert.Equal("乙公司", 窗体.FrmMdi.单位名称.Text)
                    ' The status bar must show the opened copy's values, not the 甲 values of the
                    ' 账套 that was open before.
                    Assert.Equal("2025年06月", 窗体.FrmMdi.当前期间.Text)
                End Sub)
    End Sub

    <Fact>
    Public Sub 账套恢复_状态栏取恢复账套的期间与单位()
        界面.运行(Sub()
                    ' The backup holds 乙 values. The 甲 values written afterwards are overwritten
                    ' by the restore.
                    Dim 备份 As String = 新文件("备份.AIB")
                    查("UPDATE 账套设置 SET 单位名称=?,启用期间=?", "乙公司", "2025年06月")
                    界面.文件对话框(备份)
                    点击("账套备份")
                    查("UPDATE 账套设置 SET 单位名称=?,启用期间=?", "甲公司", "2026年12月")
                    界面.文件对话框(备份)
                    点击("账套恢复")
                    Assert.Equal("乙公司", 窗体.FrmMdi.单位名称.Text)
                    Assert.Equal("2025年06月", 窗体.FrmMdi.当前期间.Text)
                End Sub)
    End Sub
End Class
