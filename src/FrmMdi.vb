Imports System.Data.OleDb

Partial Public Class FrmMdi
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    '打开输入法（文本框获得焦点时调用）
    Public Sub ChangeControlIme(ByVal Handle As IntPtr)
        ' Control.FromHandle gives Nothing when no control is tied to the handle, so a handle that
        ' is not a control is ignored instead of throwing.
        Dim C As Control = Control.FromHandle(Handle)
        If Not C Is Nothing Then C.ImeMode = Windows.Forms.ImeMode.On
    End Sub

    '退出时按账套设置提醒备份
    Private Sub FrmMdi_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            Dim Cmd As New OleDbCommand("SELECT 退出提醒备份,备份周期,最后备份日期 FROM 账套设置", FrmLogin.SystemCon)
            Dim Myreader As OleDbDataReader = Cmd.ExecuteReader
            If Myreader.Read Then
                ' The prompt shows when the switch is on and either no backup date is stored or
                ' today has reached that date plus 备份周期 days. For example, a last backup on the
                ' 1st with a cycle of 7 prompts from the 8th on. The reader is closed before
                ' BackUpAcc runs its own commands on the same connection.
                If Myreader("退出提醒备份") = True AndAlso (IsDBNull(Myreader("最后备份日期")) OrElse Date.Today >= CDate(Myreader("最后备份日期")).AddDays(Myreader("备份周期"))) Then
                    Myreader.Close()
                    If MsgBox("已到账套备份周期，是否现在备份账套？", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                        FrmMain.BackUpAcc()
                    End If
                End If
            End If
            ' This catches the paths that skipped the close above: no row was read, or no reminder
            ' was due.
            If Not Myreader.IsClosed Then Myreader.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    '主界面关闭即结束程序
    Private Sub FrmMdi_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        FrmLogin.Close()
    End Sub

End Class
