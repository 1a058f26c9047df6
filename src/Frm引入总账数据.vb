' Lets the user pick the starting account from the account-tree dialog and accepts only a leaf
' account. The code is read from the first 15 characters of the selected node, trailing spaces
' removed. The clicked control then receives "code  full name".
Imports System.Data.OleDb

Public Class Frm引入总账数据
    Dim Cmd As OleDbCommand
    Dim Myreader As OleDbDataReader

    Private Sub 起始科目_ModalButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles 起始科目.ModalButtonClick
        Try
            Using Sjkm As New Frm财务处理_会计科目
                If Sjkm.ShowDialog = Windows.Forms.DialogResult.OK Then
                    Cmd = New OleDbCommand("SELECT COUNT(科目代码) AS 合计 FROM 会计科目 WHERE 科目代码 LIKE ?", FrmLogin.SystemCon)
                    ' The trailing % counts the code itself plus every code that extends it, so a
                    ' count above one means child accounts exist.
                    Cmd.Parameters.AddWithValue("@科目代码", Sjkm.TreeView1.SelectedNode.Text.Substring(0, 15).TrimEnd(" ") & "%")
                    Dim MyValue As Object = Cmd.ExecuteScalar
                    If MyValue = 1 Then
                        Cmd = New OleDbCommand("SELECT (科目代码+'  '+科目全称) AS 会计科目 FROM 会计科目 WHERE 科目代码=?", FrmLogin.SystemCon)
                        Cmd.Parameters.AddWithValue("@科目代码", Sjkm.TreeView1.SelectedNode.Text.Substring(0, 15).TrimEnd(" "))
                        sender.text = Cmd.ExecuteScalar
                    ElseIf MyValue > 1 Then
                        MsgBox("科目不是明细科目！", MsgBoxStyle.Exclamation)
                    Else
                        MsgBox("科目不存在！", MsgBoxStyle.Exclamation)
                    End If
                End If
            End Using
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
