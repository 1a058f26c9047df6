' Maintains the list of salary items in table 工资项目, which holds each item's name, type and sort
' order, and keeps the columns of 工资表 in step with it. Adding an item adds a column, deleting an
' item drops its column, and renaming one moves the column's data. The grid shows the items in 排序
' order, and AddFlex reloads it after every change. The up and down buttons only reorder grid
' rows; the order reaches the database when OK rewrites 排序 and rebuilds the 列属性 rows for the
' report forms. All commands share FrmLogin.SystemCon and the form-level Cmd and Myreader.
Imports System.Data.OleDb
Public Class Frm工资管理_工资项目
    ''' <summary>
    ''' Every handler reuses these two fields, and each new command replaces the previous one.
    ''' </summary>
    Dim Cmd As OleDbCommand
    Dim Myreader As OleDbDataReader
    ''' <summary>
    ''' Brackets let names with spaces or other symbols be used in ALTER and UPDATE text, so "基本工资"
    ''' becomes "[基本工资]". A name containing a bracket would end the quoted identifier early, so it
    ''' is rejected along with empty names.
    ''' </summary>
    Private Shared Function QuoteName(ByVal name As String) As String
        If String.IsNullOrEmpty(name) OrElse name.IndexOfAny(New Char() {"["c, "]"c}) >= 0 Then
            Throw New ArgumentException("列名""" & name & """无效！")
        End If
        Return "[" & name & "]"
    End Function
    ''' <summary>
    ''' Maps the dialog's type labels to Jet column types. Any other label throws, including "人事项目",
    ''' so callers test for 人事项目 before calling this.
    ''' </summary>
    Private Shared Function ColumnType(ByVal lx As String) As String
        Select Case lx
            Case "实数"
                Return "DOUBLE"
            Case "整数"
                Return "INTEGER"
            Case "文本"
                Return "TEXT(255)"
            Case "日期"
                Return "DATE"
            Case "是/否"
                Return "BIT"
            Case Else
                Throw New ArgumentException("数据类型""" & lx & """无效！")
        End Select
    End Function
    ''' <summary>
    ''' Cuts the grid back to its header row and adds one row per item, with the name in column 0
    ''' and the type in column 1. It then selects the row whose column 0 exactly matches s.
    ''' </summary>
    Private Sub AddFlex(ByVal s As String)
        Try
            C1FlexGrid1.Rows.Count = 1
            Cmd = New OleDbCommand("SELECT 列名,数据类型 FROM 工资项目 ORDER BY 排序 ASC", FrmLogin.SystemCon)
            Myreader = Cmd.ExecuteReader
            While Myreader.Read
                C1FlexGrid1.Rows.Count += 1
                C1FlexGrid1(C1FlexGrid1.Rows.Count - 1, 0) = Myreader("列名")
                C1FlexGrid1(C1FlexGrid1.Rows.Count - 1, 1) = Myreader("数据类型")
            End While
            Myreader.Close()
            ' FindRow searches from row 1 in column 0 with a case-sensitive full match and returns
            ' -1 when nothing matches, and that value is assigned to Row.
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
            ' Only the grid row moves here; 排序 is saved by BtnOK. Flex_SelChange disables this
            ' button on row 1, so the header row is never displaced.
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

    ''' <summary>
    ''' Checks the name against the items in the grid, adds the 工资表 column unless the item is a
    ''' 人事项目, then writes the item row with the next sort number.
    ''' </summary>
    Private Sub BtnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAddRow.Click
        Try
            Dim NewForm As New Frm工资管理_工资项目_子项
            If NewForm.ShowDialog = DialogResult.OK Then
                If C1FlexGrid1.FindRow(NewForm.CmbName.Text, 1, 0, True, True, True) = -1 Then
                    If NewForm.CmbLx.Text <> "人事项目" Then
                        ' The column is created before the item row is inserted, so a failing
                        ' ALTER or an invalid type throws and no item row is written.
                        Cmd = New OleDbCommand("ALTER TABLE 工资表 ADD COLUMN " & QuoteName(NewForm.CmbName.Text) & " " & ColumnType(NewForm.CmbLx.Text), FrmLogin.SystemCon)
                        Cmd.ExecuteNonQuery()
                    End If
                    Cmd = New OleDbCommand("SELECT MAX(排序) FROM 工资项目", FrmLogin.SystemCon)
                    ' MAX returns DBNull only when 工资项目 is empty, and that case starts at '0'.
                    If Not IsDBNull(Cmd.ExecuteScalar) Then
                        ' The right side is evaluated before Cmd is reassigned, so the MAX query
                        ' runs a second time here; + binds tighter than &, so a maximum of 7 gives
                        ' the literal '8'.
                        Cmd = New OleDbCommand("INSERT INTO 工资项目(列名,数据类型,排序) VALUES (?,?,'" & Cmd.ExecuteScalar + 1 & "')", FrmLogin.SystemCon)
                    Else
                        Cmd = New OleDbCommand("INSERT INTO 工资项目(列名,数据类型,排序) VALUES (?,?,'0')", FrmLogin.SystemCon)
                    End If
                    ' OleDb fills ? placeholders by position, so these values must be added in the
                    ' same order as the placeholders; the names passed are not used for matching.
                    Cmd.Parameters.AddWithValue("列名", NewForm.CmbName.Text)
                    Cmd.Parameters.AddWithValue("数据类型", NewForm.CmbLx.Text)
                    Cmd.ExecuteNonQuery()
                Else
                    MsgBox("列""" & NewForm.CmbName.Text & """已存在！", MsgBoxStyle.Exclamation)
                End If
                ' This also runs after the duplicate warning, which reselects the item that
                ' already exists.
                AddFlex(NewForm.CmbName.Text)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Renaming adds the new column, copies the values across, drops the old column, then renames
    ''' the item row; a 人事项目 item has no column in 工资表, so only its row is renamed (the dialog
    ''' keeps the type). The copy must run before the drop or the data is lost. The grid still holds
    ''' the old name until AddFlex runs, so the old name is read from it throughout. exist is always
    ''' True, so these tests act as plain conditions. When the name is unchanged, nothing is
    ''' written, not even a changed type.
    ''' </summary>
    Private Sub BtnModify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnModify.Click
        Try
            Dim ModifyForm As New Frm工资管理_工资项目_子项
            ' The dialog opens preset with the selected item's name and type.
            ModifyForm.CmbName.Text = C1FlexGrid1(C1FlexGrid1.RowSel, 0)
            ModifyForm.CmbLx.Text = C1FlexGrid1(C1FlexGrid1.RowSel, 1)
            ModifyForm.M = True
            If ModifyForm.ShowDialog = DialogResult.OK Then
                Dim exist As Boolean = True
                If exist = (ModifyForm.CmbName.Text = C1FlexGrid1(C1FlexGrid1.RowSel, 0)) Then
                Else
                    ' To get here the new name must differ from the selected one, so FindRow
                    ' finding any row means another item already uses that name.
                    If exist = (C1FlexGrid1.FindRow(ModifyForm.CmbName.Text, 1, 0, True, True, True) = -1 And ModifyForm.CmbName.Text <> C1FlexGrid1(C1FlexGrid1.RowSel, 0)) Then
                        If ModifyForm.CmbLx.Text <> "人事项目" Then
                            Cmd = New OleDbCommand("ALTER TABLE 工资表 ADD COLUMN " & QuoteName(ModifyForm.CmbName.Text) & " " & ColumnType(ModifyForm.CmbLx.Text), FrmLogin.SystemCon)
                            Cmd.ExecuteNonQuery()
                            ' With no WHERE clause, every salary row gets the old column's value
                            ' copied into the new one.
                            Cmd = New OleDbCommand("UPDATE 工资表 SET " & QuoteName(ModifyForm.CmbName.Text) & "=" & QuoteName(C1FlexGrid1(C1FlexGrid1.RowSel, 0).ToString), FrmLogin.SystemCon)
                            Cmd.ExecuteNonQuery()
                            Cmd = New OleDbCommand("ALTER TABLE 工资表 DROP " & QuoteName(C1FlexGrid1(C1FlexGrid1.RowSel, 0).ToString), FrmLogin.SystemCon)
                            Cmd.ExecuteNonQuery()
                        End If
                        Cmd = New OleDbCommand("UPDATE 工资项目 SET 列名=?,数据类型=? WHERE 列名=?", FrmLogin.SystemCon)
                        Cmd.Parameters.AddWithValue("列名", ModifyForm.CmbName.Text)
                        Cmd.Parameters.AddWithValue("数据类型", ModifyForm.CmbLx.Text)
                        ' This third value fills the WHERE placeholder, so the item row is found
                        ' by the old name still shown in the grid.
                        Cmd.Parameters.AddWithValue("原列名", C1FlexGrid1(C1FlexGrid1.RowSel, 0).ToString)
                        Cmd.ExecuteNonQuery()
                    Else
                        MsgBox("列""" & ModifyForm.CmbName.Text & """已存在！", MsgBoxStyle.Exclamation)
                    End If
                    AddFlex(ModifyForm.CmbName.Text)
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub BtnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDelRow.Click
        Try
            If MsgBox("确定删除项目""" & C1FlexGrid1(C1FlexGrid1.RowSel, 0) & """吗？", MsgBoxStyle.OkCancel + MsgBoxStyle.Information) = MsgBoxResult.Ok Then
                ' A 人事项目 item has no column in 工资表, so for it only the item row is deleted.
                If C1FlexGrid1(C1FlexGrid1.RowSel, 1) <> "人事项目" Then
                    ' This returns the first non-null value in the item's column, or Nothing when
                    ' no salary row has a value, and that decides whether the second warning
                    ' appears.
                    Cmd = New OleDbCommand("SELECT " & QuoteName(C1FlexGrid1(C1FlexGrid1.RowSel, 0).ToString) & " FROM 工资表 WHERE " & QuoteName(C1FlexGrid1(C1FlexGrid1.RowSel, 0).ToString) & " IS NOT NULL", FrmLogin.SystemCon)
                    If Not IsNothing(Cmd.ExecuteScalar) Then
                        If MsgBox("项目""" & C1FlexGrid1(C1FlexGrid1.RowSel, 0) & """已存在工资数据,确定永久删除此项目和相关联的工资数据吗？", MsgBoxStyle.OkCancel + MsgBoxStyle.Critical + MsgBoxStyle.Question) = MsgBoxResult.Cancel Then
                            ' Cancelling here leaves both the column and the item row untouched.
                            Exit Sub
                        End If
                    End If
                    ' The column is dropped before the item row is deleted, so if the drop fails
                    ' the item stays listed.
                    Cmd = New OleDbCommand("ALTER TABLE 工资表 DROP " & QuoteName(C1FlexGrid1(C1FlexGrid1.RowSel, 0).ToString), FrmLogin.SystemCon)
                    Cmd.ExecuteNonQuery()
                End If
                Cmd = New OleDbCommand("DELETE * FROM 工资项目 WHERE 列名=?", FrmLogin.SystemCon)
                Cmd.Parameters.AddWithValue("列名", CStr(C1FlexGrid1(C1FlexGrid1.RowSel, 0)))
                Cmd.ExecuteNonQuery()
                AddFlex("")
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        Try
            Dim i As Short
            ' Rewrites 排序 as 1 to n from the grid's current order, replacing the max+1 and 0
            ' values written by BtnNew. For example, three rows become 1, 2 and 3.
            For i = 1 To C1FlexGrid1.Rows.Count - 1
                Cmd = New OleDbCommand("UPDATE 工资项目 SET 排序=" & i.ToString & "  WHERE 列名=?", FrmLogin.SystemCon)
                Cmd.Parameters.AddWithValue("列名", C1FlexGrid1(i, 0).ToString)
                Cmd.ExecuteNonQuery()
            Next
            ' The 列属性 rows for these eight forms are deleted and then rebuilt from scratch, so the
            ' rows below are the forms' complete column lists.
            Dim str As String = "工资录入,工资条,工资发放表,工资汇总表,工资统计表,银行代发表,职员台账,职员台账汇总表"
            Dim ArrStr() As String = str.Split(",")
            For Each s As String In ArrStr
                Cmd = New OleDbCommand("DELETE * FROM 列属性 WHERE 所属窗体='" & s & "'", FrmLogin.SystemCon)
                Cmd.ExecuteNonQuery()
            Next
            ' These are the fixed leading columns. 工资汇总表 and 职员台账汇总表 take sort 0–3, while 工资统计表
            ' and 职员台账 take 0.
            Cmd = New OleDbCommand("INSERT INTO 列属性(所属窗体,列名,数据类型,排序) VALUES ('工资汇总表','汇总关键字','文本','0')", FrmLogin.SystemCon)
            Cmd.ExecuteNonQuery()
            Cmd = New OleDbCommand("INSERT INTO 列属性(所属窗体,列名,数据类型,排序) VALUES ('工资汇总表','人数','整数','1')", FrmLogin.SystemCon)
            Cmd.ExecuteNonQuery()
            Cmd = New OleDbCommand("INSERT INTO 列属性(所属窗体,列名,数据类型,排序) VALUES ('工资汇总表','合计','实数','2')", FrmLogin.SystemCon)
            Cmd.ExecuteNonQuery()
            Cmd = New OleDbCommand("INSERT INTO 列属性(所属窗体,列名,数据类型,排序) VALUES ('工资汇总表','人均','实数','3')", FrmLogin.SystemCon)
            Cmd.ExecuteNonQuery()
            Cmd = New OleDbCommand("INSERT INTO 列属性(所属窗体,列名,数据类型,排序) VALUES ('工资统计表','月份','文本','0')", FrmLogin.SystemCon)
            Cmd.ExecuteNonQuery()
            Cmd = New OleDbCommand("INSERT INTO 列属性(所属窗体,列名,数据类型,排序) VALUES ('职员台账汇总表','职员代码','文本','0')", FrmLogin.SystemCon)
            Cmd.ExecuteNonQuery()
            Cmd = New OleDbCommand("INSERT INTO 列属性(所属窗体,列名,数据类型,排序) VALUES ('职员台账汇总表','职员姓名','文本','1')", FrmLogin.SystemCon)
            Cmd.ExecuteNonQuery()
            Cmd = New OleDbCommand("INSERT INTO 列属性(所属窗体,列名,数据类型,排序) VALUES ('职员台账汇总表','部门','文本','2')", FrmLogin.SystemCon)
            Cmd.ExecuteNonQuery()
            Cmd = New OleDbCommand("INSERT INTO 列属性(所属窗体,列名,数据类型,排序) VALUES ('职员台账汇总表','月份','文本','3')", FrmLogin.SystemCon)
            Cmd.ExecuteNonQuery()
            Cmd = New OleDbCommand("INSERT INTO 列属性(所属窗体,列名,数据类型,排序) VALUES ('职员台账','月份','文本','0')", FrmLogin.SystemCon)
            Cmd.ExecuteNonQuery()
            ' The items are read back in the order just written, so their 排序 values now match
            ' their grid positions.
            Cmd = New OleDbCommand("SELECT 列名,数据类型,排序 FROM 工资项目 ORDER BY 排序 ASC", FrmLogin.SystemCon)
            Myreader = Cmd.ExecuteReader
            While Myreader.Read
                Dim str1 As String = "工资录入,工资条,工资发放表,银行代发表"
                Dim ArrStr1() As String = str1.Split(",")
                ' Every item of any type is added to these four forms with its 排序 unchanged.
                For Each s As String In ArrStr1
                    Cmd = New OleDbCommand("INSERT INTO 列属性(所属窗体,列名,数据类型,排序) VALUES ('" & s & "',?,?,'" & Myreader("排序").ToString & "')", FrmLogin.SystemCon)
                    Cmd.Parameters.AddWithValue("列名", Myreader("列名"))
                    Cmd.Parameters.AddWithValue("数据类型", Myreader("数据类型"))
                    Cmd.ExecuteNonQuery()
                Next
                ' Only numeric items reach the summary and ledger forms, with their sort shifted
                ' past the fixed columns. The item with 排序 1 gets 5 in 工资汇总表, 职员台账汇总表 and 职员台账,
                ' and 2 in 工资统计表.
                If Myreader("数据类型") = "整数" Or Myreader("数据类型") = "实数" Then
                    Cmd = New OleDbCommand("INSERT INTO 列属性(所属窗体,列名,数据类型,排序) VALUES ('工资汇总表',?,?,'" & CInt(Myreader("排序") + 4).ToString & "')", FrmLogin.SystemCon)
                    Cmd.Parameters.AddWithValue("列名", Myreader("列名"))
                    Cmd.Parameters.AddWithValue("数据类型", Myreader("数据类型"))
                    Cmd.ExecuteNonQuery()
                    Cmd = New OleDbCommand("INSERT INTO 列属性(所属窗体,列名,数据类型,排序) VALUES ('工资统计表',?,?,'" & CInt(Myreader("排序") + 1).ToString & "')", FrmLogin.SystemCon)
                    Cmd.Parameters.AddWithValue("列名", Myreader("列名"))
                    Cmd.Parameters.AddWithValue("数据类型", Myreader("数据类型"))
                    Cmd.ExecuteNonQuery()
                    Cmd = New OleDbCommand("INSERT INTO 列属性(所属窗体,列名,数据类型,排序) VALUES ('职员台账汇总表',?,?,'" & CInt(Myreader("排序") + 4).ToString & "')", FrmLogin.SystemCon)
                    Cmd.Parameters.AddWithValue("列名", Myreader("列名"))
                    Cmd.Parameters.AddWithValue("数据类型", Myreader("数据类型"))
                    Cmd.ExecuteNonQuery()
                    Cmd = New OleDbCommand("INSERT INTO 列属性(所属窗体,列名,数据类型,排序) VALUES ('职员台账',?,?,'" & CInt(Myreader("排序") + 4).ToString & "')", FrmLogin.SystemCon)
                    Cmd.Parameters.AddWithValue("列名", Myreader("列名"))
                    Cmd.Parameters.AddWithValue("数据类型", Myreader("数据类型"))
                    Cmd.ExecuteNonQuery()

                End If

            End While

            Myreader.Close()
            ' This is reached only when every statement succeeded; after an exception the form
            ' stays open, and any statements that ran before the failure stay applied.
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Row 0 is the header, so the buttons act only when a data row is selected. Up is off on row 1
    ''' and Down is off on the last row, so Move never targets the header or a row past the end. For
    ''' example, with a header and 4 items, RowSel 4 disables Down.
    ''' </summary>
    Private Sub Flex_SelChange(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C1FlexGrid1.SelChange
        Try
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
