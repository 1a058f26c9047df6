Imports System.Data.OleDb
''' <summary>
''' 列出系统登录表的用户，新增、改名、删除用户（系统管理员和当前用户 ActUser 除外），
''' 并打开授权设置为用户分配权限。
''' </summary>
Public Class Frm系统管理_用户管理
    Dim Cmd As OleDbCommand
    Dim Myreader As OleDbDataReader
    ''' <summary>
    ''' The caller sets ActUser before showing the form; Protect compares against it.
    ''' </summary>
    Friend ActUser As String

    Private Sub Frm用户管理_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            AddList("")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    '重读用户列表，并选中 SelUser
    Private Sub AddList(ByVal SelUser As String)
        Try
            用户列表.Items.Clear()
            Cmd = New OleDbCommand("SELECT 用户名称 FROM 系统登录表 ORDER BY 用户名称", FrmLogin.SystemCon)
            ' Myreader is closed right after the loop, before any other command runs.
            Myreader = Cmd.ExecuteReader
            While Myreader.Read
                用户列表.Items.Add(Myreader("用户名称"))
            End While
            Myreader.Close()
            ' FindStringExact returns -1 for a missing or empty SelUser, and Math.Max turns that
            ' into 0, so the first user is selected.
            If 用户列表.Items.Count > 0 Then 用户列表.SelectedIndex = Math.Max(用户列表.FindStringExact(SelUser), 0)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    '系统管理员和当前用户不能改名或删除
    Private Function Protect(ByVal UserName As String, ByVal Action As String) As Boolean
        ' Or evaluates both comparisons; either match blocks the action and shows a message.
        If UserName = "系统管理员" Or UserName = ActUser Then
            MsgBox("不能" & Action & "用户""" & UserName & """！", MsgBoxStyle.Exclamation)
            Return True
        End If
        Return False
    End Function

    Private Sub BtnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAdd.Click
        Try
            ' The sub form picks add or rename from its title, and OldName stays Nothing here.
            Dim Frm As New Frm系统管理_用户管理_子项
            Frm.Text = "新增用户"
            If Frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' On OK the sub form has written the trimmed saved name back into Txtname, so the
                ' list selects the new user.
                AddList(Frm.Txtname.Text)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub BtnModify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnModify.Click
        Try
            If 用户列表.SelectedIndex < 0 Then Exit Sub
            If Protect(用户列表.Text, "修改") Then Exit Sub
            Dim Frm As New Frm系统管理_用户管理_子项
            Frm.Text = "修改用户"
            ' OldName names the row to rename, and it lets an unchanged name pass the duplicate
            ' check.
            Frm.OldName = 用户列表.Text
            If Frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                AddList(Frm.Txtname.Text)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub BtnDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDel.Click
        Try
            If 用户列表.SelectedIndex < 0 Then Exit Sub
            If Protect(用户列表.Text, "删除") Then Exit Sub
            If MsgBox("确定删除用户""" & 用户列表.Text & """吗？", MsgBoxStyle.OkCancel Or MsgBoxStyle.Information) = MsgBoxResult.Ok Then
                ' The user is deleted by name, because 用户名称 is the only key this form reads.
                Cmd = New OleDbCommand("DELETE * FROM 系统登录表 WHERE 用户名称=?", FrmLogin.SystemCon)
                Cmd.Parameters.AddWithValue("@用户名称", 用户列表.Text)
                Cmd.ExecuteNonQuery()
                AddList("")
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    '授权设置从标题第 7 个字符起读出用户名
    Private Sub Btn授权_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn授权.Click, 用户列表.DoubleClick
        Try
            If 用户列表.SelectedIndex < 0 Then Exit Sub
            Dim Frm As New Frm系统管理_用户权限
            Frm.Text = "授权设置 - " & 用户列表.Text
            ' The result of the dialog is ignored and the list is not reloaded, since granting
            ' rights changes no names.
            Frm.ShowDialog()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
