Imports System.IO
Imports System.Data.OleDb
''' <summary>
''' 新建账套：在 CreatName（另存为对话框选定的 *.AIS）用账套结构脚本建立新账套，写入单位名称、会计制度、
''' 启用期间（四个当前期间同为启用期间）和科目结构，并把它作为当前打开的账套。
''' </summary>
Public Class Frm系统管理_新建账套
    Dim Cmd As OleDbCommand
    ''' <summary>
    ''' The caller sets CreatName before showing the form; Load displays it, and BtnOK deletes and
    ''' rebuilds that file.
    ''' </summary>
    Friend CreatName As String

    Private Sub Frm新建账套_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            账套文件.Text = CreatName
            启用期间.Value = Date.Today
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 单位名称_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles 单位名称.Enter
        Try
            ' sender is typed Object, so .Handle is resolved late, at run time.
            FrmMdi.ChangeControlIme(sender.Handle)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        Try
            If 单位名称.Text = "" Then MsgBox("单位名称不能为空！", MsgBoxStyle.Exclamation) : Exit Sub
            ' 各级长度累加为科目级别.科目长度；会计科目的树按 15 位代码排版
            Dim 级长() As NumericUpDown = {级长1, 级长2, 级长3, 级长4, 级长5, 级长6}
            ' The total is checked before any file is touched, so a rejected setting leaves an
            ' existing file in place. For example, 4,2,2,2,2,2 sums to 14 and passes, while
            ' 4,3,3,3,3,3 sums to 19 and is refused.
            Dim 科目长度 As Integer = 0
            For Each N As NumericUpDown In 级长
                科目长度 += N.Value
            Next
            If 科目长度 > 15 Then MsgBox("科目代码总长度不能超过15位！", MsgBoxStyle.Exclamation) : Exit Sub
            ' Both paths go through GetFullPath and are compared ignoring case, so a relative path
            ' or a path in a different case that points to the open 账套 is still caught.
            If Not FrmLogin.SystemCon Is Nothing AndAlso String.Compare(Path.GetFullPath(CreatName), Path.GetFullPath(FrmLogin.SystemCon.DataSource), True) = 0 Then
                MsgBox("不能覆盖当前打开的账套！", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            ' 另存为对话框已确认覆盖同名文件
            If File.Exists(CreatName) Then File.Delete(CreatName)
            账套.创建账套(CreatName)

            ' 设置写入新账套；对话框关闭后 FrmMain 才改开新账套（模式对话框开着时，原账套的窗口关不掉）
            Dim Con As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;jet oledb:database password='DB_PASSWORD_PLACEHOLDER';Data Source=" & CreatName)
            ' This is a connection of its own to the new file, and SystemCon still points at the
            ' old 账套.
            Con.Open()

            ' Periods are stored as 年/月 text, and the day of the chosen date is dropped.
            Dim 期间 As String = Format(启用期间.Value, "yyyy年MM月")
            ' There is no WHERE clause, so every row of 账套设置 gets these values, and 启用账套 starts as
            ' FALSE.
            Cmd = New OleDbCommand("UPDATE 账套设置 SET 单位名称=?,所属行业=?,启用期间=?,财务处理当前期间=?,固定资产当前期间=?,工资管理当前期间=?,出纳管理当前期间=?,启用账套=FALSE", Con)
            Cmd.Parameters.AddWithValue("@单位名称", 单位名称.Text)
            Cmd.Parameters.AddWithValue("@所属行业", 会计制度.Text)
            Cmd.Parameters.AddWithValue("@启用期间", 期间)
            Cmd.Parameters.AddWithValue("@财务处理当前期间", 期间)
            Cmd.Parameters.AddWithValue("@固定资产当前期间", 期间)
            Cmd.Parameters.AddWithValue("@工资管理当前期间", 期间)
            Cmd.Parameters.AddWithValue("@出纳管理当前期间", 期间)
            Cmd.ExecuteNonQuery()
            科目长度 = 0
            ' Each level stores the running total of the lengths. For example, lengths 4,2,2,0,0,0
            ' write 4,6,8,8,8,8 into levels 1 to 6.
            For i As Integer = 0 To 5
                科目长度 += 级长(i).Value
                Cmd = New OleDbCommand("UPDATE 科目级别 SET 科目长度=? WHERE 科目级别=?", Con)
                Cmd.Parameters.AddWithValue("@科目长度", 科目长度)
                Cmd.Parameters.AddWithValue("@科目级别", i + 1)
                Cmd.ExecuteNonQuery()
            Next
            Con.Close()
            MsgBox("账套""" & CreatName & """建立成功！", MsgBoxStyle.Information)
            ' OK tells the caller that the file was built.
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
