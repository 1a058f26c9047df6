' Loads print-layout settings from the 套打设置 table into grid row 1 and the numeric and check
' controls, then shows derived totals through Cal. On OK it writes every value back with one
' UPDATE. Both commands run on the shared FrmLogin.SystemCon connection, which must already be
' open.
Imports System.Data.OleDb
Public Class Frm财务处理_套打设置
    Dim Cmd As OleDbCommand
    Dim Myreader As OleDbDataReader

    Private Sub Cal()
        Try
            列总宽度.Text = Me.C1FlexGrid1.Rows(1)("摘要") + Me.C1FlexGrid1.Rows(1)("会计科目") + Me.C1FlexGrid1.Rows(1)("借方") + Me.C1FlexGrid1.Rows(1)("贷方") & "mm"
            行总高度.Text = Me.LineHeight.Value * Me.ItemCount.Value & "mm"
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Frm套打设置_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Cmd = New OleDbCommand("SELECT * FROM 套打设置", FrmLogin.SystemCon)
            Myreader = Cmd.ExecuteReader
            ' Each row read overwrites the controls, so with several rows the last one wins; with
            ' no rows the controls keep their designer values.
            While Myreader.Read
                Me.C1FlexGrid1.Rows(1)("摘要") = Myreader("摘要")
                Me.C1FlexGrid1.Rows(1)("会计科目") = Myreader("会计科目")
                Me.C1FlexGrid1.Rows(1)("借方") = Myreader("借方")
                Me.C1FlexGrid1.Rows(1)("贷方") = Myreader("贷方")
                LineHeight.Value = Myreader("行高")
                Me.ItemCount.Value = Myreader("凭证条目")
                Me.PageCount.Value = Myreader("每页张数")
                打印分隔线.Checked = Myreader("打印分隔线")
            End While
            Myreader.Close()
            Cal()
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' Closes the reader when an exception skipped the Close call above.
            If Myreader IsNot Nothing AndAlso Not Myreader.IsClosed Then Myreader.Close()
        End Try
    End Sub

    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        Try
            ' With no WHERE clause, the same values are written to every row of the table.
            Cmd = New OleDbCommand("UPDATE 套打设置 SET " & _
                                   "摘要=?" & _
                                   ",会计科目=?" & _
                                   ",借方=?" & _
                                   ",贷方=?" & _
                                   ",行高=?" & _
                                   ",凭证条目=?" & _
                                   ",每页张数=?" & _
                                   ",打印分隔线=?" _
                                   , FrmLogin.SystemCon)
            ' OleDb binds ? placeholders by position and ignores the names, so these calls must
            ' stay in the SQL's column order.
            Cmd.Parameters.AddWithValue("摘要", Me.C1FlexGrid1.Rows(1)("摘要").ToString)
            Cmd.Parameters.AddWithValue("会计科目", Me.C1FlexGrid1.Rows(1)("会计科目").ToString)
            Cmd.Parameters.AddWithValue("借方", Me.C1FlexGrid1.Rows(1)("借方").ToString)
            Cmd.Parameters.AddWithValue("贷方", Me.C1FlexGrid1.Rows(1)("贷方").ToString)
            Cmd.Parameters.AddWithValue("行高", LineHeight.Value)
            Cmd.Parameters.AddWithValue("凭证条目", Me.ItemCount.Value)
            Cmd.Parameters.AddWithValue("每页张数", Me.PageCount.Value)
            ' CInt turns True into -1 and False into 0.
            Cmd.Parameters.AddWithValue("打印分隔线", CInt(打印分隔线.Checked))
            Cmd.ExecuteNonQuery()
            ' Setting DialogResult closes the form when it is shown modally; after a failure the
            ' form stays open.
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
