Imports System.IO
Imports System.Data.OleDb

Partial Public Class FrmLogin
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    '当前打开的账套连接
    Public SystemCon As OleDbConnection

    '窗体载入：读出上次使用的账套
    Private Sub FrmLogin_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim IniFile As String = Directory.GetCurrentDirectory & "\Login.ini"
            Dim DBPath As String = ""
            If File.Exists(IniFile) Then DBPath = File.ReadAllText(IniFile).Trim
            ' An empty Login.ini entry, a missing Login.ini or a stale path all fall back to
            ' 账套.AIS in the current directory, and 账套.创建账套 builds that file only when it does not
            ' exist yet.
            If DBPath = "" OrElse Not File.Exists(DBPath) Then
                '首次运行：用账套结构脚本建立一个空白账套
                DBPath = Path.Combine(Directory.GetCurrentDirectory, "账套.AIS")
                If Not File.Exists(DBPath) Then 账套.创建账套(DBPath)
            End If
            ' Addlogin writes the chosen path back to Login.ini and fills the user list, so the
            ' form opens on that ledger with its first user selected.
            Addlogin(DBPath)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    '登记账套：记入 Login.ini（下次登录时选中）；已登录时改开此账套（打开账套、新建账套、账套恢复）：
    '关闭原账套的窗口，重读单位名称，重新载入主界面（期间与各栏状态）
    Public Sub Addlogin(ByVal DBPath As String)
        Try
            C1DropDownControl1.Value = DBPath
            File.WriteAllText(Directory.GetCurrentDirectory & "\Login.ini", DBPath)
            ' While the main window is up, this switches ledgers: MDI children other than FrmMain
            ' close, SystemCon is replaced by a connection to the new file, and FrmMain_Load
            ' reruns so panels and periods follow it. Before login (FrmMdi hidden), only the user
            ' list is refreshed.
            If FrmMdi.Visible Then
                For Each F As Form In FrmMdi.MdiChildren
                    ' FrmMain is kept open and reloaded below rather than closed.
                    If Not F Is FrmMain Then F.Close()
                Next
                If Not SystemCon Is Nothing Then SystemCon.Close()
                SystemCon = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;jet oledb:database password='DB_PASSWORD_PLACEHOLDER';Data Source=" & DBPath)
                SystemCon.Open()
                ' ExecuteScalar reads 单位名称 from the first row. If 账套设置 has no rows it returns
                ' Nothing, ToString throws, and the Catch shows the message.
                FrmMdi.单位名称.Text = New OleDbCommand("SELECT 单位名称 FROM 账套设置", SystemCon).ExecuteScalar.ToString
                FrmMain.FrmMain_Load(Me, EventArgs.Empty)
            End If
            读用户(DBPath)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    '列出账套中的用户
    Private Sub 读用户(ByVal DBPath As String)
        ' A separate short-lived connection reads the names, so users can be listed for a file
        ' that is not the logged-in ledger while SystemCon stays untouched.
        Dim Con As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;jet oledb:database password='DB_PASSWORD_PLACEHOLDER';Data Source=" & DBPath)
        Con.Open()
        Dim Myreader As OleDbDataReader = New OleDbCommand("SELECT 用户名称 FROM 系统登录表", Con).ExecuteReader
        用户名称.Items.Clear()
        While Myreader.Read
            用户名称.Items.Add(Myreader("用户名称"))
        End While
        Myreader.Close()
        Con.Close()
        ' With no users in the table, nothing is selected.
        If 用户名称.Items.Count > 0 Then 用户名称.SelectedIndex = 0
    End Sub

    Private Sub C1DropDownControl1_ModalButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles C1DropDownControl1.ModalButtonClick
        Try
            Dim OpenDlg As New OpenFileDialog
            OpenDlg.Title = "打开账套"
            OpenDlg.Filter = "账套文件(*.AIS)|*.AIS"
            OpenDlg.RestoreDirectory = True
            If OpenDlg.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' Browsing only shows the file and lists its users; Login.ini and SystemCon change
                ' only after 确定 succeeds.
                C1DropDownControl1.Value = OpenDlg.FileName
                读用户(OpenDlg.FileName)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    '登录
    Private Sub 确定_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 确定.Click
        Dim Con As OleDbConnection
        Dim Cmd As OleDbCommand
        Try
            Dim DBPath As String = C1DropDownControl1.Text.Trim
            If DBPath = "" Then
                MsgBox("请选择要打开的账套！", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            If Not File.Exists(DBPath) Then
                MsgBox("账套文件""" & DBPath & """不存在！", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            Con = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;jet oledb:database password='DB_PASSWORD_PLACEHOLDER';Data Source=" & DBPath)
            Con.Open()
            ' Jet binds ? placeholders by position, so the parameters must be added in this order;
            ' their names only label them. COUNT(*) is 0 unless a row matches both the name and
            ' the password exactly.
            Cmd = New OleDbCommand("SELECT COUNT(*) FROM 系统登录表 WHERE 用户名称=? AND 密码=?", Con)
            Cmd.Parameters.AddWithValue("用户名称", 用户名称.Text)
            Cmd.Parameters.AddWithValue("密码", TextBox1.Text)
            If Cmd.ExecuteScalar = 0 Then
                Con.Close()
                MsgBox("用户名或密码错误！", MsgBoxStyle.Exclamation)
                TextBox1.Focus()
                Exit Sub
            End If
            ' The verified connection itself becomes SystemCon, after any earlier ledger
            ' connection is closed.
            If Not SystemCon Is Nothing Then SystemCon.Close()
            SystemCon = Con
            FrmMdi.操作员.Text = 用户名称.Text
            ' If FrmMdi is already visible, Addlogin closes this just-assigned connection, opens a
            ' fresh one to the same path and reloads FrmMain. The query below runs on whichever
            ' SystemCon is current.
            Addlogin(DBPath)
            FrmMdi.Text = "jalbelor - " & DBPath
            Cmd = New OleDbCommand("SELECT 单位名称 FROM 账套设置", SystemCon)
            FrmMdi.单位名称.Text = Cmd.ExecuteScalar.ToString
            Me.Hide()
            '打开另一个账套时，Addlogin 已关闭原账套的窗口、重新载入主界面
            If Not FrmMdi.Visible Then
                FrmMain.MdiParent = FrmMdi
                FrmMdi.Show()
                FrmMain.Show()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 取消_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 取消.Click
        Try
            ' Once logged in, cancel only hides the form so it can be shown again to switch
            ' ledgers; before login it closes.
            If FrmMdi.Visible Then
                Me.Hide()
            Else
                Me.Close()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
