' Edits the ancillary-equipment rows in table 附属设备 for one asset, keyed by ZCPM. Load reads the
' stored rows into C1FlexGrid1, whose row 0 is the header, and the add, delete, up and down
' buttons change the grid in memory only. BtnOK replaces the stored set: it deletes every row for
' the asset, inserts one row per grid row and returns DialogResult OK. Two column editors open a
' lookup dialog to fill their cells.
Imports System.Data.OleDb
Public Class Frm固定资产_附属设备
    Dim Cmd As OleDbCommand
    Dim Myreader As OleDbDataReader
    ''' <summary>
    ''' Load and BtnOK both filter on this value, so it must be assigned before the form is shown.
    ''' </summary>
    Friend ZCPM As String
    Private Sub BtnAddRow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAddRow.Click
        Try
            Me.C1FlexGrid1.Rows.Count = Me.C1FlexGrid1.Rows.Count + 1
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub BtnDelRow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDelRow.Click
        Try
            ' RowSel > 0 keeps the header row (row 0) from being removed.
            If C1FlexGrid1.RowSel > 0 Then Me.C1FlexGrid1.Rows.Remove(C1FlexGrid1.RowSel)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub BtnUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnUp.Click
        Try
            ' Requiring RowSel > 1 stops row 1, the first data row, from being swapped into the
            ' header position.
            If C1FlexGrid1.RowSel > 1 Then C1FlexGrid1.Rows.Item(C1FlexGrid1.RowSel).Move(C1FlexGrid1.RowSel - 1)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub BtnDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDown.Click
        Try
            ' Rows.Count - 1 is the last data row, so a row cannot move past the end. For example,
            ' with a header and 3 data rows, only rows 1 and 2 can move down.
            If C1FlexGrid1.RowSel > 0 And C1FlexGrid1.RowSel < C1FlexGrid1.Rows.Count - 1 Then C1FlexGrid1.Rows.Item(C1FlexGrid1.RowSel).Move(C1FlexGrid1.RowSel + 1)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        ' The old rows are deleted and the grid rows written in one transaction, so an empty
        ' required cell or a failed insert leaves the stored rows as they were.
        Dim Tran As OleDbTransaction = Nothing
        Try
            Tran = FrmLogin.SystemCon.BeginTransaction()
            Cmd = New OleDbCommand("DELETE * FROM 附属设备 WHERE 资产编码=?", FrmLogin.SystemCon, Tran)
            Cmd.Parameters.AddWithValue("@资产编码", ZCPM)
            Cmd.ExecuteNonQuery()
            Dim I As Int16
            For I = 1 To C1FlexGrid1.Rows.Count - 1
                ' Exit Sub still runs Finally, which is where this path rolls back. Only columns
                ' 0, 1, 4, 5 and 7 are required.
                If C1FlexGrid1.GetDataDisplay(I, 0) = "" Then
                    MsgBox("第" & I.ToString & "行设备编码不能为空！", MsgBoxStyle.Exclamation)
                    Exit Sub
                ElseIf C1FlexGrid1.GetDataDisplay(I, 1) = "" Then
                    MsgBox("第" & I.ToString & "行设备名称不能为空！", MsgBoxStyle.Exclamation)
                    Exit Sub
                ElseIf C1FlexGrid1.GetDataDisplay(I, 4) = "" Then
                    MsgBox("第" & I.ToString & "行计量单位不能为空！", MsgBoxStyle.Exclamation)
                    Exit Sub
                ElseIf C1FlexGrid1.GetDataDisplay(I, 5) = "" Then
                    MsgBox("第" & I.ToString & "行数量不能为空！", MsgBoxStyle.Exclamation)
                    Exit Sub
                ElseIf C1FlexGrid1.GetDataDisplay(I, 7) = "" Then
                    MsgBox("第" & I.ToString & "行存放地点不能为空！", MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
                ' OleDb placeholders are positional, so the parameter names are ignored. ZCPM
                ' fills 资产编码, and grid columns 0 to 8 must stay in the same order as the nine
                ' remaining field names. Each value is the cell's display text.
                Cmd = New OleDbCommand("INSERT INTO 附属设备(资产编码,设备编码,设备名称,登记日期,规格型号,计量单位,数量,金额,存放地点,备注) VALUES (?,?,?,?,?,?,?,?,?,?)", FrmLogin.SystemCon, Tran)
                Cmd.Parameters.AddWithValue("@资产编码", ZCPM)
                Dim J As Integer
                For J = 0 To 8
                    Cmd.Parameters.AddWithValue("@P" & J.ToString, C1FlexGrid1.GetDataDisplay(I, J))
                Next
                Cmd.ExecuteNonQuery()
            Next
            Tran.Commit()
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' After Commit the transaction's Connection is Nothing, so this rolls back only when
            ' Commit was not reached.
            If Tran IsNot Nothing AndAlso Tran.Connection IsNot Nothing Then Tran.Rollback()
        End Try
    End Sub

    Private Sub Frm附属设备_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            C1FlexGrid1.Cols("存放地点").Editor = 存放地点
            C1FlexGrid1.Cols("计量单位").Editor = 计量单位
            ' Resets the grid to the header row alone. Each record read then appends one data row
            ' below it.
            Me.C1FlexGrid1.Rows.Count = 1
            Cmd = New OleDbCommand("SELECT * FROM 附属设备 WHERE 资产编码=?", FrmLogin.SystemCon)
            Cmd.Parameters.AddWithValue("@资产编码", ZCPM)
            Myreader = Cmd.ExecuteReader
            Do While Myreader.Read
                Me.C1FlexGrid1.Rows.Count = Me.C1FlexGrid1.Rows.Count + 1
                ' Fields are copied by column name here, but BtnOK writes by column index, so the
                ' grid's column order is what keeps the two consistent.
                C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1).Item("设备编码") = Myreader("设备编码")
                C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1).Item("设备名称") = Myreader("设备名称")
                C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1).Item("登记日期") = Myreader("登记日期")
                C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1).Item("规格型号") = Myreader("规格型号")
                C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1).Item("计量单位") = Myreader("计量单位")
                C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1).Item("数量") = Myreader("数量")
                C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1).Item("金额") = Myreader("金额")
                C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1).Item("存放地点") = Myreader("存放地点")
                C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1).Item("备注") = Myreader("备注")
            Loop
            Myreader.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 基础资料_ModalButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 存放地点.ModalButtonClick, 计量单位.ModalButtonClick
        Try
            Dim A As New Frm公共_基础资料
            ' sender is late-bound, so the same handler serves both editors and titles the dialog
            ' with the editor's own name.
            A.Text = sender.name
            A.SelModel = True
            If A.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' Only an OK result changes the cell. Cancelling leaves the value untouched.
                sender.value = A.ListBox1.GetItemText(A.ListBox1.SelectedItem)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub C1FlexGrid1_EnterCell(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C1FlexGrid1.EnterCell
        ' Runs on every cell entry and passes the grid's window handle to FrmMdi.ChangeControlIme.
        FrmMdi.ChangeControlIme(sender.Handle)
    End Sub
End Class
