Imports System.Data.OleDb

''' <summary>
''' 报表选择（Text 为 报表系统 或 报表分析，即 报表.所属窗体）：列出这一类的报表，新增、改名、删除报表。
''' 确定后调用方取 C1FlexGrid1 的 RowSel 行的 报表名称 和 最后更新时间，在报表窗口打开它。报表名称在整个账套中
''' 不重复（报表窗口和 GETSHEET 按名称找报表）。FrmMain 的报表主题栏每次进入报表一栏时由 报表 表重新填写。
''' </summary>
Public Class Frm报表_选择
    ''' <summary>
    ''' Cmd is shared by NameOK and the button handlers, and each of them replaces it with a new
    ''' command before use.
    ''' </summary>
    Dim Cmd As OleDbCommand

    Private Sub Frm报表_选择_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Me.Text is the 所属窗体 filter in AddList, so the caller must set the title before the form
        ' loads; an empty SelName leaves row 1 selected.
        AddList("")
    End Sub

    '重读报表列表，并选中 SelName（没有时选第一张）
    Private Sub AddList(ByVal SelName As String)
        Try
            Dim MyTable As New DataTable
            Dim Dba As New OleDbDataAdapter
            ' OleDb parameters are positional, so the name given to AddWithValue is ignored and
            ' only the order of the ? marks counts; rows come back in ID order.
            Dba.SelectCommand = New OleDbCommand("SELECT ID,报表名称,最后更新时间 FROM 报表 WHERE 所属窗体=? ORDER BY ID", FrmLogin.SystemCon)
            Dba.SelectCommand.Parameters.AddWithValue("@所属窗体", Me.Text)
            Dba.Fill(MyTable)
            C1FlexGrid1.DataSource = MyTable
            ' Cols(name) only finds these columns after the table is bound, so the column settings
            ' must come after the DataSource assignment.
            C1FlexGrid1.Cols("ID").Visible = False
            C1FlexGrid1.Cols("报表名称").Width = 180
            C1FlexGrid1.Cols("最后更新时间").Width = 135
            C1FlexGrid1.Cols("最后更新时间").Format = "yyyy-MM-dd HH:mm:ss"
            ' Row 0 is the header row, so a count above 1 means at least one report. The loop
            ' keeps the last row whose name equals SelName, and 报表名称 is unique, so at most one row
            ' matches.
            If C1FlexGrid1.Rows.Count > 1 Then
                C1FlexGrid1.Row = 1
                For i As Integer = 1 To C1FlexGrid1.Rows.Count - 1
                    If C1FlexGrid1.Rows(i)("报表名称").ToString = SelName Then C1FlexGrid1.Row = i
                Next
            End If
        Catch ex As Exception
            ' On failure the grid keeps whatever it showed before.
            MsgBox(ex.Message)
        End Try
    End Sub

    '名称不能为空，也不能与已有的报表同名
    Private Function NameOK(ByVal Name As String) As Boolean
        ' Callers pass a trimmed name. An empty name is refused without a message, so a cancelled
        ' InputBox, which returns "", simply does nothing.
        If Name = "" Then Return False
        ' The count is not filtered by 所属窗体, so a name already used in the other category is
        ' refused too.
        Cmd = New OleDbCommand("SELECT COUNT(*) FROM 报表 WHERE 报表名称=?", FrmLogin.SystemCon)
        Cmd.Parameters.AddWithValue("@报表名称", Name)
        If CInt(Cmd.ExecuteScalar) > 0 Then
            MsgBox("报表""" & Name & """已存在！", MsgBoxStyle.Exclamation)
            Return False
        End If
        Return True
    End Function

    Private Sub BtnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAdd.Click
        Try
            Dim Name As String = InputBox("报表名称：", "新增报表").Trim
            If NameOK(Name) Then
                Cmd = New OleDbCommand("INSERT INTO 报表(所属窗体,报表名称,最后更新时间) VALUES (?,?,?)", FrmLogin.SystemCon)
                Cmd.Parameters.AddWithValue("@所属窗体", Me.Text)
                Cmd.Parameters.AddWithValue("@报表名称", Name)
                ' Now becomes the first 最后更新时间 of the new report.
                Cmd.Parameters.AddWithValue("@最后更新时间", Now)
                Cmd.ExecuteNonQuery()
                ' The grid is reloaded and the new report is selected.
                AddList(Name)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub BtnModify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnModify.Click
        Try
            ' A RowSel below 1 means the header row or nothing is selected.
            If C1FlexGrid1.RowSel < 1 Then Exit Sub
            Dim OldName As String = C1FlexGrid1.Rows(C1FlexGrid1.RowSel)("报表名称").ToString
            Dim Name As String = InputBox("报表名称：", "修改报表", OldName).Trim
            ' When the name is unchanged, NameOK is skipped, because it would find the report
            ' itself and refuse the name.
            If Name <> OldName AndAlso NameOK(Name) Then
                Cmd = New OleDbCommand("UPDATE 报表 SET 报表名称=? WHERE ID=?", FrmLogin.SystemCon)
                Cmd.Parameters.AddWithValue("@报表名称", Name)
                ' The row is updated by its hidden ID, so the old name plays no part in the WHERE
                ' clause.
                Cmd.Parameters.AddWithValue("@ID", C1FlexGrid1.Rows(C1FlexGrid1.RowSel)("ID"))
                Cmd.ExecuteNonQuery()
                AddList(Name)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub BtnDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDel.Click
        Try
            If C1FlexGrid1.RowSel < 1 Then Exit Sub
            If MsgBox("确定删除报表""" & C1FlexGrid1.Rows(C1FlexGrid1.RowSel)("报表名称").ToString & """吗？", MsgBoxStyle.OkCancel + MsgBoxStyle.Information) = MsgBoxResult.Ok Then
                ' Jet accepts the DELETE * form; the report is removed by its ID.
                Cmd = New OleDbCommand("DELETE * FROM 报表 WHERE ID=?", FrmLogin.SystemCon)
                Cmd.Parameters.AddWithValue("@ID", C1FlexGrid1.Rows(C1FlexGrid1.RowSel)("ID"))
                Cmd.ExecuteNonQuery()
                ' The deleted name is gone, so the selection falls back to row 1.
                AddList("")
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' A double-click on the grid confirms the same way as the button. Setting DialogResult closes
    ''' the modal form, and the caller then reads the RowSel row.
    ''' </summary>
    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click, C1FlexGrid1.DoubleClick
        Try
            If C1FlexGrid1.RowSel < 1 Then
                MsgBox("请选择一张报表！", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
