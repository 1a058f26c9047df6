Imports System.Data.OleDb
''' <summary>
''' 资料表：编辑一个人事项目的可选值（人事基础资料：选项卡 = ActItem，项目值，排序），供 Frm工资管理_职员信息 的下拉框使用。
''' </summary>
Public Class Frm工资管理_资料表
    Dim Cmd As OleDbCommand
    Dim Myreader As OleDbDataReader
    ''' <summary>
    ''' The 选项卡 value whose entries are edited; the caller sets it before showing the form.
    ''' </summary>
    Friend ActItem As String

    Private Sub Frm资料表_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.Text = "资料表 - " & ActItem
            ' Load also serves as the refresh after every add, modify and delete, rereading the
            ' list in 排序 order.
            ListBox1.Items.Clear()
            Cmd = New OleDbCommand("SELECT 项目值 FROM 人事基础资料 WHERE 选项卡=? ORDER BY 排序", FrmLogin.SystemCon)
            Cmd.Parameters.AddWithValue("@选项卡", ActItem)
            Myreader = Cmd.ExecuteReader
            Do While Myreader.Read
                ListBox1.Items.Add(Myreader("项目值"))
            Loop
            Myreader.Close()
            If ListBox1.Items.Count > 0 Then ListBox1.SelectedIndex = 0
            ' Called directly because an empty list selects nothing and raises no event, yet the
            ' buttons must still be disabled.
            ListBox1_SelectedIndexChanged(sender, e)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub BtnAddRow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAddRow.Click
        Try
            Dim NewData As String = InputBox(ActItem & "：", "新增" & ActItem)
            Select Case True
                ' InputBox returns "" on cancel, so an empty answer does nothing.
                Case NewData = ""
                ' FindStringExact ignores case, so a value that differs only in case counts as
                ' existing.
                Case ListBox1.FindStringExact(NewData) <> -1
                    MsgBox(ActItem & """" & NewData & """已存在！", MsgBoxStyle.Exclamation)
                Case Else
                    Cmd = New OleDbCommand("INSERT INTO 人事基础资料(选项卡,项目值,排序) VALUES (?,?,?)", FrmLogin.SystemCon)
                    Cmd.Parameters.AddWithValue("@选项卡", ActItem)
                    Cmd.Parameters.AddWithValue("@项目值", NewData)
                    ' New entries go last: with three entries, the new one gets 排序 3 and is
                    ' selected after the reload.
                    Cmd.Parameters.AddWithValue("@排序", ListBox1.Items.Count)
                    Cmd.ExecuteNonQuery()
                    Frm资料表_Load(sender, e)
                    ListBox1.SelectedIndex = ListBox1.Items.Count - 1
            End Select
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub BtnModify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnModify.Click
        Try
            If ListBox1.SelectedIndex = -1 Then Exit Sub
            Dim OldData As String = ListBox1.GetItemText(ListBox1.SelectedItem)
            Dim NewData As String = InputBox(ActItem & "：", "修改" & ActItem, OldData)
            Select Case True
                ' Cancelling, clearing the value or leaving it unchanged does nothing.
                Case NewData = "", NewData = OldData
                Case ListBox1.FindStringExact(NewData) <> -1
                    MsgBox(ActItem & """" & NewData & """已存在！", MsgBoxStyle.Exclamation)
                Case Else
                    Dim I As Integer = ListBox1.SelectedIndex
                    ' Rows are found by 选项卡 and old value, so values must stay unique within a
                    ' 选项卡, which the duplicate checks keep. The ? marks bind by position: new
                    ' value, 选项卡, old value.
                    Cmd = New OleDbCommand("UPDATE 人事基础资料 SET 项目值=? WHERE 选项卡=? AND 项目值=?", FrmLogin.SystemCon)
                    Cmd.Parameters.AddWithValue("@项目值", NewData)
                    Cmd.Parameters.AddWithValue("@选项卡", ActItem)
                    Cmd.Parameters.AddWithValue("@原项目值", OldData)
                    Cmd.ExecuteNonQuery()
                    Frm资料表_Load(sender, e)
                    ' The reload resets the selection to the first entry, so the edited index is
                    ' reselected.
                    ListBox1.SelectedIndex = I
            End Select
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub BtnDelRow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDelRow.Click
        Try
            If ListBox1.SelectedIndex = -1 Then Exit Sub
            If MsgBox("确定删除""" & ListBox1.GetItemText(ListBox1.SelectedItem) & """吗？", MsgBoxStyle.OkCancel + MsgBoxStyle.Information) = MsgBoxResult.Ok Then
                Cmd = New OleDbCommand("DELETE * FROM 人事基础资料 WHERE 选项卡=? AND 项目值=?", FrmLogin.SystemCon)
                Cmd.Parameters.AddWithValue("@选项卡", ActItem)
                Cmd.Parameters.AddWithValue("@项目值", ListBox1.GetItemText(ListBox1.SelectedItem))
                Cmd.ExecuteNonQuery()
                ' After the reload, the first remaining entry is selected.
                Frm资料表_Load(sender, e)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    '上移、下移后按列表顺序重写 排序
    Private Sub BtnUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnUp.Click, BtnDown.Click
        Try
            Dim I As Integer = ListBox1.SelectedIndex
            Dim J As Integer = IIf(sender Is BtnUp, I - 1, I + 1)
            Dim Item As Object = ListBox1.SelectedItem
            ListBox1.Items.RemoveAt(I)
            ListBox1.Items.Insert(J, Item)
            ' Selecting J also refreshes the button states through SelectedIndexChanged.
            ListBox1.SelectedIndex = J
            ' Every entry is rewritten with its position as 排序, from 0 to count−1, so the stored
            ' order matches the list even if the old values had gaps.
            For K As Integer = 0 To ListBox1.Items.Count - 1
                Cmd = New OleDbCommand("UPDATE 人事基础资料 SET 排序=? WHERE 选项卡=? AND 项目值=?", FrmLogin.SystemCon)
                Cmd.Parameters.AddWithValue("@排序", K)
                Cmd.Parameters.AddWithValue("@选项卡", ActItem)
                Cmd.Parameters.AddWithValue("@项目值", ListBox1.GetItemText(ListBox1.Items(K)))
                Cmd.ExecuteNonQuery()
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged
        Try
            BtnModify.Enabled = ListBox1.SelectedIndex <> -1
            BtnDelRow.Enabled = ListBox1.SelectedIndex <> -1
            BtnUp.Enabled = ListBox1.SelectedIndex > 0
            BtnDown.Enabled = ListBox1.SelectedIndex <> -1 And ListBox1.SelectedIndex < ListBox1.Items.Count - 1
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
