' Records one clean-up entry for a fixed asset in table 固定资产清理, either by inserting a new row or
' by updating an existing one. The two ModalButton handlers open a picker dialog. They read the
' code from the picked tree node and look that code up, so the control's Text gets the name and
' its Value gets the code. BtnOK_Click checks the required fields and picks insert or update from
' the form title. All handlers share the Cmd and Myreader fields and the open FrmLogin.SystemCon
' connection.
Imports System.Data.OleDb

Public Class Frm固定资产_清理
    Private Cmd As OleDbCommand
    Private Myreader As OleDbDataReader
    ''' <summary>
    ''' Row key used only by the update path; the caller must set it to integer text before 修改 mode,
    ''' since CInt fails otherwise.
    ''' </summary>
    Friend ID As String
    ''' <summary>
    ''' Serves both account pickers; sender is the clicked control and is accessed late-bound, so
    ''' its Text receives the full name and its Value the code.
    ''' </summary>
    Private Sub 科目_ModalButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles 清理费用对应科目.ModalButtonClick, 残值收入对应科目.ModalButtonClick
        Try
            Dim FormSubject As New Frm财务处理_会计科目
            FormSubject.LowItem = True
            If FormSubject.ShowDialog = DialogResult.OK Then
                Cmd = New OleDbCommand("SELECT 科目代码,科目全称 FROM 会计科目 WHERE 科目代码=?", FrmLogin.SystemCon)
                ' The code is the node text before its first space, e.g. "A12 xyz" gives "A12";
                ' with no space IndexOf returns -1, Substring throws, and the Catch reports it.
                Cmd.Parameters.AddWithValue("科目代码", FormSubject.TreeView1.SelectedNode.Text.Substring(0, FormSubject.TreeView1.SelectedNode.Text.IndexOf(" ")))
                Myreader = Cmd.ExecuteReader
                ' If no row matches, the control keeps its old values; if several match, the last
                ' row read wins.
                While Myreader.Read
                    sender.Text = Myreader("科目全称")
                    sender.value = Myreader("科目代码")
                End While
                Myreader.Close()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 树型资料_ModalButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles 变动方式.ModalButtonClick
        Try
            Dim FormTree As New Frm公共_树型资料
            FormTree.Text = sender.name
            If FormTree.ShowDialog = DialogResult.OK Then
                Cmd = New OleDbCommand("SELECT 项目代码,项目名称 FROM 变动方式 WHERE 项目代码=?", FrmLogin.SystemCon)
                Cmd.Parameters.AddWithValue("项目代码", FormTree.TreeView1.SelectedNode.Text.Substring(0, FormTree.TreeView1.SelectedNode.Text.IndexOf(" ")))
                Myreader = Cmd.ExecuteReader
                While Myreader.Read
                    sender.Text = Myreader("项目名称")
                    sender.value = Myreader("项目代码")
                End While
                Myreader.Close()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        Try
            ' Amounts are not checked here; an empty or non-numeric amount makes CDbl throw, and
            ' the dialog stays open with the message.
            If 变动日期.Text = "" Then : MsgBox("变动日期不能为空！", MsgBoxStyle.Exclamation) : Exit Sub : End If
            If 残值收入对应科目.Text = "" Then : MsgBox("残值收入对应科目不能为空！", MsgBoxStyle.Exclamation) : Exit Sub : End If
            If 清理费用对应科目.Text = "" Then : MsgBox("清理费用对应科目不能为空！", MsgBoxStyle.Exclamation) : Exit Sub : End If
            ' A title shorter than two characters throws; any other prefix runs no SQL but still
            ' returns OK.
            Select Case Me.Text.Substring(0, 2)
                Case "新增"
                    Cmd = New OleDbCommand("INSERT INTO 固定资产清理(资产编码,变动日期,变动方式,清理费用,残值收入,清理费用对应科目,残值收入对应科目,摘要) VALUES (?,?,?,?,?,?,?,?)", FrmLogin.SystemCon)
                    ' OleDb binds ? placeholders by position, not by name, so the Add order must
                    ' match the column list.
                    Cmd.Parameters.AddWithValue("资产编码", 资产编码.Text)
                    Cmd.Parameters.AddWithValue("变动日期", CDate(变动日期.Text))
                    Cmd.Parameters.AddWithValue("变动方式", 变动方式.Text)
                    Cmd.Parameters.AddWithValue("清理费用", CDbl(清理费用.Text))
                    Cmd.Parameters.AddWithValue("残值收入", CDbl(残值收入.Text))
                    ' Stores the account code held in Value, not the displayed name.
                    Cmd.Parameters.AddWithValue("清理费用对应科目", 清理费用对应科目.Value.ToString())
                    Cmd.Parameters.AddWithValue("残值收入对应科目", 残值收入对应科目.Value.ToString())
                    Cmd.Parameters.AddWithValue("摘要", 摘要.Text)
                    Cmd.ExecuteNonQuery()
                Case "修改"
                    Cmd = New OleDbCommand("UPDATE 固定资产清理 SET 资产编码=?,变动日期=?,变动方式=?,清理费用=?,残值收入=?,清理费用对应科目=?,残值收入对应科目=?,摘要=? WHERE ID=?", FrmLogin.SystemCon)
                    Cmd.Parameters.AddWithValue("资产编码", 资产编码.Text)
                    ' The round trip through ToShortDateString drops any time part, which the
                    ' insert path keeps.
                    Cmd.Parameters.AddWithValue("变动日期", CDate(CDate(变动日期.Text).ToShortDateString))
                    Cmd.Parameters.AddWithValue("变动方式", 变动方式.Text)
                    Cmd.Parameters.AddWithValue("清理费用", CDbl(清理费用.Text))
                    Cmd.Parameters.AddWithValue("残值收入", CDbl(残值收入.Text))
                    Cmd.Parameters.AddWithValue("清理费用对应科目", 清理费用对应科目.Value.ToString())
                    Cmd.Parameters.AddWithValue("残值收入对应科目", 残值收入对应科目.Value.ToString())
                    Cmd.Parameters.AddWithValue("摘要", 摘要.Text)
                    Cmd.Parameters.AddWithValue("ID", CInt(ID))
                    Cmd.ExecuteNonQuery()
            End Select
            ' Reached only when nothing threw; closes the modal dialog with OK for the caller.
            Me.DialogResult = DialogResult.OK
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Frm固定资产清理_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Day 0 of the next month is the last day of the period's month. For month 12, month 13
        ' rolls into the next January, so the result is December 31.
        Try
            变动日期.Value = DateSerial(CDate(FrmMdi.当前期间.Text).Year, CDate(FrmMdi.当前期间.Text).Month + 1, 0)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
