' Each lookup field's modal button opens a picker dialog titled with that field's name and writes
' the user's choice back into the field. Flat pickers copy the selected list text into both text
' and value. The tree picker's code is looked up in 变动方式, through the shared Cmd, Myreader and
' FrmLogin.SystemCon, to show the name and store the code.
Imports C1.Win.C1FlexGrid
Imports C1.C1Excel
Imports C1.Win.C1Ribbon
Imports System.Data.OleDb
Imports C1.Win.C1Command
Imports System.IO.Ports
Partial Public Class Frm固定资产_固定资产卡片
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    Private Sub 基础资料_ModalButtonClick(sender As Object, e As EventArgs) Handles 经济用途.ModalButtonClick, 计量单位.ModalButtonClick, 存放地点.ModalButtonClick, 折旧方法.ModalButtonClick, 使用状态.ModalButtonClick
        Try
            Using Frm公共_基础资料 As New Frm公共_基础资料
                Frm公共_基础资料.Text = Sender.name
                If Frm公共_基础资料.ShowDialog = Windows.Forms.DialogResult.OK Then
                    Sender.Text = Frm公共_基础资料.ListBox1.GetItemText(Frm公共_基础资料.ListBox1.SelectedItem)
                    Sender.value = Frm公共_基础资料.ListBox1.GetItemText(Frm公共_基础资料.ListBox1.SelectedItem)
                End If
            End Using
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 树型资料_ModalButtonClick(sender As Object, e As EventArgs) Handles 变动方式.ModalButtonClick
        Try
            Dim Frm公共_树型资料 As New Frm公共_树型资料
            Frm公共_树型资料.Text = Sender.name
            If Frm公共_树型资料.ShowDialog = Windows.Forms.DialogResult.OK Then
                Cmd = New OleDbCommand("SELECT 项目代码,项目名称 FROM 变动方式 WHERE 项目代码=?", FrmLogin.SystemCon)
                ' The code is the node text before its first space, so "01 购入" gives "01"; a node
                ' without a space makes Substring throw, and the error shows in the message box.
                Cmd.Parameters.AddWithValue("项目代码", Frm公共_树型资料.TreeView1.SelectedNode.Text.Substring(0, Frm公共_树型资料.TreeView1.SelectedNode.Text.IndexOf(" ")))
                Myreader = Cmd.ExecuteReader
                ' If several rows match, the last one read wins; if none match, the field keeps
                ' its old text and value.
                While Myreader.Read
                    Sender.Text = Myreader.Item("项目名称")

                    Sender.value = Myreader.Item("项目代码")

                End While
                Myreader.Close()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
