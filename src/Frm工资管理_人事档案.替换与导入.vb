' Replaces cell contents in the personnel grid and imports spreadsheet rows into the 人事档案 table.
' Both replace handlers read their options from the NewFind form, mark each changed cell with a
' light green "Find" style and set HasChange. Step-by-step replace keeps its position in
' FindRowIndex and FindColIndex between clicks. Import runs in two stages: 导入_Click builds the
' column mapping and shows the import dialog, then the report form's timer runs Timer1_Tick, which
' checks types, inserts the rows and reloads the form. C1FlexGrid1's SelChange handler is detached
' while the import runs.
Imports System.Data.OleDb
Imports C1.C1Excel

Partial Public Class Frm工资管理_人事档案
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    Private Sub 全部替换_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ClearFind()
            Dim Find As String = ""
            ' Search text that parses as a date is rewritten as yyyy-MM-dd, for example 2020/1/5
            ' becomes 2020-01-05, so it can match how dates are displayed; the match test below
            ' also tries the raw text.
            If IsDate(NewFind.R查找内容.Text) Then Find = Format(CDate(NewFind.R查找内容.Text), "yyyy-MM-dd") Else Find = NewFind.R查找内容.Text
            Dim cs As C1.Win.C1FlexGrid.CellStyle
            ' Each click calls ClearFind first and then adds the "Find" style again; its colour
            ' RGB(222,239,199) marks every replaced cell.
            cs = C1FlexGrid1.Styles.Add("Find")
            cs.BackColor = Color.FromArgb(CType(222, Byte), CType(239, Byte), CType(199, Byte))
            '查找
            If NewFind.R全列替换.Checked Then
                ' Whole-column mode needs a target column; an empty replacement clears that
                ' column, but only after the user confirms.
                If NewFind.R列名.Text = "" Then MsgBox("请选择需全列替换的列名！", MsgBoxStyle.Information) : Exit Sub
                If NewFind.R替换内容.Text = "" Then
                    If MsgBox("确定清除""" & NewFind.R列名.Text & """内容吗？", MsgBoxStyle.OkCancel + MsgBoxStyle.Information) = MsgBoxResult.Ok Then
                        ' Starts at row 1, so row 0 is never touched; Content clears only the
                        ' value and leaves cell styles as they are.
                        For X As Integer = 1 To C1FlexGrid1.Rows.Count - 1
                            C1FlexGrid1.Clear(C1.Win.C1FlexGrid.ClearFlags.Content, X, C1FlexGrid1.Cols.IndexOf(NewFind.R列名.Text), X, C1FlexGrid1.Cols.IndexOf(NewFind.R列名.Text))
                            If NewFind.R突出显示.Checked Then C1FlexGrid1.SetCellStyle(X, C1FlexGrid1.Cols.IndexOf(NewFind.R列名.Text), cs)
                        Next
                    Else
                        Exit Sub
                    End If
                Else
                    For X As Integer = 1 To C1FlexGrid1.Rows.Count - 1
                        ' Whole-column mode writes to every data row, ignoring current content,
                        ' AllowEditing and the match options.
                        C1FlexGrid1.Rows(X).Item(NewFind.R列名.Text) = NewFind.R替换内容.Text
                        If NewFind.R突出显示.Checked Then C1FlexGrid1.SetCellStyle(X, C1FlexGrid1.Cols.IndexOf(NewFind.R列名.Text), cs)
                    Next
                End If
            Else
                For X As Integer = 1 To C1FlexGrid1.Rows.Count - 1
                    For Y As Integer = 0 To C1FlexGrid1.Cols.Count - 1
                        ' And binds tighter than Or, so a cell matches when its column allows
                        ' editing and its displayed text equals (exact match) or contains (partial
                        ' match) either the normalized or the raw search text; every branch also
                        ' requires 突出显示 to be checked, so with it unchecked nothing is replaced.
                        If ((C1FlexGrid1.GetDataDisplay(X, Y) = Find And NewFind.R精确匹配.Checked And NewFind.R突出显示.Checked) Or (C1FlexGrid1.GetDataDisplay(X, Y).IndexOf(Find) <> -1 And Not NewFind.R精确匹配.Checked And NewFind.R突出显示.Checked)) And C1FlexGrid1.Cols(Y).AllowEditing Or ((C1FlexGrid1.GetDataDisplay(X, Y) = NewFind.R查找内容.Text And NewFind.R精确匹配.Checked And NewFind.R突出显示.Checked) Or (C1FlexGrid1.GetDataDisplay(X, Y).IndexOf(NewFind.R查找内容.Text) <> -1 And Not NewFind.R精确匹配.Checked And NewFind.R突出显示.Checked)) And C1FlexGrid1.Cols(Y).AllowEditing Then
                            C1FlexGrid1(X, Y) = NewFind.R替换内容.Text
                            C1FlexGrid1.SetCellStyle(X, Y, cs)
                        End If
                    Next
                Next
            End If
            ' Set on every path that reaches here, even when no cell matched.
            HasChange = True
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub 替换_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ClearFind()
            Dim Find As String = ""
            If IsDate(NewFind.R查找内容.Text) Then Find = Format(CDate(NewFind.R查找内容.Text), "yyyy-MM-dd") Else Find = NewFind.R查找内容.Text
            Dim cs As C1.Win.C1FlexGrid.CellStyle
            cs = C1FlexGrid1.Styles.Add("Find")
            cs.BackColor = Color.FromArgb(CType(222, Byte), CType(239, Byte), CType(199, Byte))
            '替换
            For X As Integer = FindRowIndex To C1FlexGrid1.Rows.Count - 1
                For Y As Integer = FindColIndex To C1FlexGrid1.Cols.Count - 1
                    If ((C1FlexGrid1.GetDataDisplay(X, Y) = Find And NewFind.R精确匹配.Checked And NewFind.R突出显示.Checked) Or (C1FlexGrid1.GetDataDisplay(X, Y).IndexOf(Find) <> -1 And Not NewFind.R精确匹配.Checked And NewFind.R突出显示.Checked)) And C1FlexGrid1.Cols(Y).AllowEditing Or ((C1FlexGrid1.GetDataDisplay(X, Y) = NewFind.R查找内容.Text And NewFind.R精确匹配.Checked And NewFind.R突出显示.Checked) Or (C1FlexGrid1.GetDataDisplay(X, Y).IndexOf(NewFind.R查找内容.Text) <> -1 And Not NewFind.R精确匹配.Checked And NewFind.R突出显示.Checked)) And C1FlexGrid1.Cols(Y).AllowEditing Then
                        C1FlexGrid1(X, Y) = NewFind.R替换内容.Text
                        C1FlexGrid1.SetCellStyle(X, Y, cs)
                        ' Stores the position just past the hit, for example a hit at (3,5) stores
                        ' row 3 and column 6, so the next click continues after it.
                        FindColIndex = Y + 1
                        FindRowIndex = X
                        HasChange = True
                        Exit Sub
                    End If
                Next
                ' When the last row is finished, the indices are left unchanged and the routine
                ' exits with the completion message.
                If X < C1FlexGrid1.Rows.Count - 1 Then FindColIndex = 0 Else MsgBox("已替换完毕！", MsgBoxStyle.Information) : Exit Sub
            Next
            HasChange = True
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub 导入_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 导入.Click
        Try
            FrmImport = New Frm公共_导入
            ' Adds one mapping row per table column except ID and 相片, filling 表格列名; the dialog
            ' pairs each one with a 工作表列名 in the sheet grid Flex.
            For pubX As Int16 = 0 To MyTable.Columns.Count - 1
                If MyTable.Columns(pubX).ColumnName <> "ID" And MyTable.Columns(pubX).ColumnName <> "相片" Then
                    FrmImport.C1FlexGrid1.Rows.Count += 1
                    FrmImport.C1FlexGrid1.Rows(FrmImport.C1FlexGrid1.Rows.Count - 1).Item("表格列名") = MyTable.Columns(pubX).ColumnName
                End If
            Next
            If FrmImport.ShowDialog = Windows.Forms.DialogResult.OK Then
                Frm公共_报告.Show()
                Frm公共_报告.Text = "导入报告"
                Frm公共_报告.Timer1.Enabled = True
                ' The import itself runs in Timer1_Tick on the report form's timer, so the report
                ' window is shown before any work starts.
                AddHandler Frm公共_报告.Timer1.Tick, AddressOf Timer1_Tick
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Dim ChkResult As Boolean = True
            ' Every exit below re-attaches SelChange; the catch block removes it first, so the
            ' handler ends up attached only once.
            RemoveHandler C1FlexGrid1.SelChange, AddressOf C1FlexGrid1_SelChange
            ' 全部 replaces the chosen range with every sheet row from 1 to the last.
            If FrmImport.全部.Checked Then FrmImport.起始行.Value = 1 : FrmImport.终止行.Value = FrmImport.Flex.Rows.Count - 1
            Frm公共_报告.RichTextBox1.Text &= "正在进行数据关系性检查...".ToString & (Chr(13) & Chr(10))
            '逻辑性检查
            For X As Int16 = Convert.ToInt16(FrmImport.起始行.Value) To Convert.ToInt16(FrmImport.终止行.Value)
                For Y As Int16 = 1 To FrmImport.C1FlexGrid1.Rows.Count - 1
                    If True = (FrmImport.C1FlexGrid1.Rows(Y).Item("工作表列名") = "" Or FrmImport.Flex.Cols.IndexOf(FrmImport.C1FlexGrid1.Rows(Y).Item("工作表列名")) = -1) Then
                    ElseIf True = IsNothing(FrmImport.Flex.Rows(X).Item(FrmImport.C1FlexGrid1.Rows(Y).Item("工作表列名"))) Then
                    ElseIf True = (C1FlexGrid1.Cols(FrmImport.C1FlexGrid1.Rows(Y).Item("表格列名")).DataType.ToString = "System.DateTime" And Not IsDate(FrmImport.Flex.Rows(X).Item(FrmImport.C1FlexGrid1.Rows(Y).Item("工作表列名")))) Then
                        Frm公共_报告.RichTextBox1.Text &= "工作表单元格(" & X.ToString & "," & Y.ToString & ")数据不属于日期类型！" & vbCrLf : ChkResult = False
                    ElseIf True = (C1FlexGrid1.Cols(FrmImport.C1FlexGrid1.Rows(Y).Item("表格列名")).DataType.ToString = "System.Boolean" And TypeName(FrmImport.Flex.Rows(X).Item(FrmImport.C1FlexGrid1.Rows(Y).Item("工作表列名"))) <> "Boolean") Then
                        Frm公共_报告.RichTextBox1.Text &= "工作表单元格(" & X.ToString & "," & Y.ToString & ")数据不属于逻辑类型！" & vbCrLf : ChkResult = False
                    ElseIf True = ((C1FlexGrid1.Cols(FrmImport.C1FlexGrid1.Rows(Y).Item("表格列名")).DataType.ToString = "System.Double" Or C1FlexGrid1.Cols(FrmImport.C1FlexGrid1.Rows(Y).Item("表格列名")).DataType.ToString = "System.Int32") And Not IsNumeric(FrmImport.Flex.Rows(X).Item(FrmImport.C1FlexGrid1.Rows(Y).Item("工作表列名")))) Then
                        Frm公共_报告.RichTextBox1.Text &= "工作表单元格(" & X.ToString & "," & Y.ToString & ")数据不属于数字类型！" & vbCrLf : ChkResult = False
                    End If
                Next
            Next
            ' Any failure stops the timer and aborts before a single insert.
            If Not ChkResult Then
                Frm公共_报告.Timer1.Enabled = False
                AddHandler C1FlexGrid1.SelChange, AddressOf C1FlexGrid1_SelChange
                MsgBox("数据关系性检查不通过！请检查...", MsgBoxStyle.Exclamation)
                Exit Sub
            Else
                Frm公共_报告.RichTextBox1.Text &= "数据关系性检查通过！开始导入...".ToString & (Chr(13) & Chr(10))
            End If
            '数据导入
            For X As Int16 = Convert.ToInt16(FrmImport.起始行.Value) To Convert.ToInt16(FrmImport.终止行.Value)
                Dim Fields As String = "", Values As String = ""
                Dim Params As New List(Of String)
                Frm公共_报告.RichTextBox1.Text &= "正在导入工作表第" & X.ToString & "行..."
                For Y As Int16 = 1 To FrmImport.C1FlexGrid1.Rows.Count - 1
                    ' Every mapping row adds its column to the field list. A missing source writes
                    ' a literal NULL; otherwise a ? placeholder is added and its value is appended
                    ' to Params in the same order.
                    Fields &= FrmImport.C1FlexGrid1.Rows(Y).Item("表格列名").ToString & ","
                    If True = (FrmImport.C1FlexGrid1.Rows(Y).Item("工作表列名") = "" Or FrmImport.Flex.Cols.IndexOf(FrmImport.C1FlexGrid1.Rows(Y).Item("工作表列名")) = -1) Then
                        Values &= "NULL,"
                    ElseIf True = IsNothing(FrmImport.Flex.Rows(X).Item(FrmImport.C1FlexGrid1.Rows(Y).Item("工作表列名"))) Then
                        Values &= "NULL,"
                    Else
                        Values &= "?,"
                        Dim CellValue As Object = FrmImport.Flex.Rows(X).Item(FrmImport.C1FlexGrid1.Rows(Y).Item("工作表列名"))
                        ' Booleans are sent as the text -1 or 0; all other values are sent as
                        ' their ToString text.
                        If TypeOf CellValue Is Boolean Then Params.Add(If(CBool(CellValue), "-1", "0")) Else Params.Add(CellValue.ToString)
                    End If
                Next
                ' OleDb matches ? parameters by position only, so the order of Params must follow
                ' the placeholders in Values.
                Cmd = New OleDbCommand("INSERT INTO 人事档案(" & Fields.TrimEnd(",") & ") VALUES (" & Values.TrimEnd(",") & ")", FrmLogin.SystemCon)
                For Each Param As String In Params
                    Cmd.Parameters.AddWithValue("?", Param)
                Next
                Cmd.ExecuteNonQuery()
                ' Links the newest 人事档案 row, taken as MAX(ID), to the current period. The period
                ' text changes from X年Y月 to X.Y. The link depends on the row just inserted having
                ' the highest ID.
                Cmd = New OleDbCommand("INSERT INTO 工资表 SELECT MAX(ID) AS 人事档案ID, '" & FrmMdi.当前期间.Text.Replace("年", ".").Replace("月", "") & "' AS 月份 FROM 人事档案", FrmLogin.SystemCon)
                Cmd.ExecuteNonQuery()
                Frm公共_报告.RichTextBox1.Text &= "      成功" & (Chr(13) & Chr(10))
                ' Percent is (X−start)/(end−start)×100, so start 1, end 5 and X=3 give 50%; a
                ' one-row range goes straight to 100, avoiding a division by zero.
                If FrmImport.终止行.Value > FrmImport.起始行.Value Then
                    Frm公共_报告.ProgressBar1.Value = Convert.ToInt32(((X - FrmImport.起始行.Value) / (FrmImport.终止行.Value - FrmImport.起始行.Value)) * 100)
                    Frm公共_报告.Lbl_Pro.Text = Math.Ceiling(((X - FrmImport.起始行.Value) / (FrmImport.终止行.Value - FrmImport.起始行.Value)) * 100).ToString & "%"
                Else
                    Frm公共_报告.ProgressBar1.Value = 100
                    Frm公共_报告.Lbl_Pro.Text = "100%"
                End If
            Next
            Frm公共_报告.RichTextBox1.Text &= " 正在更新数据..."
            ' Reloads the form so the grid shows the new rows, then re-attaches SelChange, stops
            ' the timer and enables the report's close button.
            FrmRSDAGL_Load(sender, e)
            AddHandler C1FlexGrid1.SelChange, AddressOf C1FlexGrid1_SelChange
            Frm公共_报告.Timer1.Enabled = False
            Frm公共_报告.BtnCancel.Enabled = True
        Catch ex As Exception
            ' Each insert runs on its own command, so rows inserted before the error stay in the
            ' database.
            Frm公共_报告.Timer1.Enabled = False
            RemoveHandler C1FlexGrid1.SelChange, AddressOf C1FlexGrid1_SelChange
            AddHandler C1FlexGrid1.SelChange, AddressOf C1FlexGrid1_SelChange
            MsgBox(ex.Message)
        End Try
    End Sub
#Region "查找替换相关"
#End Region
End Class
