''' <summary>
''' Keeps the list of personnel fields in 人事项目 (name, type, sort order) in step with the matching
''' columns of the 人事档案 table. AddFlex reloads the grid from 人事项目 in 排序 order, and the add, rename
''' and delete handlers call it afterwards to reselect the affected row. Each of those handlers
''' changes the 人事档案 schema first and then updates 人事项目. The up and down buttons only reorder grid
''' rows; the new order reaches 人事项目 only when BtnOK writes each row's position. SelChange enables
''' the buttons by selected position and blocks modifying or deleting 部门 and 不参与工资核算.
''' </summary>
Public Class Frm工资管理_人事项目

    ''' <summary>
    ''' Shared by every handler; each database step builds a new command here on FrmLogin.SystemCon.
    ''' </summary>
    Private Cmd As OleDb.OleDbCommand
    Private Myreader As OleDb.OleDbDataReader

    ''' <summary>
    ''' Column names cannot be passed as parameters, so every name concatenated into SQL goes
    ''' through here. A name containing a square bracket, or Nothing, raises ArgumentException,
    ''' which the calling handler's Catch shows as a message.
    ''' </summary>
    Private Shared Function QuoteName(ByVal name As String) As String
        If name Is Nothing OrElse name.IndexOfAny(New Char() {"["c, "]"c}) >= 0 Then
            Throw New ArgumentException("列名不能包含方括号。")
        End If
        Return "[" & name & "]"
    End Function

    Private Sub AddFlex(ByVal s As String)
        Try
            ' Drops every data row and keeps only the header row 0, so the reload below never
            ' duplicates entries.
            C1FlexGrid1.Rows.Count = 1
            Cmd = New OleDb.OleDbCommand("SELECT 列名,数据类型 FROM 人事项目 ORDER BY 排序 ASC", FrmLogin.SystemCon)
            Myreader = Cmd.ExecuteReader
            While Myreader.Read
                C1FlexGrid1.Rows.Count += 1
                C1FlexGrid1(C1FlexGrid1.Rows.Count - 1, 0) = Myreader.Item("列名")
                C1FlexGrid1(C1FlexGrid1.Rows.Count - 1, 1) = Myreader.Item("数据类型")
                ' These two fixed fields are greyed here, and SelChange also disables modifying
                ' and deleting them.
                If Myreader.Item("列名") = "部门" Or Myreader.Item("列名") = "不参与工资核算" Then C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1).StyleNew.ForeColor = Color.DarkGray
            End While
            Myreader.Close()
            ' Reselects the row whose column 0 equals s, so after an add or a rename the user
            ' stays on that field.
            C1FlexGrid1.Row = C1FlexGrid1.FindRow(s, 1, 0, True, True, True)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Frm工资项目_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AddFlex("")
    End Sub

    Private Sub BtnUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnUp.Click
        Try
            ' Only the grid changes here; the new order is saved when BtnOK runs. SelChange
            ' disables this button on row 1, so the header row is not a target.
            C1FlexGrid1.Rows(C1FlexGrid1.RowSel).Move(C1FlexGrid1.RowSel - 1)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub BtnDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDown.Click
        Try
            C1FlexGrid1.Rows(C1FlexGrid1.RowSel).Move(C1FlexGrid1.RowSel + 1)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub BtnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAddRow.Click
        Try
            Try
                Dim f As New Frm工资管理_人事项目_子项
                f.CmbLx.Text = "文本"
                If f.ShowDialog = Windows.Forms.DialogResult.OK Then
                    If (C1FlexGrid1.FindRow(f.CmbName.Text, 1, 0, True, True, True) = -1) Then
                        ' The Chinese type label becomes an Access column type. For example, 整数
                        ' gives "ALTER TABLE 人事档案 ADD COLUMN [name] INTEGER". Only one Replace
                        ' matches, because the combo holds a single label.
                        Cmd = New OleDb.OleDbCommand("ALTER TABLE 人事档案 ADD COLUMN " & QuoteName(f.CmbName.Text) & " " & f.CmbLx.Text.Replace("实数", "DOUBLE").Replace("整数", "INTEGER").Replace("文本", "TEXT(255)").Replace("日期", "DATE").Replace("是/否", "BIT"), FrmLogin.SystemCon)
                        Cmd.ExecuteNonQuery()
                        ' The new field is appended after the current last one, at MAX(排序)+1.
                        Cmd = New OleDb.OleDbCommand("SELECT MAX(排序) FROM 人事项目", FrmLogin.SystemCon)
                        If Not IsNothing(Cmd.ExecuteScalar) Then
                            Dim order As Object = Cmd.ExecuteScalar + 1
                            Cmd = New OleDb.OleDbCommand("INSERT INTO 人事项目(排序,列名,数据类型) VALUES (?,?,?)", FrmLogin.SystemCon)
                            Cmd.Parameters.AddWithValue("@排序", order)
                            Cmd.Parameters.AddWithValue("@列名", f.CmbName.Text)
                            Cmd.Parameters.AddWithValue("@数据类型", f.CmbLx.Text)
                            Cmd.ExecuteNonQuery()
                        End If
                    Else
                        MsgBox("列" & Chr(34) & f.CmbName.Text & Chr(34) & "已存在！", MsgBoxStyle.Exclamation)
                    End If
                    ' Runs for a duplicate name too, selecting the existing row.
                    AddFlex(f.CmbName.Text)
                End If
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub BtnModify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnModify.Click
        Try
            Dim f As New Frm工资管理_人事项目_子项
            f.CmbName.Text = C1FlexGrid1(C1FlexGrid1.RowSel, 0)
            f.CmbLx.Text = C1FlexGrid1(C1FlexGrid1.RowSel, 1)
            ' A rename keeps the type, because the replacement column below is created with the
            ' same type.
            f.CmbLx.Enabled = False
            If f.ShowDialog = Windows.Forms.DialogResult.OK Then
                Select Case True
                    ' An unchanged name exits without touching the database or reloading the grid.
                    Case (f.CmbName.Text = C1FlexGrid1(C1FlexGrid1.RowSel, 0))
                        Exit Sub
                    Case (C1FlexGrid1.FindRow(f.CmbName.Text, 1, 0, True, True, True) = -1) And f.CmbName.Text <> C1FlexGrid1(C1FlexGrid1.RowSel, 0)
                        ' Access has no column rename here, so the handler adds the new column,
                        ' copies the values, and only then drops the old one, so data is never
                        ' lost midway. The grid still holds the old name at RowSel until AddFlex
                        ' runs.
                        Cmd = New OleDb.OleDbCommand("ALTER TABLE 人事档案 ADD COLUMN " & QuoteName(f.CmbName.Text) & " " & f.CmbLx.Text.Replace("实数", "DOUBLE").Replace("整数", "INTEGER").Replace("文本", "TEXT(255)").Replace("日期", "DATE").Replace("是/否", "BIT"), FrmLogin.SystemCon)
                        Cmd.ExecuteNonQuery()
                        ' With no WHERE clause, every 人事档案 record gets its old value copied.
                        Cmd = New OleDb.OleDbCommand("UPDATE 人事档案 SET " & QuoteName(f.CmbName.Text) & "=" & QuoteName(C1FlexGrid1(C1FlexGrid1.RowSel, 0).ToString), FrmLogin.SystemCon)
                        Cmd.ExecuteNonQuery()
                        Cmd = New OleDb.OleDbCommand("ALTER TABLE 人事档案 DROP " & QuoteName(C1FlexGrid1(C1FlexGrid1.RowSel, 0).ToString), FrmLogin.SystemCon)
                        Cmd.ExecuteNonQuery()
                        ' Only the name and type change, so the field keeps its 排序 position.
                        Cmd = New OleDb.OleDbCommand("UPDATE 人事项目 SET 列名=?,数据类型=? WHERE 列名=?", FrmLogin.SystemCon)
                        Cmd.Parameters.AddWithValue("@新列名", f.CmbName.Text)
                        Cmd.Parameters.AddWithValue("@数据类型", f.CmbLx.Text)
                        Cmd.Parameters.AddWithValue("@列名", C1FlexGrid1(C1FlexGrid1.RowSel, 0).ToString)
                        Cmd.ExecuteNonQuery()
                    Case Else
                        MsgBox("列" & Chr(34) & f.CmbName.Text & Chr(34) & "已存在！", MsgBoxStyle.Exclamation)
                End Select
                AddFlex(f.CmbName.Text)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub BtnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDelRow.Click
        Try
            If MsgBox("确定删除项目" + Chr(34) + C1FlexGrid1(C1FlexGrid1.RowSel, 0) + Chr(34) + "吗？", MsgBoxStyle.Information + MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then
                ' ExecuteScalar returns Nothing when no record has a value in this column, so the
                ' second warning appears only when real data would be lost.
                Cmd = New OleDb.OleDbCommand("SELECT " & QuoteName(C1FlexGrid1(C1FlexGrid1.RowSel, 0).ToString) & " FROM 人事档案 WHERE " & QuoteName(C1FlexGrid1(C1FlexGrid1.RowSel, 0).ToString) & " IS NOT NULL", FrmLogin.SystemCon)
                If Not IsNothing(Cmd.ExecuteScalar) Then
                    If MsgBox("项目" + Chr(34) + C1FlexGrid1(C1FlexGrid1.RowSel, 0) + Chr(34) + "已存在人事数据,确定永久删除此项目和相关联的人事数据吗？", MsgBoxStyle.Exclamation + MsgBoxStyle.OkCancel) = MsgBoxResult.Cancel Then Exit Sub
                End If
                ' Dropping the column deletes all stored values for the field. The 人事项目 row is
                ' removed next so the two tables stay matched.
                Cmd = New OleDb.OleDbCommand("ALTER TABLE 人事档案 DROP " & QuoteName(C1FlexGrid1(C1FlexGrid1.RowSel, 0).ToString), FrmLogin.SystemCon)
                Cmd.ExecuteNonQuery()
                Cmd = New OleDb.OleDbCommand("DELETE * FROM 人事项目 WHERE 列名=?", FrmLogin.SystemCon)
                Cmd.Parameters.AddWithValue("@列名", C1FlexGrid1(C1FlexGrid1.RowSel, 0).ToString)
                Cmd.ExecuteNonQuery()
                AddFlex("")
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        Try
            ' Positions are renumbered as 1..n from the grid's top-to-bottom order. For example,
            ' rows A,B,C moved to C,A,B give C=1, A=2, B=3.
            For i As Int16 = 1 To C1FlexGrid1.Rows.Count - 1
                Cmd = New OleDb.OleDbCommand("UPDATE 人事项目 SET 排序=" & i.ToString & "  WHERE 列名=?", FrmLogin.SystemCon)
                Cmd.Parameters.AddWithValue("@列名", C1FlexGrid1(i, 0).ToString)
                Cmd.ExecuteNonQuery()
            Next
            ' The result is set only after every update succeeds. An exception leaves the form
            ' open with the error shown.
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub C1FlexGrid1_SelChange(ByVal sender As Object, ByVal e As System.EventArgs) Handles C1FlexGrid1.SelChange
        Try
            ' Row 0 is the header, so only RowSel > 0 is a real field. Up is then disabled on the
            ' first data row and Down on the last.
            If C1FlexGrid1.RowSel > 0 Then
                BtnUp.Enabled = True
                BtnDown.Enabled = True
                BtnModify.Enabled = True
                BtnDelRow.Enabled = True
                If C1FlexGrid1.RowSel = 1 Then
                    BtnUp.Enabled = False
                End If
                If C1FlexGrid1.RowSel = C1FlexGrid1.Rows.Count - 1 Then
                    BtnDown.Enabled = False
                End If
                ' The protected fields can still be reordered, but they cannot be renamed or
                ' deleted.
                If C1FlexGrid1.Rows(C1FlexGrid1.RowSel)("列名") = "部门" Or C1FlexGrid1.Rows(C1FlexGrid1.RowSel)("列名") = "不参与工资核算" Then
                    BtnModify.Enabled = False
                    BtnDelRow.Enabled = False
                End If
            Else
                BtnUp.Enabled = False
                BtnDown.Enabled = False
                BtnModify.Enabled = False
                BtnDelRow.Enabled = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
