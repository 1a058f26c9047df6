''' <summary>启动、登录、导航与加密狗（主程序）。</summary>
Public Class 主程序Tests
    Inherits 账套测试

    <Fact>
    Public Sub 登录后显示主界面与状态栏()
        界面.运行(Sub()
                    Assert.True(窗体.FrmMdi.Visible)
                    Assert.False(窗体.FrmLogin.Visible)
                    Assert.Same(窗体.FrmMdi, 窗体.FrmMain.MdiParent)
                    Assert.True(窗体.FrmMain.Visible)
                    Assert.StartsWith("jalbelor - " & 账套路径, 窗体.FrmMdi.Text)
                    Assert.Equal("系统管理员", 窗体.FrmMdi.操作员.Text)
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
                    Assert.Contains("激活加密狗失败，请联系软件开发商！", 界面.消息)
                    Assert.Equal("", 窗体.FrmMdi.授权状态.Text)
                End Sub)
    End Sub
End Class
