Imports System.Data.OleDb
''' <summary>
''' 用户名称或密码的录入框。标题决定用途："新增用户"新增一个用户，"修改用户"把 OldName 改名，
''' "修改密码 - 用户"核对旧密码后写入两次输入一致的新密码（此时 Txtname 录入旧密码）。
''' </summary>
Public Class Frm系统管理_用户管理_子项
    Dim Cmd As OleDbCommand
    ''' <summary>
    ''' OldName is Nothing when adding a user, so Load puts an empty name in Txtname.
    ''' </summary>
    Friend OldName As String

    Private Sub Frm用户管理_子项_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' The mode is read from the title at Load time, so the caller must set Text before
            ' ShowDialog.
            If Me.Text.StartsWith("修改密码") Then
                Label新密码.Visible = True
                Txt新密码.Visible = True
                Label确认密码.Visible = True
                Txt确认密码.Visible = True
            Else
                '用户名称模式只用第一行，窗体收短
                Label新密码.Visible = False
                Txt新密码.Visible = False
                Label确认密码.Visible = False
                Txt确认密码.Visible = False
                ' The window shrinks by 60 pixels to hide the two password rows.
                Me.ClientSize = New System.Drawing.Size(Me.ClientSize.Width, Me.ClientSize.Height - 60)
                Txtname.Text = OldName
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        Try
            If Me.Text.StartsWith("修改密码") Then
                ' 用户名取自标题 "修改密码 - " 之后（7 个字符）
                Dim UserName As String = Me.Text.Substring(7, Len(Me.Text) - 7)
                Cmd = New OleDbCommand("SELECT COUNT(*) FROM 系统登录表 WHERE 用户名称=? AND 密码=?", FrmLogin.SystemCon)
                Cmd.Parameters.AddWithValue("@用户名称", UserName)
                ' In this mode Txtname holds the old password, and it is compared as text with the
                ' stored 密码.
                Cmd.Parameters.AddWithValue("@密码", Txtname.Text)
                If Cmd.ExecuteScalar = 0 Then
                    MsgBox("旧密码错误！", MsgBoxStyle.Exclamation)
                    Txtname.Focus()
                    Exit Sub
                End If
                ' Only equality is checked here, so an empty new password is accepted if it is
                ' typed twice.
                If Txt新密码.Text <> Txt确认密码.Text Then
                    MsgBox("两次输入的新密码不一致！", MsgBoxStyle.Exclamation)
                    Txt确认密码.Focus()
                    Exit Sub
                End If
                Cmd = New OleDbCommand("UPDATE 系统登录表 SET 密码=? WHERE 用户名称=?", FrmLogin.SystemCon)
                Cmd.Parameters.AddWithValue("@密码", Txt新密码.Text)
                Cmd.Parameters.AddWithValue("@用户名称", UserName)
                Cmd.ExecuteNonQuery()
                MsgBox("密码修改成功！", MsgBoxStyle.Information)
            Else
                Dim UserName As String = Txtname.Text.Trim
                If UserName = "" Then
                    MsgBox("用户名称不能为空！", MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
                Cmd = New OleDbCommand("SELECT 用户名称 FROM 系统登录表 WHERE 用户名称=?", FrmLogin.SystemCon)
                Cmd.Parameters.AddWithValue("@用户名称", UserName)
                ' ExecuteScalar returns Nothing when no row matches. When renaming to the same
                ' name, the match is the user itself, and UserName <> OldName is False, so it
                ' passes. When adding, OldName is Nothing, so any match is a duplicate.
                If Not IsNothing(Cmd.ExecuteScalar) And UserName <> OldName Then
                    MsgBox("用户""" & UserName & """已存在！", MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
                If Me.Text = "新增用户" Then
                    ' Only the name is inserted, and the other columns of 系统登录表 get the table's
                    ' defaults.
                    Cmd = New OleDbCommand("INSERT INTO 系统登录表(用户名称) VALUES (?)", FrmLogin.SystemCon)
                    Cmd.Parameters.AddWithValue("@用户名称", UserName)
                Else
                    Cmd = New OleDbCommand("UPDATE 系统登录表 SET 用户名称=? WHERE 用户名称=?", FrmLogin.SystemCon)
                    Cmd.Parameters.AddWithValue("@用户名称", UserName)
                    ' The positional order gives the new name first and the old name second,
                    ' matching SET ... WHERE.
                    Cmd.Parameters.AddWithValue("@原用户名称", OldName)
                End If
                Cmd.ExecuteNonQuery()
                ' The trimmed name is written back so the caller can reselect it.
                Txtname.Text = UserName
            End If
            ' OK is reached only after a successful write in either mode; any failure keeps the
            ' dialog open.
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
