' Imports fixed-asset cards from a worksheet, and sets or clears the auditor (审核人) on a selected
' card. The import handler offers this grid's visible, non-binary columns for mapping to sheet
' columns. It then makes two passes over the chosen sheet rows: a check pass that looks up
' reference data and cell types and writes each problem to the report window, and an insert pass
' that runs only when every check passed. 导入默认值 supplies SQL fragments and parameters for unmapped
' or empty cells. The audit handlers read the operator's right from 系统登录表 before writing 审核人, and
' each one reloads the grid afterwards.
Imports System.Data.OleDb
Partial Public Class Frm固定资产_固定资产管理
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    ''' <summary>
    ''' Opens the column-properties dialog with this form's title and its up/down buttons shown.
    ''' Only an OK result calls FieldSet, so cancelling changes nothing here.
    ''' </summary>
    Private Sub 列属性_Click(ByVal sender As Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 列属性.Click
        Try
            Dim Newfrm As New Frm列属性
            Newfrm.Text = Text
            Newfrm.BtnUp.Visible = True
            Newfrm.BtnDown.Visible = True
            If Newfrm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                FieldSet()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 导入_Click(ByVal sender As Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 导入.Click
        Try
            Dim frm As New Frm公共_导入
            Dim i, j As Int16

            ' A grid with one column or fewer counts as having nothing to import into.
            If C1FlexGrid1.Cols.Count > 1 Then
                For k As Int16 = 0 To C1FlexGrid1.Cols.Count - 1
                    ' Hidden columns and Byte[] columns are not offered for mapping. Each offered
                    ' caption becomes a new row of the dialog's mapping grid under 表格列名, where the
                    ' user pairs it with a 工作表列名.
                    If C1FlexGrid1.Cols(k).Visible = True And C1FlexGrid1.Cols(k).DataType.ToString <> "System.Byte[]" Then
                        frm.C1FlexGrid1.Rows.Count += 1
                        frm.C1FlexGrid1.Rows(frm.C1FlexGrid1.Rows.Count - 1).Item("表格列名") = C1FlexGrid1.Cols(k).Caption
                    End If
                Next
            Else
                MsgBox("系统未发现列,请新建列后再导入！", MsgBoxStyle.Information)
                Exit Sub
            End If

            If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Frm公共_报告.Show()
                Frm公共_报告.Text = "导入报告"
                Frm公共_报告.RichTextBox1.Clear()
                If frm.覆盖导入.Checked = True Then MyTable.Rows.Clear()
                ' 全部 widens the range to sheet rows 1 through the last one; a sheet grid of 11
                ' rows gives rows 1 to 10.
                If frm.全部.Checked = True Then
                    frm.起始行.Value = 1
                    frm.终止行.Value = frm.Flex.Rows.Count - 1
                End If
                ' flag only collects failures, so the check runs over every row and the report
                ' lists all problems before the import stops.
                Dim flag As Boolean = True
                Frm公共_报告.RichTextBox1.Text += "正在进行数据关系性检查..." & vbCrLf
                For i = frm.起始行.Value To frm.终止行.Value
                    ' Mapping rows start at 1; each row j pairs one table caption with one sheet
                    ' column.
                    For j = 1 To frm.C1FlexGrid1.Rows.Count - 1
                        ' 未对应工作表列的项目和空单元格不作基础资料检查（导入时取表的默认值）
                        If frm.Flex.Cols.IndexOf(CStr(frm.C1FlexGrid1.Rows(j).Item("工作表列名"))) <> -1 AndAlso Not IsNothing(frm.Flex.Rows(i).Item(frm.C1FlexGrid1.Rows(j).Item("工作表列名"))) Then
                        Select Case frm.C1FlexGrid1.Rows(j).Item("表格列名")
                            ' The caption itself is used as the lookup table name, except that
                            ' 增加方式 is looked up in 变动方式. ExecuteScalar returns Nothing when no row
                            ' matches, which marks the value as missing.
                            Case "资产类别", "变动方式", "经济用途", "计量单位", "存放地点", "折旧方法", "增加方式"
                                Cmd = New OleDbCommand("SELECT 项目名称 FROM " & frm.C1FlexGrid1.Rows(j).Item("表格列名").ToString.Replace("增加方式", "变动方式") & " WHERE 项目名称=?", FrmLogin.SystemCon)
                                Cmd.Parameters.AddWithValue("项目名称", Convert.ToString(frm.Flex.Rows(i).Item(frm.C1FlexGrid1.Rows(j).Item("工作表列名"))))
                                If IsNothing(Cmd.ExecuteScalar) = True Then
                                    Frm公共_报告.RichTextBox1.Text += "基础资料""" & frm.C1FlexGrid1.Rows(j).Item("表格列名").ToString.Replace("增加方式", "变动方式") & """缺少""" & frm.Flex.Rows(i).Item(frm.C1FlexGrid1.Rows(j).Item("工作表列名")).ToString & """相关记录！" & vbCrLf
                                    flag = False
                                End If
                            ' Departments are matched on their full name (项目全称), because the
                            ' insert pass later turns that name into 项目代码.
                            Case "使用部门"
                                Cmd = New OleDbCommand("SELECT 项目全称 FROM 部门 WHERE 项目全称=?", FrmLogin.SystemCon)
                                Cmd.Parameters.AddWithValue("项目全称", Convert.ToString(frm.Flex.Rows(i).Item(frm.C1FlexGrid1.Rows(j).Item("工作表列名"))))
                                If IsNothing(Cmd.ExecuteScalar) = True Then
                                    Frm公共_报告.RichTextBox1.Text += "基础资料""" & frm.C1FlexGrid1.Rows(j).Item("表格列名").ToString & """缺少""" & frm.Flex.Rows(i).Item(frm.C1FlexGrid1.Rows(j).Item("工作表列名")).ToString & """相关记录！" & vbCrLf
                                    flag = False
                                End If
                        End Select
                        End If
                        ' Select Case True takes the first true case, so unmapped or empty cells
                        ' skip all type checks. Otherwise the cell is checked against the DataType
                        ' of this form's column with that caption: dates by IsDate, booleans only
                        ' if the cell already holds a Boolean (text such as "True" fails), and
                        ' Double or Int32 columns by IsNumeric. In the reported (i,j), j is the
                        ' mapping row, not the sheet column.
                        Select Case True
                            Case frm.C1FlexGrid1.Rows(j).Item("工作表列名") = "" Or frm.Flex.Cols.IndexOf(CStr(frm.C1FlexGrid1.Rows(j).Item("工作表列名"))) = -1
                            Case IsNothing(frm.Flex.Rows(i).Item(frm.C1FlexGrid1.Rows(j).Item("工作表列名")))
                            Case C1FlexGrid1.Cols(frm.C1FlexGrid1.Rows(j).Item("表格列名")).DataType.ToString = "System.DateTime" And IsDate(frm.Flex.Rows(i).Item(frm.C1FlexGrid1.Rows(j).Item("工作表列名"))) = False
                                Frm公共_报告.RichTextBox1.Text += "工作表单元格(" & i.ToString & "," & j.ToString & ")数据不属于日期类型！" & vbCrLf
                                flag = False
                            Case C1FlexGrid1.Cols(frm.C1FlexGrid1.Rows(j).Item("表格列名")).DataType.ToString = "System.Boolean" And TypeName(frm.Flex.Rows(i).Item(frm.C1FlexGrid1.Rows(j).Item("工作表列名"))) <> "Boolean"
                                Frm公共_报告.RichTextBox1.Text += "工作表单元格(" & i.ToString & "," & j.ToString & ")数据不属于逻辑类型！" & vbCrLf
                                flag = False
                            Case (C1FlexGrid1.Cols(frm.C1FlexGrid1.Rows(j).Item("表格列名")).DataType.ToString = "System.Double" Or C1FlexGrid1.Cols(frm.C1FlexGrid1.Rows(j).Item("表格列名")).DataType.ToString = "System.Int32") And IsNumeric(frm.Flex.Rows(i).Item(frm.C1FlexGrid1.Rows(j).Item("工作表列名"))) = False
                                Frm公共_报告.RichTextBox1.Text += "工作表单元格(" & i.ToString & "," & j.ToString & ")数据不属于数字类型！" & vbCrLf
                                flag = False
                        End Select
                    Next
                Next
                ' Any failed check stops the import before a single insert is made; BtnCancel is
                ' enabled so the report can be closed.
                If flag = False Then
                    Frm公共_报告.BtnCancel.Enabled = True
                    MsgBox("数据关系性检查不通过！请检查...", MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
                Frm公共_报告.RichTextBox1.Text += "数据关系性检查通过！开始导入..." & vbCrLf
                For i = frm.起始行.Value To frm.终止行.Value
                    ' Str builds the SELECT list and Values holds the parameters. OleDb binds ? by
                    ' position, so a value must be added exactly when its ? is appended.
                    Dim Str As String = ""
                    Dim Values As New System.Collections.Generic.List(Of String)
                    Frm公共_报告.RichTextBox1.Text += "正在导入工作表第" & i.ToString & "行..." & vbCrLf
                    For j = 1 To frm.C1FlexGrid1.Rows.Count - 1
                        Select Case True
                            ' 净值 and 净额 add nothing to the SELECT list, whatever the sheet holds.
                            Case frm.C1FlexGrid1.Rows(j).Item("表格列名") = "净值" Or frm.C1FlexGrid1.Rows(j).Item("表格列名") = "净额"
                            ' Unmapped columns and empty cells take the table's defaults; 会计期间, 备注,
                            ' 制单人 and 审核人 get those of a card added now, so the row shows in 固定资产增加.
                            Case frm.C1FlexGrid1.Rows(j).Item("工作表列名") = "" Or frm.Flex.Cols.IndexOf(CStr(frm.C1FlexGrid1.Rows(j).Item("工作表列名"))) = -1
                                ' For captions that 导入默认值 does not handle it returns "", which
                                ' leaves those columns out.
                                Str &= 导入默认值(frm.C1FlexGrid1.Rows(j).Item("表格列名").ToString, Values)
                            Case IsNothing(frm.Flex.Rows(i).Item(frm.C1FlexGrid1.Rows(j).Item("工作表列名")))
                                Str &= 导入默认值(frm.C1FlexGrid1.Rows(j).Item("表格列名").ToString, Values)
                            Case Else
                                ' The grid shows department and account names; the table keeps their codes.
                                Select Case frm.C1FlexGrid1.Rows(j).Item("表格列名").ToString
                                    Case "使用部门"
                                        ' One ? here; its value is added by the shared Add after
                                        ' this Select.
                                        Str &= "(SELECT TOP 1 项目代码 FROM 部门 WHERE 项目全称=?) AS 使用部门,"
                                    Case "固定资产科目", "累计折旧科目", "折旧费用科目"
                                        ' Two ? marks, so the value is added twice (here and
                                        ' below). A cell holding an account code matches on 科目代码,
                                        ' and a cell holding a full name matches on 科目全称.
                                        Str &= "(SELECT TOP 1 科目代码 FROM 会计科目 WHERE 科目全称=? OR 科目代码=?) AS " & frm.C1FlexGrid1.Rows(j).Item("表格列名").ToString & ","
                                        Values.Add(frm.Flex.Rows(i).Item(frm.C1FlexGrid1.Rows(j).Item("工作表列名")).ToString)
                                    Case "累计折旧", "已使用期间数"
                                        ' An imported card starts from these, as a new one does.
                                        Str &= "? AS 期初" & frm.C1FlexGrid1.Rows(j).Item("表格列名").ToString & ",? AS " & frm.C1FlexGrid1.Rows(j).Item("表格列名").ToString & ","
                                        Values.Add(frm.Flex.Rows(i).Item(frm.C1FlexGrid1.Rows(j).Item("工作表列名")).ToString)
                                    Case Else
                                        ' The value is bound as a string; turning it into the
                                        ' column's type is left to the database.
                                        Str &= "? AS " & frm.C1FlexGrid1.Rows(j).Item("表格列名").ToString & ","
                                End Select
                                ' This shared Add supplies the single ? of every branch and the
                                ' last ? of the two-? branches.
                                Values.Add(frm.Flex.Rows(i).Item(frm.C1FlexGrid1.Rows(j).Item("工作表列名")).ToString)
                        End Select
                    Next
                    ' Each sheet row becomes one INSERT whose SELECT TOP 1 draws a single row from
                    ' 账套设置, which always holds exactly one. The ID column is dropped, and the grid
                    ' captions 增加方式 and 入账日期 are renamed to the table columns 变动方式 and 变动日期.
                    Cmd = New OleDbCommand("INSERT INTO 固定资产 " & "SELECT TOP 1 " & Str.Replace("NULL AS ID,", "").Replace("增加方式", "变动方式").Replace("入账日期", "变动日期").TrimEnd(","c) & " FROM 账套设置", FrmLogin.SystemCon)
                    ' Parameters go in Values order, which is the order of the ? marks in Str; the
                    ' "?" name plays no part in binding.
                    For Each Value As String In Values
                        Cmd.Parameters.AddWithValue("?", Value)
                    Next
                    ' Each row is executed on its own, so an error here jumps to the Catch and
                    ' leaves the rows already inserted in the table.
                    Cmd.ExecuteNonQuery()
                    Frm公共_报告.RichTextBox1.Text += "成功" & vbCrLf
                Next
                Frm公共_报告.BtnCancel.Enabled = True
                ' Reloads the form by calling its Shown handler with this click's sender and e.
                Frm固定资产管理_Shown(sender, e)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    '导入时未给出的列：会计期间、备注、制单人、审核人按新增卡片填写，其余取表的默认值
    Private Function 导入默认值(ByVal 列名 As String, ByVal Values As System.Collections.Generic.List(Of String)) As String
        ' Fragments that need a value add it to the caller's Values at the same moment, which
        ' keeps the ? order aligned with Str. For example, a current period shown as "X年Y月" is
        ' stored as "X.Y".
        Select Case 列名
            Case "会计期间"
                Values.Add(FrmMdi.当前期间.Text.Replace("年", ".").Replace("月", ""))
                Return "? AS 会计期间,"
            Case "备注"
                ' Literals need no parameter. An empty 审核人 marks the card as unaudited, which is
                ' the same test 销章 uses.
                Return "'新增' AS 备注,"
            Case "制单人"
                Values.Add(FrmMdi.操作员.Text)
                Return "? AS 制单人,"
            Case "审核人"
                Return "'' AS 审核人,"
        End Select
        ' Any other column gets no fragment and no parameter.
        Return ""
    End Function

#Region "审核"

    ''' <summary>
    ''' Auditing takes two checks: the operator must hold the 固定资产审核 right, and the operator must
    ''' not be the card's 制单人.
    ''' </summary>
    Private Sub 审核_Click(ByVal sender As Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 审核.Click
        Try
            Cmd = New OleDbCommand("SELECT 固定资产审核 FROM 系统登录表 WHERE 用户名称=?", FrmLogin.SystemCon)
            Cmd.Parameters.AddWithValue("用户名称", FrmMdi.操作员.Text)
            If Cmd.ExecuteScalar = False Then
                MsgBox("用户""" & FrmMdi.操作员.Text & """没有固定资产审核的权限！", MsgBoxStyle.Information)
                Exit Sub
            Else
                ' Grid row RowSel maps to Dv1 item RowSel - 1, because grid row 0 is the header.
                ' IIF yields TRUE when the card's 制单人 is the operator.
                Cmd = New OleDbCommand("SELECT IIF(制单人=?,TRUE,FALSE) FROM 固定资产 WHERE ID=" & Dv1.Item(C1FlexGrid1.RowSel - 1).Item("ID").ToString, FrmLogin.SystemCon)
                Cmd.Parameters.AddWithValue("制单人", FrmMdi.操作员.Text)
                If Cmd.ExecuteScalar = True Then
                    MsgBox("制单人与审核人不能同一人", MsgBoxStyle.Exclamation)
                    Exit Sub
                Else
                    Cmd = New OleDbCommand("UPDATE 固定资产 SET 审核人=? " & "WHERE ID=" & Dv1.Item(C1FlexGrid1.RowSel - 1).Item("ID").ToString, FrmLogin.SystemCon)
                    Cmd.Parameters.AddWithValue("审核人", FrmMdi.操作员.Text)
                    Cmd.ExecuteNonQuery()
                    ' Reloads with the current filter kept, so 固定资产变动 does not ask for it again.
                    AddFlex()
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    '销章：审核的反操作，清除审核人
    Private Sub 销章_Click(ByVal sender As Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 销章.Click
        Try
            ' Runs only with a data row selected; row 0 is the header.
            If C1FlexGrid1.RowSel > 0 Then
                Cmd = New OleDbCommand("SELECT 固定资产审核 FROM 系统登录表 WHERE 用户名称=?", FrmLogin.SystemCon)
                Cmd.Parameters.AddWithValue("用户名称", FrmMdi.操作员.Text)
                If Cmd.ExecuteScalar = False Then
                    MsgBox("用户""" & FrmMdi.操作员.Text & """没有固定资产审核的权限！", MsgBoxStyle.Information)
                    Exit Sub
                End If
                ' An empty 审核人 means the card is not audited, so there is nothing to clear.
                If Dv1.Item(C1FlexGrid1.RowSel - 1).Item("审核人").ToString = "" Then
                    MsgBox("该卡片尚未审核！", MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
                Cmd = New OleDbCommand("UPDATE 固定资产 SET 审核人='' WHERE ID=?", FrmLogin.SystemCon)
                Cmd.Parameters.AddWithValue("ID", Dv1.Item(C1FlexGrid1.RowSel - 1).Item("ID"))
                Cmd.ExecuteNonQuery()
                AddFlex()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

#End Region

End Class
