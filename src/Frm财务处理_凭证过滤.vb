' Builds a WHERE clause for queries on the 记账凭证 table from rows of combo boxes the user fills in,
' and saves named sets of those conditions per window title in the 过滤方案 table. Each row of
' TableLayoutPanel1 holds connector, field, operator and value combos. Because the first row has
' no connector, its Controls entries are 0 to 2 and each later row adds four, so every handler
' finds related combos by offsetting a control's index. Filling a combo enables the next one, and
' filling the last one adds a row. The grid appears only once the title changes to something other
' than "Frm过滤", and BtnOK leaves the clause in SQLresult.
Imports System.Data.OleDb
Public Class Frm财务处理_凭证过滤
    ''' <summary>
    ''' Holds either an empty string or a string starting with " WHERE ", set by BtnOK_Click just
    ''' before the dialog returns OK.
    ''' </summary>
    Public SQLresult As String

    ''' <summary>
    ''' Filled on Load with a query that matches no rows, so it holds only the column names and .NET
    ''' types used to format each condition's value.
    ''' </summary>
    Dim FilterTable As New DataTable '仅用于获取各个关键字的类型，凭证数据表里有很多冗余的空间

    ''' <summary>
    ''' Shared by every handler that queries FrmLogin.SystemCon; each reader is closed right after
    ''' its loop.
    ''' </summary>
    Dim Cmd As OleDbCommand
    Dim Myreader As OleDbDataReader

    ''' <summary>
    ''' Appends one condition row at index RowCount - 1, so callers raise RowCount first, except for
    ''' the very first row where RowCount is already 1.
    ''' </summary>
    Private Sub AddRow()
        Try
            ' One 27-pixel style is added per row, which matches the 27 the callers add to the
            ' panel height.
            TableLayoutPanel1.RowStyles.Add(New Windows.Forms.RowStyle(SizeType.Absolute, 27))
            ' Only rows after the first get a connector in column 0; the first row starts with the
            ' field combo.
            If TableLayoutPanel1.RowCount > 1 Then
                Dim Cmb0 As New ComboBox
                Cmb0.Size = New Size(45, 20)
                Cmb0.Items.AddRange(New Object() {"且", "或"})
                Cmb0.DropDownStyle = ComboBoxStyle.DropDownList
                Cmb0.Anchor = AnchorStyles.Right      '此属性使控件尺寸和位置随父容器的改变而改变
                Cmb0.Enabled = False
                TableLayoutPanel1.Controls.Add(Cmb0, 0, TableLayoutPanel1.RowCount - 1)
                AddHandler Cmb0.SelectedIndexChanged, AddressOf Cmb_TextChanged '绑定事件 
            End If
            Dim Cmb1 As New ComboBox
            Cmb1.Size = New Size(118, 20)
            Cmb1.Anchor = AnchorStyles.Right
            ' On the first row the field combo starts enabled so the user has somewhere to begin;
            ' on later rows it waits for the connector.
            If TableLayoutPanel1.RowCount > 1 Then Cmb1.Enabled = False
            TableLayoutPanel1.Controls.Add(Cmb1, 1, TableLayoutPanel1.RowCount - 1)
            AddHandler Cmb1.SelectedIndexChanged, AddressOf Cmb_TextChanged
            AddHandler Cmb1.DropDown, AddressOf Cmb1_DropDown
            Dim Cmb2 As New ComboBox
            Cmb2.Size = New Size(91, 20)
            Cmb2.Items.AddRange(New Object() {"等于", "大于", "小于", "大于等于", "小于等于", "不等于", "包含"})
            Cmb2.DropDownStyle = ComboBoxStyle.DropDownList
            Cmb2.Anchor = AnchorStyles.Right
            Cmb2.Enabled = False
            TableLayoutPanel1.Controls.Add(Cmb2, 2, TableLayoutPanel1.RowCount - 1)
            AddHandler Cmb2.SelectedIndexChanged, AddressOf Cmb_TextChanged
            Dim Cmb3 As New ComboBox
            Cmb3.Size = New Size(159, 20)
            Cmb3.Anchor = AnchorStyles.Right
            Cmb3.Enabled = False
            TableLayoutPanel1.Controls.Add(Cmb3, 3, TableLayoutPanel1.RowCount - 1)
            AddHandler Cmb3.TextChanged, AddressOf Cmb_TextChanged
            AddHandler Cmb3.Enter, AddressOf Cmb_Enter
            AddHandler Cmb3.DropDown, AddressOf Cmb3_DropDown
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Passes the value combo's window handle to FrmMdi.ChangeControlIme whenever that combo
    ''' receives focus.
    ''' </summary>
    Private Sub Cmb_Enter(ByVal sender As Object, ByVal e As System.EventArgs)
        FrmMdi.ChangeControlIme(sender.Handle)
    End Sub

    ''' <summary>
    ''' Drives the fill-in order: any change in a combo enables the control that follows it in the
    ''' Controls collection.
    ''' </summary>
    Private Sub Cmb_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            If TableLayoutPanel1.Controls.IndexOf(sender) >= TableLayoutPanel1.Controls.Count - 1 Then
                TableLayoutPanel1.RowCount += 1
                AddRow()
                TableLayoutPanel1.Height += 27
            End If
            TableLayoutPanel1.Controls.Item(TableLayoutPanel1.Controls.IndexOf(sender) + 1).Enabled = True
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Resets the grid to a single row, removes every combo and then rebuilds the default six empty
    ''' rows through the title handler.
    ''' </summary>
    Private Sub BtnAllClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAllClear.Click
        Try
            TableLayoutPanel1.RowCount = 1
            TableLayoutPanel1.Height = 27
            TableLayoutPanel1.Controls.Clear()
            ' The title is not "Frm过滤" at this point, so the call rebuilds six rows starting from
            ' RowCount = 1.
            Frm过滤_TextChanged(sender, e)       '刷新过滤条件
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilt on each drop-down from FilterTable, so the field list always matches the columns
    ''' that BtnOK can resolve.
    ''' </summary>
    Private Sub Cmb1_DropDown(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            sender.Items.Clear()
            For i As Int16 = 0 To FilterTable.Columns.Count - 1
                If FilterTable.Columns(i).ColumnName <> "ID" Then
                    sender.Items.Add(FilterTable.Columns(i).ColumnName)
                End If
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Suggests values for the value combo by listing the distinct stored values of the chosen
    ''' field. This happens only in the "会计分录序时簿" window and only for five text-like fields; any
    ''' other field gets an empty list.
    ''' </summary>
    Private Sub Cmb3_DropDown(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            ' Two places back in the Controls order is the field combo of the same row, with the
            ' operator combo in between.
            Dim Previous = TableLayoutPanel1.Controls.Item(TableLayoutPanel1.Controls.IndexOf(sender) - 2).Text
            sender.Items.Clear()
            If Me.Text = "会计分录序时簿" And (Previous = "会计期间" Or Previous = "凭证字" Or Previous = "制单人" Or Previous = "审核人" Or Previous = "过账人") Then
                Cmd = New OleDbCommand("SELECT DISTINCT " & Previous & " FROM 记账凭证", FrmLogin.SystemCon)
                Myreader = Cmd.ExecuteReader
                While Myreader.Read
                    sender.Items.Add(Myreader(Previous))
                    sender.FindStringExact(sender.Text)
                End While
                Myreader.Close()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Column order here sets the order of names offered in every field combo.
    ''' </summary>
    Private Sub Frm凭证过滤_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Adp As New OleDbDataAdapter
        Adp.SelectCommand = New OleDbCommand("SELECT 日期,会计期间,凭证字,凭证号,摘要,科目代码,借方金额,贷方金额,制单人,审核人,过账人 FROM 记账凭证 WHERE ID=0", FrmLogin.SystemCon)
        Adp.Fill(FilterTable)
    End Sub

    ''' <summary>
    ''' Building the grid here makes the caller's title both the trigger for the rows and the key
    ''' under which filter plans are saved.
    ''' </summary>
    Private Sub Frm过滤_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.TextChanged '在窗体标题改变时刷新
        Try
            If Me.Text <> "Frm过滤" Then
                AddRow()
                ' Five more rows after the first, giving six in all; further rows appear only
                ' through Cmb_TextChanged.
                For i As Int16 = 1 To 5       '为构造方便影响美观，默认显示6行
                    TableLayoutPanel1.RowCount += 1
                    AddRow()
                    TableLayoutPanel1.Height += 27
                Next
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Saves the text of every enabled, non-empty combo in Controls order, joined by line feeds,
    ''' under the window title and a plan name.
    ''' </summary>
    Private Sub 保存方案_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 保存方案.Click
        Try
            Dim sqlstr As String = ""
            For i As Int16 = 0 To TableLayoutPanel1.Controls.Count - 1
                If TableLayoutPanel1.Controls.Item(i).Enabled = True And TableLayoutPanel1.Controls.Item(i).Text <> "" Then
                    sqlstr = sqlstr + TableLayoutPanel1.Controls.Item(i).Text + vbLf
                End If
            Next
            ' Removes the line feed left after the last value, so splitting on load yields no
            ' empty trailing entry.
            sqlstr = sqlstr.TrimEnd(vbLf)
            If sqlstr <> "" Then
                Dim Name As String = InputBox("将方案保存为：", "保存方案", Planname.Text)
                If Name <> "" Then
                    ' Whether to update or insert is decided from the names currently in the
                    ' Planname list, not from a fresh database query.
                    If Planname.FindStringExact(Name) <> -1 Then   '若已存在
                        If MsgBox("方案""" & Name & """已存在，是否覆盖？", MsgBoxStyle.Information + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                            Exit Sub
                        End If
                        Cmd = New OleDbCommand("UPDATE 过滤方案 SET 过滤条件=? WHERE  所属窗体=? AND 方案名称=?", FrmLogin.SystemCon)
                        Cmd.Parameters.AddWithValue("@过滤条件", sqlstr)
                        Cmd.Parameters.AddWithValue("@所属窗体", Me.Text)
                        Cmd.Parameters.AddWithValue("@方案名称", Name)
                    Else
                        ' The new name is added to the list too, so a second save under that name
                        ' in the same session asks before overwriting.
                        Cmd = New OleDbCommand("INSERT INTO  过滤方案(所属窗体,方案名称,过滤条件) values (?,?,?)", FrmLogin.SystemCon)
                        Cmd.Parameters.AddWithValue("@所属窗体", Me.Text)
                        Cmd.Parameters.AddWithValue("@方案名称", Name)
                        Cmd.Parameters.AddWithValue("@过滤条件", sqlstr)
                        Planname.Items.Add(Name)
                    End If
                    Cmd.ExecuteNonQuery()
                    MsgBox("保存成功！", MsgBoxStyle.Information)
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Reloads the list from the database on every drop-down, limited to plans saved under the
    ''' current window title.
    ''' </summary>
    Private Sub Planname_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Planname.DropDown
        Try
            Planname.Items.Clear()
            Cmd = New OleDbCommand("SELECT 方案名称 FROM 过滤方案 where 所属窗体=?", FrmLogin.SystemCon)
            Cmd.Parameters.AddWithValue("@所属窗体", Me.Text)
            Myreader = Cmd.ExecuteReader
            While Myreader.Read '获取该窗体下各方案
                Planname.Items.Add(Myreader("方案名称"))
            End While
            Myreader.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Loads a plan by clearing the grid to six empty rows and then writing the stored values back
    ''' into controls 0, 1, 2 and so on, in the order they were saved.
    ''' </summary>
    Private Sub Planname_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Planname.SelectedIndexChanged
        Try
            删除方案.Enabled = True
            BtnAllClear_Click(sender, e) '清空窗体控件
            Cmd = New OleDbCommand("SELECT 过滤条件 FROM 过滤方案 WHERE 所属窗体=? AND 方案名称=?", FrmLogin.SystemCon)
            Cmd.Parameters.AddWithValue("@所属窗体", Me.Text)
            Cmd.Parameters.AddWithValue("@方案名称", Planname.Text)
            Myreader = Cmd.ExecuteReader
            While Myreader.Read
                Dim i As Int16 = 0
                ' Setting each Text raises the combos' change events, which enable the next
                ' control and add rows as the values move past the last one.
                For Each str As String In Myreader("过滤条件").Split(ControlChars.Lf)
                    TableLayoutPanel1.Controls.Item(i).Text = str
                    TableLayoutPanel1.Controls.Item(i).Enabled = True
                    i += 1
                Next
            End While
            Myreader.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the selected plan for this window only, then removes it from the list and clears the
    ''' grid.
    ''' </summary>
    Private Sub 删除方案_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 删除方案.Click
        Try
            If Planname.Text <> "" Then
                If MsgBox("确定删除方案""" & Planname.Text & """吗？", MsgBoxStyle.YesNo + MsgBoxStyle.Information) = MsgBoxResult.Yes Then
                    Cmd = New OleDbCommand("DELETE * FROM 过滤方案 WHERE 方案名称=? AND 所属窗体=?", FrmLogin.SystemCon)
                    Cmd.Parameters.AddWithValue("@方案名称", Planname.Text)
                    Cmd.Parameters.AddWithValue("@所属窗体", Me.Text)
                    Cmd.ExecuteNonQuery()
                    Planname.Items.RemoveAt(Planname.SelectedIndex)
                    BtnAllClear_Click(sender, e)           '清空过滤条件
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Turns the value cells that are filled in into SQL. Row 1 "凭证字 等于 记" gives "[凭证字] = '记'". Row
    ''' 2 "且 借方金额 大于 100" then adds " and [借方金额] &gt; 100".
    ''' </summary>
    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        Try
            SQLresult = ""
            For i As Int16 = 0 To TableLayoutPanel1.Controls.Count - 1
                ' Only the value combo in column 3 triggers output; the connector, field and
                ' operator of that row are read backward from it.
                If TableLayoutPanel1.Controls.Item(i).Enabled = True And TableLayoutPanel1.Controls.Item(i).Text <> "" And TableLayoutPanel1.GetColumn(TableLayoutPanel1.Controls.Item(i)) = 3 Then '过滤按第四列指定的条件
                    ' Index 2 is the first row's value, which has no connector. For a later row's
                    ' value at i, the connector sits at i - 3, as with 3 for value 6.
                    If i > 2 Then
                        SQLresult = SQLresult + TableLayoutPanel1.Controls.Item(i - 3).Text.Replace("且", " and ").Replace("或", " or ")   '连接符
                    End If
                    ' Rejects a field name typed in by hand that is not a FilterTable column, by
                    ' throwing an exception that the Catch below shows as a message.
                    Dim FieldName As String = FilterColumnName(TableLayoutPanel1.Controls.Item(i - 2).Text)
                    ' Only the operator's words become SQL, so field names and values keep theirs. Longer
                    ' operators go before the ones they contain: "大于等于" becomes " >= ", not "大于 = ".
                    Dim 运算符 As String = TableLayoutPanel1.Controls.Item(i - 1).Text.Replace("包含", " like ").Replace("不等于", " <> ").Replace("大于等于", " >= ").Replace("小于等于", " <= ").Replace("等于", " = ").Replace("大于", " > ").Replace("小于", " < ")
                    ' For 包含 the value is always quoted, whatever the column type.
                    If TableLayoutPanel1.Controls.Item(i - 1).Text <> "包含" Then
                        ' The .NET type of the column decides how the value is written: as a
                        ' #-delimited date, as an unquoted number, or as a quoted string.
                        Dim Myvartype As String = FilterTable.Columns(FieldName).DataType.ToString '获取SQL关键字类型
                        If Myvartype = "System.DateTime" Then
                            ' The value is parsed in the current culture but written in invariant
                            ' culture. Typing "2024/3/5" gives "#2024-03-05 00:00:00#".
                            SQLresult = SQLresult & "[" & FieldName & "]" & 运算符 & "#" & Date.Parse(TableLayoutPanel1.Controls.Item(i).Text).ToString("yyyy-MM-dd HH:mm:ss", Globalization.CultureInfo.InvariantCulture) & "#" '添加日期型过滤条件
                        ElseIf Myvartype = "System.Double" OrElse Myvartype = "System.Int32" OrElse Myvartype = "System.Double" Then
                            ' Round-trip format with invariant culture, so the number keeps its
                            ' full precision and always uses "." as the decimal point.
                            SQLresult = SQLresult & "[" & FieldName & "]" & 运算符 & Double.Parse(TableLayoutPanel1.Controls.Item(i).Text).ToString("R", Globalization.CultureInfo.InvariantCulture)  '添加数值型过滤条件
                        Else
                            ' Doubling single quotes keeps a value such as O'Neil inside its
                            ' string literal as 'O''Neil'.
                            SQLresult = SQLresult & "[" & FieldName & "]" & 运算符 & "'" & TableLayoutPanel1.Controls.Item(i).Text.Replace("'", "''") & "'"   '默认是字符串或其他
                        End If
                    Else '包含处理
                        ' The value is wrapped in % wildcards.
                        SQLresult = SQLresult & "[" & FieldName & "]" & 运算符 & "'%" & TableLayoutPanel1.Controls.Item(i).Text.Replace("'", "''") & "%'"
                    End If
                End If
            Next
            ' Each checked status button appends " AND 过账标志=..." or " AND 审核标志=..."; "全部"
            ' appends nothing.
            SQLresult = SQLresult + _
                r11.Checked.ToString.Replace("False", "").Replace("True", " AND 过账标志=False") + _
                r12.Checked.ToString.Replace("True", " AND 过账标志=True").Replace("False", "") + _
                r21.Checked.ToString.Replace("False", "").Replace("True", " AND 审核标志=False") + _
                r22.Checked.ToString.Replace("True", " AND 审核标志=True").Replace("False", "")
            ' With no condition in the first row the string starts with a connector, so the first
            ' four characters are cut. Example: " AND 过账标志=False AND 审核标志=False" becomes
            ' " 过账标志=False AND 审核标志=False".
            If SQLresult.StartsWith(" AND ") Or SQLresult.StartsWith(" and ") Or SQLresult.StartsWith(" or ") Then SQLresult = SQLresult.Remove(0, 4)
            ' A clause that ends up empty stays empty, so the caller can append SQLresult to its
            ' query unchanged.
            If SQLresult <> "" Then SQLresult = " WHERE " + SQLresult
            '赋值并退出
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Catch ex As Exception
            ' If a date or number does not parse, the message is shown and DialogResult is never
            ' set, so the dialog stays open for correction.
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Turns a field combo's text into a column name, accepting only names that exist in
    ''' FilterTable.
    ''' </summary>
    Private Function FilterColumnName(ByVal text As String) As String
        If Not FilterTable.Columns.Contains(text) Then
            Throw New ArgumentException("未知的过滤内容：" & text)
        End If
        Return FilterTable.Columns(text).ColumnName
    End Function

End Class
