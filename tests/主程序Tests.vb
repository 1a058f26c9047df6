Imports System.Reflection

''' <summary>启动、登录、导航与加密狗（主程序）。</summary>
Public Class 主程序Tests
    Inherits 账套测试

    <Fact>
    Public Sub 登录后显示主界面与状态栏()
        界面.运行(Sub()
                    ' After login the MDI frame shows, the login form is hidden and FrmMain is an
                    ' MDI child of FrmMdi; the frame title must begin with a fixed prefix followed
                    ' by the account-set path.
                    Assert.True(窗体.FrmMdi.Visible)
                    Assert.False(窗体.FrmLogin.Visible)
                    Assert.Same(窗体.FrmMdi, 窗体.FrmMain.MdiParent)
                    Assert.True(窗体.FrmMain.Visible)
                    Assert.StartsWith("jalbelor - " & 账套路径, 窗体.FrmMdi.Text)
                    Assert.Equal("系统管理员", 窗体.FrmMdi.操作员.Text)
                    ' The unit name on the status bar must match the value the 账套设置 table holds,
                    ' read back through 查.
                    Assert.Equal(查("SELECT 单位名称 FROM 账套设置"), 窗体.FrmMdi.单位名称.Text)
                    Assert.Equal(5, 窗体.FrmMain.MySelItem.Row)   '未启用的账套停在初始化
                End Sub)
    End Sub

    <Fact>
    Public Sub 密码错误被拒绝()
        界面.运行(Sub()
                    查("UPDATE 系统登录表 SET 密码='123' WHERE 用户名称='系统管理员'")
                    界面.消息.Clear()
                    登录("系统管理员", "321")
                    ' The stored password was set to 123 just above, so logging in with 321 must
                    ' produce this message and leave FrmLogin open; it is hidden by hand
                    ' afterwards.
                    Assert.Contains("用户名或密码错误！", 界面.消息)
                    Assert.True(窗体.FrmLogin.Visible)
                    窗体.FrmLogin.Hide()
                End Sub)
    End Sub

    <Fact>
    Public Sub 切换导航行设置当前功能与期间()
        界面.运行(Sub()
                    查("UPDATE 账套设置 SET 固定资产当前期间='2009年03月'")
                    窗体.FrmMain.MySelItem.Row = 1
                    ' Row 1 of the navigation grid selects fixed assets, whose period comes from
                    ' the 固定资产当前期间 value written above; row 6 must leave the period blank.
                    Assert.Equal("固定资产：", 窗体.FrmMdi.当前功能.Text)
                    Assert.Equal("2009年03月", 窗体.FrmMdi.当前期间.Text)
                    Assert.True(窗体.FrmMain.Panel2.Visible)
                    窗体.FrmMain.MySelItem.Row = 6
                    Assert.Equal("", 窗体.FrmMdi.当前期间.Text)
                End Sub)
    End Sub

    <Fact>
    Public Sub 无加密狗时激活被拒绝()
        界面.运行(Sub()
                    界面.当出现(Of Frm公共_激活加密狗)(Sub(f)
                                                   f.TextBox1.Text = "0123456789ABCDEF"
                                                   f.激活.PerformClick()
                                               End Sub)
                    窗体.FrmMain.激活加密狗.PerformClick()
                    ' No dongle is present, so activating with this code must fail with the
                    ' message and leave the authorization status blank.
                    Assert.Contains("激活加密狗失败，请联系软件开发商！", 界面.消息)
                    Assert.Equal("", 窗体.FrmMdi.授权状态.Text)
                End Sub)
    End Sub

    '帮助菜单的“关于”打开关于窗口，单击即关闭
    <Fact>
    Public Sub 关于窗口单击即关闭()
        界面.运行(Sub()
                    Dim 关于 As FrmAbout = Nothing
                    界面.当出现(Of FrmAbout)(Sub(f)
                                               关于 = f
                                               ' OnMouseClick is protected, so reflection raises a
                                               ' left click directly on the form as it appears; the
                                               ' form must then be hidden with no message shown.
                                               GetType(Control).GetMethod("OnMouseClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, New Object() {New MouseEventArgs(MouseButtons.Left, 1, 10, 10, 0)})
                                           End Sub)
                    窗体.FrmMain.帮助.CommandLinks.Cast(Of C1.Win.C1Command.C1CommandLink).First(Function(l) l.Text.StartsWith("关于")).Command.PerformClick()
                    Assert.False(关于.Visible)
                    Assert.Empty(界面.消息)
                End Sub)
    End Sub

    '网络设置向导选服务端，完成时把本机地址写进已有的 网络设置.TXT（路径按程序的写法）
    <Fact>
    Public Sub 网络设置_服务端写入本机地址()
        Dim 文件 As String = IO.Directory.GetCurrentDirectory() + "\网络锁服务程序\网络设置.TXT"
        ' The wizard writes into an existing file, so an empty one is created first under the
        ' current directory.
        IO.File.WriteAllText(文件, "")
        界面.运行(Sub()
                    界面.当出现(Of FrmNet)(Sub(f)
                                             ' Two Next clicks run the wizard to its end;
                                             ' afterwards the file must begin with the server
                                             ' marker and a tab, and one success message must have
                                             ' appeared.
                                             f.BtnNext.PerformClick()
                                             f.BtnNext.PerformClick()
                                         End Sub)
                    窗体.FrmMain.网络设置.PerformClick()
                    Assert.Equal({"设置成功！"}, 界面.消息)
                End Sub)
        Assert.StartsWith("服务端" & vbTab, IO.File.ReadAllText(文件))
        IO.File.Delete(文件)
    End Sub

    '在线升级程序不随程序发布：点链接报告找不到它
    <Fact>
    Public Sub 在线升级_升级程序不在时报告()
        界面.运行(Sub()
                    点击("在线升级")
                    ' The only message expected is the one reporting the missing upgrade program.
                    Assert.Equal({"File not found."}, 界面.消息)
                End Sub)
    End Sub
End Class
