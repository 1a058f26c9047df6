' Maintains a simple lookup table whose table name is the form's caption (Me.Text), showing its
' 项目名称 values ordered by 排序 and letting the user add, rename, delete and reorder them. Each
' editing handler writes through the shared connection FrmLogin.SystemCon, reloads the whole list
' with Frm基础资料_Load and then reselects the affected entry. The 资产类别 table has extra columns, so
' for it add and modify go through the Frm固定资产_资产类别 dialog; every other table edits only the name
' through an InputBox. With SelModel set, the form also works as a picker that closes with OK on
' double-click.
Imports System.Data.OleDb
Public Class Frm公共_基础资料
    ''' <summary>
    ''' Shared by every handler; each one assigns a new command before executing, so no handler
    ''' relies on what an earlier one left here.
    ''' </summary>
    Dim cmd As OleDbCommand
    Dim Myreader As OleDbDataReader

    Dim HasChange As Boolean
    ''' <summary>
    ''' Set by the caller before showing the form; when True, double-clicking an entry closes the
    ''' form with OK so the caller can read the selected item.
    ''' </summary>
    Friend SelModel As Boolean

    ''' <summary>
    ''' The caption must already hold the table name, because it is concatenated into the SQL. This
    ''' is also the refresh step after each edit, and it resets the selection to the first entry.
    ''' </summary>
    Private Sub Frm基础资料_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ListBox1.Items.Clear()
            cmd = New OleDbCommand("SELECT 项目名称 FROM " & Me.Text & " ORDER BY 排序", FrmLogin.SystemCon)
            Myreader = cmd.ExecuteReader
            Do While Myreader.Read
                ListBox1.Items.Add(Myreader("项目名称"))
            Loop
            Myreader.Close()
            ' Setting SelectedIndex raises SelectedIndexChanged, which is what sets the initial
            ' enabled state of the up and down buttons.
            If ListBox1.Items.Count > 0 Then ListBox1.SelectedIndex = 0
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the selected entry after confirmation. Nothing happens when no entry is selected.
    ''' </summary>
    Private Sub BtnDelRow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDelRow.Click
        Try
            If ListBox1.SelectedIndex <> -1 Then
                If MsgBox("确定删除项目""" & ListBox1.GetItemText(ListBox1.SelectedItem) & """吗？", MsgBoxStyle.OkCancel + MsgBoxStyle.Information) = MsgBoxResult.Ok Then
                    Dim IntI As Short
                    ' The index is saved here because the reload below resets the selection to the
                    ' first entry.
                    IntI = ListBox1.SelectedIndex
                    Select Case Me.Text
                        ' For these two tables, the entry is refused if 记账凭证 has a row whose
                        ' column of the same name holds it. ExecuteScalar returns Nothing when no
                        ' row matches, which lets the delete go ahead.
                        Case "凭证字", "结算方式"
                            cmd = New OleDbCommand("SELECT " & Me.Text & " FROM 记账凭证 WHERE " & Me.Text & "=?", FrmLogin.SystemCon)
                            cmd.Parameters.AddWithValue("?", ListBox1.GetItemText(ListBox1.SelectedItem))
                            If Not IsNothing(cmd.ExecuteScalar) Then
                                MsgBox(Me.Text & """" & ListBox1.GetItemText(ListBox1.SelectedItem) & """已有业务发生,不能删除！", MsgBoxStyle.Information)
                                Exit Sub
                            End If
                    End Select

                    ' Rows are matched by name, which the add and modify checks keep unique within
                    ' the list.
                    cmd = New OleDbCommand("DELETE * FROM " & Me.Text & " WHERE 项目名称=?", FrmLogin.SystemCon)
                    cmd.Parameters.AddWithValue("?", ListBox1.GetItemText(ListBox1.SelectedItem))
                    cmd.ExecuteNonQuery()
                    Frm基础资料_Load(sender, e)
                    ' This selects the entry above the deleted one. When the first entry is
                    ' deleted, the new first entry is selected instead.
                    If ListBox1.Items.Count > 0 Then ListBox1.SelectedIndex = Math.Max(IntI - 1, 0)
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Adds an entry and gives it the next 排序 value. 资产类别 collects all its columns from a dialog;
    ''' other tables ask only for a name.
    ''' </summary>
    Private Sub BtnAddRow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAddRow.Click
        Dim new_data As String
        Try
            Select Case Me.Text
                Case "资产类别"
                    Dim NewForm As New Frm固定资产_资产类别
                    NewForm.Text = "资产类别 - 新增"
                    If NewForm.ShowDialog = Windows.Forms.DialogResult.OK Then
                        Select Case True
                            ' Select Case True runs the first case that is true, so a duplicate
                            ' name is reported and nothing is inserted. FindStringExact ignores
                            ' case, so "Cash" already listed also blocks "cash".
                            Case CBool(ListBox1.FindStringExact(NewForm.项目名称.Value.ToString) <> -1)
                                MsgBox(Me.Text + """" + NewForm.项目名称.Value + """已存在！")
                            Case Else
                                cmd = New OleDbCommand("INSERT INTO " & Me.Text & "(项目名称,计量单位,预计使用期数,固定资产科目,累计折旧科目,折旧方法,卡片编码前缀,卡片编码位数,排序) VALUES (?,?,?,?,?,?,?,?,?)", FrmLogin.SystemCon)
                                cmd.Parameters.AddWithValue("?", NewForm.项目名称.Value.ToString)
                                ' The dialog's controls are cast to C1TextBox so their Value can
                                ' be read, and every column is sent as a string parameter in the
                                ' order of the column list.
                                cmd.Parameters.AddWithValue("?", CType(NewForm.计量单位, C1.Win.C1Input.C1TextBox).Value.ToString)
                                cmd.Parameters.AddWithValue("?", CType(NewForm.预计使用期数, C1.Win.C1Input.C1TextBox).Value.ToString)
                                cmd.Parameters.AddWithValue("?", CType(NewForm.固定资产科目, C1.Win.C1Input.C1TextBox).Value.ToString)
                                cmd.Parameters.AddWithValue("?", CType(NewForm.累计折旧科目, C1.Win.C1Input.C1TextBox).Value.ToString)
                                cmd.Parameters.AddWithValue("?", CType(NewForm.折旧方法, C1.Win.C1Input.C1TextBox).Value.ToString)
                                cmd.Parameters.AddWithValue("?", NewForm.卡片编码前缀.Value.ToString)
                                cmd.Parameters.AddWithValue("?", CType(NewForm.卡片编码位数, C1.Win.C1Input.C1TextBox).Value.ToString)
                                ' 排序 is set one above the largest stored value, which sorts the new
                                ' entry after every existing one. The next line therefore selects the
                                ' last row after the reload.
                                cmd.Parameters.AddWithValue("?", NextSortValue())
                                cmd.ExecuteNonQuery()
                                Frm基础资料_Load(sender, e)
                                ListBox1.SelectedIndex = ListBox1.Items.Count - 1
                        End Select
                    End If
                Case Else
                    ' InputBox returns an empty string on Cancel, so Cancel and blank input both
                    ' fall through the cases below without inserting.
                    new_data = InputBox(Me.Text & "：", "新增" & Me.Text)
                    Select Case True
                        ' The duplicate check comes before the empty check, so an existing name is
                        ' reported even though it is non-empty.
                        Case CBool(ListBox1.FindStringExact(new_data) <> -1)
                            MsgBox(Me.Text & """" + new_data + """已存在！")
                        Case CBool(new_data <> "")
                            cmd = New OleDbCommand("INSERT INTO " & Me.Text & "(项目名称,排序) VALUES (?,?)", FrmLogin.SystemCon)
                            cmd.Parameters.AddWithValue("?", new_data)
                            cmd.Parameters.AddWithValue("?", NextSortValue())
                            cmd.ExecuteNonQuery()
                            Frm基础资料_Load(sender, e)
                            ListBox1.SelectedIndex = ListBox1.Items.Count - 1
                    End Select
            End Select
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Moves the selected entry one place up, then renumbers the whole table. The button is
    ''' disabled at index 0, so the insert position is never negative. Example with entry 2
    ''' selected: a copy goes to index 1, the original shifts to 3 and is removed, and index 1 is
    ''' selected.
    ''' </summary>
    Private Sub btnup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnUp.Click
        Try
            ' intI is saved before Insert and RemoveAt, because the selection moves while the list
            ' is being changed (on Windows it follows the original; Mono's ListBox keeps the index).
            Dim intI, intk As Short
            intI = ListBox1.SelectedIndex
            ListBox1.Items.Insert(ListBox1.SelectedIndex - 1, ListBox1.SelectedItem)
            ListBox1.Items.RemoveAt(intI + 1)
            ListBox1.SelectedIndex = intI - 1
            ' Every row's 排序 is rewritten to its list position 0..n-1, one UPDATE per row, so the
            ' stored order matches the list exactly.
            For intk = 0 To ListBox1.Items.Count - 1
                cmd = New OleDbCommand("UPDATE " & Me.Text & " SET 排序=" & intk.ToString & " WHERE 项目名称=?", FrmLogin.SystemCon)
                cmd.Parameters.AddWithValue("?", ListBox1.GetItemText(ListBox1.Items.Item(intk)))
                cmd.ExecuteNonQuery()
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Moves the selected entry one place down and renumbers like btnup_Click. The insert point is
    ''' +2 because the original still occupies its slot. Example with entry 1 of four: the copy goes
    ''' to index 3, and after the selected entry is removed the copy sits at index 2.
    ''' </summary>
    Private Sub btndown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDown.Click
        Try
            Dim intI, intk As Short
            intI = ListBox1.SelectedIndex
            ListBox1.Items.Insert(ListBox1.SelectedIndex + 2, ListBox1.SelectedItem)
            ListBox1.Items.RemoveAt(ListBox1.SelectedIndex)
            ListBox1.SelectedIndex = intI + 1
            ' Same full renumbering as in btnup_Click, so 排序 values stay a gapless 0..n-1 sequence
            ' after any move.
            For intk = 0 To ListBox1.Items.Count - 1
                cmd = New OleDbCommand("UPDATE " & Me.Text & " SET 排序=" & intk.ToString & " WHERE 项目名称=?", FrmLogin.SystemCon)
                cmd.Parameters.AddWithValue("?", ListBox1.GetItemText(ListBox1.Items.Item(intk)))
                cmd.ExecuteNonQuery()
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ListBox1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBox1.DoubleClick
        Try
            If SelModel Then Me.DialogResult = Windows.Forms.DialogResult.OK
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Up is disabled on the first entry and Down on the last. With zero or one entries both are
    ''' disabled, so the move handlers only run when a neighbour exists.
    ''' </summary>
    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged
        Try
            If ListBox1.Items.Count > 1 Then
                With ListBox1
                    BtnUp.Enabled = True
                    BtnDown.Enabled = True
                    If .SelectedIndex = 0 Then BtnUp.Enabled = False
                    If .SelectedIndex = .Items.Count - 1 Then BtnDown.Enabled = False
                End With
            Else
                BtnUp.Enabled = False
                BtnDown.Enabled = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Returns one more than the largest 排序 in the table, as a string for use as a parameter. MAX
    ''' over an empty table yields DBNull, which gives "1". A current maximum of 7 gives "8".
    ''' </summary>
    Private Function NextSortValue() As String
        Dim sortCmd As New OleDbCommand("SELECT MAX(排序) FROM " & Me.Text, FrmLogin.SystemCon)
        Dim maxSort As Object = sortCmd.ExecuteScalar
        If IsNothing(maxSort) OrElse IsDBNull(maxSort) Then Return "1"
        Return (CLng(maxSort) + 1).ToString
    End Function

    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        Try
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Renames the selected entry in place, matching the row by its old name. 排序 is not changed, so
    ''' the entry keeps its position after the reload.
    ''' </summary>
    Private Sub BtnModify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnModify.Click
        Try
            Dim BeforeChange As String
            Dim AfterChange As String
            Select Case Me.Text
                Case "资产类别"
                    BeforeChange = ListBox1.GetItemText(ListBox1.SelectedItem)
                    Dim NewFrm固定资产_资产类别 As New Frm固定资产_资产类别
                    cmd = New OleDbCommand("SELECT ID FROM 资产类别 WHERE 项目名称=?", FrmLogin.SystemCon)
                    cmd.Parameters.AddWithValue("?", BeforeChange)
                    ' The record's ID is looked up by name and handed to the dialog before it is
                    ' shown.
                    NewFrm固定资产_资产类别.ID = cmd.ExecuteScalar
                    NewFrm固定资产_资产类别.Text = "资产类别 - 修改"
                    If NewFrm固定资产_资产类别.ShowDialog() = Windows.Forms.DialogResult.OK Then
                        Select Case True
                            ' A matching name counts as a duplicate only when it differs from the
                            ' original name, so saving with the name unchanged goes ahead to the
                            ' update.
                            Case CBool(ListBox1.FindStringExact(NewFrm固定资产_资产类别.项目名称.Value.ToString) <> -1) And CBool(NewFrm固定资产_资产类别.项目名称.Value.ToString <> BeforeChange)
                                MsgBox(Me.Text + """" + NewFrm固定资产_资产类别.项目名称.Value + """已存在！")
                            Case Else
                                ' The final parameter is the old name, because 项目名称 itself may be
                                ' changed by this statement.
                                cmd = New OleDbCommand("UPDATE " & Me.Text & " SET 项目名称=?,计量单位=?,预计使用期数=?,固定资产科目=?,累计折旧科目=?,折旧方法=?,卡片编码前缀=?,卡片编码位数=? WHERE 项目名称=?", FrmLogin.SystemCon)
                                cmd.Parameters.AddWithValue("?", NewFrm固定资产_资产类别.项目名称.Text)
                                cmd.Parameters.AddWithValue("?", CType(NewFrm固定资产_资产类别.计量单位, C1.Win.C1Input.C1TextBox).Text)
                                cmd.Parameters.AddWithValue("?", CType(NewFrm固定资产_资产类别.预计使用期数, C1.Win.C1Input.C1TextBox).Value.ToString)
                                cmd.Parameters.AddWithValue("?", CType(NewFrm固定资产_资产类别.固定资产科目, C1.Win.C1Input.C1TextBox).Value.ToString)
                                cmd.Parameters.AddWithValue("?", CType(NewFrm固定资产_资产类别.累计折旧科目, C1.Win.C1Input.C1TextBox).Value.ToString)
                                cmd.Parameters.AddWithValue("?", CType(NewFrm固定资产_资产类别.折旧方法, C1.Win.C1Input.C1TextBox).Text)
                                cmd.Parameters.AddWithValue("?", NewFrm固定资产_资产类别.卡片编码前缀.Value.ToString)
                                cmd.Parameters.AddWithValue("?", CType(NewFrm固定资产_资产类别.卡片编码位数, C1.Win.C1Input.C1TextBox).Value.ToString)
                                cmd.Parameters.AddWithValue("?", BeforeChange)
                                cmd.ExecuteNonQuery()
                                Frm基础资料_Load(sender, e)
                                ' The entry is reselected by its new name, because the reload
                                ' resets the selection to the first entry.
                                ListBox1.SelectedIndex = ListBox1.FindStringExact(NewFrm固定资产_资产类别.项目名称.Text)
                        End Select
                    End If
                Case Else
                    BeforeChange = ListBox1.GetItemText(ListBox1.SelectedItem)
                    ' The prompt is prefilled with the current name. Cancel returns an empty
                    ' string, and neither an empty nor an unchanged name reaches the update case.
                    AfterChange = InputBox(Me.Text & "：", "修改" & Me.Text, ListBox1.GetItemText(ListBox1.SelectedItem))
                    Select Case True
                        Case CBool(ListBox1.FindStringExact(AfterChange) <> -1) And CBool(AfterChange <> BeforeChange)
                            MsgBox(Me.Text & """" + AfterChange + """已存在！")
                        Case CBool(AfterChange <> "") And CBool(AfterChange <> BeforeChange)
                            cmd = New OleDbCommand("UPDATE " & Me.Text & " SET 项目名称=? WHERE 项目名称=?", FrmLogin.SystemCon)
                            cmd.Parameters.AddWithValue("?", AfterChange)
                            cmd.Parameters.AddWithValue("?", BeforeChange)
                            cmd.ExecuteNonQuery()
                            Frm基础资料_Load(sender, e)
                            ListBox1.SelectedIndex = ListBox1.FindStringExact(AfterChange)
                    End Select
            End Select
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
