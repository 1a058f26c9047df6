''' <summary>
''' Lets the user build filter conditions over the columns of FilterTable, one condition per row of
''' TableLayoutPanel1, and turns them into a condition string in SQLresult. Each row holds an and/or
''' connector (the first row has none), a column picker, a comparison picker and a value box.
''' Editing any control enables the next one in control order, and editing the last control appends
''' a new row. Once the form's Text differs from the designer text, the first six rows are built.
''' That Text also keys the plans saved in 过滤方案 through FrmLogin.SystemCon, which store the texts of
''' the filled controls joined by line feeds and replay them into the controls by position.
''' </summary>
Public Class Frm公共_过滤
    ''' <summary>
    ''' Built by BtnOK_Click and only meaningful once DialogResult is OK; it stays empty when no row
    ''' has a value.
    ''' </summary>
    Public SQLresult As String
    ''' <summary>
    ''' Must be set before the column picker is opened or OK is pressed: its column names fill the
    ''' picker, and each column's DataType decides how a value is written.
    ''' </summary>
    Friend FilterTable As DataTable '过滤数据源
    ''' <summary>
    ''' Shared by every plan query; each handler assigns a new Cmd before use, and each read loop
    ''' closes the reader when it finishes.
    ''' </summary>
    Private Cmd As OleDb.OleDbCommand, Myreader As OleDb.OleDbDataReader '过滤方案
    '添加定义行
    Private Sub AddRow()
        Try
            Me.TableLayoutPanel1.RowStyles.Add(New RowStyle(SizeType.Absolute, 27))
            ' Callers raise RowCount before calling, so RowCount - 1 is the row being filled; row
            ' one gets no connector, so it has three controls and each later row has four.
            If Me.TableLayoutPanel1.RowCount > 1 Then  '判断是否是第一行
                Dim new_cmb0 As New System.Windows.Forms.ComboBox
                new_cmb0.Size = New System.Drawing.Size(45, 20)
                new_cmb0.Items.AddRange(New Object() {"且", "或"})
                new_cmb0.DropDownStyle = ComboBoxStyle.DropDownList
                new_cmb0.Anchor = AnchorStyles.Right
                ' Starts disabled; Cmb_TextChanged on the previous row's value box enables it.
                new_cmb0.Enabled = False
                Me.TableLayoutPanel1.Controls.Add(new_cmb0, 0, Me.TableLayoutPanel1.RowCount - 1)
                AddHandler new_cmb0.SelectedIndexChanged, AddressOf Cmb_TextChanged
            End If
            Dim new_cmb1 As New System.Windows.Forms.ComboBox
            new_cmb1.Size = New System.Drawing.Size(118, 20)
            new_cmb1.Anchor = AnchorStyles.Right
            ' Only the first row's column picker starts enabled, so it is where the enable chain
            ' begins.
            If Me.TableLayoutPanel1.RowCount > 1 Then new_cmb1.Enabled = False
            Me.TableLayoutPanel1.Controls.Add(new_cmb1, 1, Me.TableLayoutPanel1.RowCount - 1)
            AddHandler new_cmb1.SelectedIndexChanged, AddressOf Cmb_TextChanged
            ' The item list is rebuilt each time it opens, so it follows the current FilterTable.
            AddHandler new_cmb1.DropDown, AddressOf Cmb1_DropDown
            Dim new_cmb2 As New System.Windows.Forms.ComboBox
            new_cmb2.Size = New System.Drawing.Size(91, 20)
            new_cmb2.Items.AddRange(New Object() {"等于", "大于", "小于", "大于等于", "小于等于", "不等于", "包含"})
            new_cmb2.DropDownStyle = ComboBoxStyle.DropDownList
            new_cmb2.Anchor = AnchorStyles.Right
            new_cmb2.Enabled = False
            Me.TableLayoutPanel1.Controls.Add(new_cmb2, 2, Me.TableLayoutPanel1.RowCount - 1)
            AddHandler new_cmb2.SelectedIndexChanged, AddressOf Cmb_TextChanged

            Dim new_cmb3 As New TextBox
            new_cmb3.Size = New System.Drawing.Size(159, 20)
            new_cmb3.Anchor = AnchorStyles.Right
            new_cmb3.Enabled = False
            Me.TableLayoutPanel1.Controls.Add(new_cmb3, 3, Me.TableLayoutPanel1.RowCount - 1)
            AddHandler new_cmb3.TextChanged, AddressOf Cmb_TextChanged
            AddHandler new_cmb3.Enter, AddressOf Cmb_Enter
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    '进入时转换输入法
    Private Sub Cmb_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Switches the input method for the focused value box through FrmMdi, using its native
        ' window handle.
        FrmMdi.ChangeControlIme(sender.Handle)
    End Sub
    '操作过滤控件改变
    Private Sub Cmb_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ' Relies on Controls order matching creation order: the last control is the newest
            ' row's value box, so editing it appends one more row.
            If Me.TableLayoutPanel1.Controls.IndexOf(sender) >= Me.TableLayoutPanel1.Controls.Count - 1 Then  '判断是否是最后一个控件
                Me.TableLayoutPanel1.RowCount += 1
                AddRow()
                Me.TableLayoutPanel1.Height += 27
            End If
            ' Enables the control created right after the sender. For example, the first-row
            ' column picker (index 0) enables the comparison picker (index 1), and the first-row
            ' value box (index 2) enables the second row's connector (index 3).
            Me.TableLayoutPanel1.Controls.Item(Me.TableLayoutPanel1.Controls.IndexOf(sender) + 1).Enabled = True
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub BtnAllClear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnAllClear.Click '清除所有过滤条件控件
        Try
            ' Resets to one row before removing the controls, so the rebuild below starts counting
            ' from row one.
            Me.TableLayoutPanel1.RowCount = 1
            Me.TableLayoutPanel1.Height = 27
            Me.TableLayoutPanel1.Controls.Clear()
            ' Re-runs the row builder: unless the Text is still the designer name, this gives six
            ' rows, i.e. 3 + 5 × 4 = 23 controls.
            Frm过滤_TextChanged(sender, e)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub Cmb1_DropDown(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            sender.Items.Clear()
            Dim i As Short
            For i = 0 To FilterTable.Columns.Count - 1
                ' The ID column is never offered as a filter column.
                If FilterTable.Columns.Item(i).ColumnName <> "ID" Then
                    sender.Items.Add(FilterTable.Columns.Item(i).ColumnName)
                End If
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub Frm过滤_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.TextChanged
        Try
            '第一行自动选择
            If Me.Text <> "Frm过滤" Then
                AddRow()
                ' Five extra rows, each preceded by a RowCount increment and followed by 27 more
                ' pixels of panel height.
                For i As Short = 1 To 5
                    Me.TableLayoutPanel1.RowCount += 1
                    AddRow()
                    Me.TableLayoutPanel1.Height += 27
                Next
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    '保存方案
    Private Sub 保存方案_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 保存方案.Click
        Try
            Dim ReadStr As String = "" : Dim i As Short
            ' Walks the controls in index order and keeps only enabled, non-empty ones, so the
            ' stored string lists connector, column, comparison and value texts row after row.
            For i = 0 To Me.TableLayoutPanel1.Controls.Count - 1
                If Me.TableLayoutPanel1.Controls(i).Enabled And Me.TableLayoutPanel1.Controls(i).Text <> "" Then ReadStr += Me.TableLayoutPanel1.Controls(i).Text & vbLf
            Next
            ' Drops the trailing line feed so that splitting on load yields no empty last entry.
            ReadStr = ReadStr.TrimEnd(vbLf)
            If ReadStr <> "" Then
                Dim strResult As String = InputBox("将方案保存为：", "保存方案", Me.Planname.Text)
                ' A cancelled or empty name aborts without saving.
                If strResult = "" Then Exit Sub
                ' A name already in the list becomes an UPDATE after confirmation; otherwise a new
                ' record is inserted and the name is added to the list.
                If Me.Planname.FindStringExact(strResult) <> -1 Then
                    If MsgBox("方案""" & strResult & """已存在，是否覆盖？", MsgBoxStyle.YesNo + MsgBoxStyle.Information) = MsgBoxResult.No Then Exit Sub '存在相同方案
                    Me.Cmd = New System.Data.OleDb.OleDbCommand("UPDATE 过滤方案 SET 过滤条件=? WHERE  所属窗体=? AND 方案名称=?", FrmLogin.SystemCon)
                    ' OleDb parameters bind by position, so the AddWithValue order must follow the
                    ' ? order: condition, form, name here, but form, name, condition for the
                    ' insert.
                    Me.Cmd.Parameters.AddWithValue("?", ReadStr)
                    Me.Cmd.Parameters.AddWithValue("?", Me.Text)
                    Me.Cmd.Parameters.AddWithValue("?", strResult)
                Else
                    Me.Cmd = New System.Data.OleDb.OleDbCommand("INSERT INTO  过滤方案(所属窗体,方案名称,过滤条件) values (?,?,?)", FrmLogin.SystemCon)
                    Me.Cmd.Parameters.AddWithValue("?", Me.Text)
                    Me.Cmd.Parameters.AddWithValue("?", strResult)
                    Me.Cmd.Parameters.AddWithValue("?", ReadStr)
                    Me.Planname.Items.Add(strResult)
                End If
                Me.Cmd.ExecuteNonQuery()
                MsgBox("保存成功！", MsgBoxStyle.Information)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    '过滤方案下拉列表
    Private Sub Planname_DropDown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Planname.DropDown
        Try
            ' Reloaded on every drop-down, so the list shows only plans owned by this form's Text.
            Me.Planname.Items.Clear()
            Me.Cmd = New System.Data.OleDb.OleDbCommand("SELECT 方案名称 FROM 过滤方案 where 所属窗体=?", FrmLogin.SystemCon)
            Me.Cmd.Parameters.AddWithValue("?", Me.Text)
            Me.Myreader = Me.Cmd.ExecuteReader
            While (Me.Myreader.Read)
                Me.Planname.Items.Add(Me.Myreader.Item("方案名称"))
            End While
            Me.Myreader.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    '过滤方案选择
    Private Sub Planname_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Planname.SelectedIndexChanged
        Try
            Me.删除方案.Enabled = True
            ' Clearing first rebuilds empty, disabled rows, so the saved texts fill controls
            ' starting from index 0.
            BtnAllClear_Click(sender, e)
            Me.Cmd = New System.Data.OleDb.OleDbCommand("SELECT 过滤条件 FROM 过滤方案 WHERE 所属窗体=? AND 方案名称=?", FrmLogin.SystemCon)
            Me.Cmd.Parameters.AddWithValue("?", Me.Text)
            Me.Cmd.Parameters.AddWithValue("?", Me.Planname.Text)
            Me.Myreader = Me.Cmd.ExecuteReader
            Dim i As Short, strline As String
            While (Me.Myreader.Read)
                i = 0
                ' Each stored line goes to the control at the same position, which is then
                ' enabled; a saved first row of column, comparison and value fills indices 0, 1
                ' and 2.
                For Each strline In Me.Myreader.Item("过滤条件").Split(CChar(vbLf))
                    Me.TableLayoutPanel1.Controls.Item(i).Text = strline
                    Me.TableLayoutPanel1.Controls.Item(i).Enabled = True
                    i += 1
                Next
            End While
            Me.Myreader.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub 删除方案_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 删除方案.Click
        Try
            If Me.Planname.Text <> "" Then
                If MsgBox("确定删除方案""" & Me.Planname.Text & """吗？", MsgBoxStyle.YesNo + MsgBoxStyle.Information) = MsgBoxResult.Yes Then
                    ' Deletes only the plan that matches both the name and this form's Text.
                    Me.Cmd = New System.Data.OleDb.OleDbCommand("DELETE * FROM 过滤方案 WHERE 方案名称=? AND 所属窗体=?", FrmLogin.SystemCon)
                    Me.Cmd.Parameters.AddWithValue("?", Me.Planname.Text)
                    Me.Cmd.Parameters.AddWithValue("?", Me.Text)
                    Me.Cmd.ExecuteNonQuery()
                    ' Removes by SelectedIndex, so the list entry dropped is the one currently
                    ' selected.
                    Me.Planname.Items.RemoveAt(Me.Planname.SelectedIndex)
                    BtnAllClear_Click(sender, e)
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        Try
            Me.SQLresult = ""
            Dim i As Short
            '建立过滤条件
            For i = 0 To Me.TableLayoutPanel1.Controls.Count - 1
                ' A condition is emitted only for an enabled, filled value box in column 3. The
                ' rest of its row is reached by offsets: i-1 is the comparison, i-2 the column and
                ' i-3 the connector.
                If Me.TableLayoutPanel1.Controls(i).Enabled And Me.TableLayoutPanel1.Controls(i).Text <> "" And Me.TableLayoutPanel1.GetColumn(Me.TableLayoutPanel1.Controls(i)) = 3 Then
                    ' The first row's value box is index 2, so any i above 2 belongs to a later
                    ' row, which has its connector at i-3.
                    If i > 2 Then  '到第二行时加入且或关系
                        Me.SQLresult += Me.TableLayoutPanel1.Controls(i - 3).Text.Replace("且", " AND ").Replace("或", " OR ")
                    End If
                    '比较关系转换为运算符（只转换比较关系，列名与值不变）
                    Dim 运算符 As String = Me.TableLayoutPanel1.Controls(i - 1).Text.Replace("包含", " LIKE ").Replace("不等于", " <> ").Replace("大于等于", " >= ").Replace("小于等于", " <= ").Replace("等于", " = ").Replace("大于", " > ").Replace("小于", " < ")
                    ' The operator mapping above replaces longer phrases before their substrings
                    ' (不等于 and 大于等于 before 等于); otherwise 不等于 would turn into 不 = . 包含 skips type
                    ' handling and always becomes a quoted LIKE pattern.
                    If Me.TableLayoutPanel1.Controls(i - 1).Text <> "包含" Then
                        ' Looks up the chosen column's DataType by name to choose the literal
                        ' form.
                        Dim tmpStr As String = Me.FilterTable.Columns(Me.TableLayoutPanel1.Controls(i - 2).Text).DataType.ToString
                        If tmpStr = "System.DateTime" Then
                            ' The parse result is discarded. It only raises an exception for an
                            ' unparsable value, which the Catch reports, leaving DialogResult
                            ' unset so the dialog stays open.
                            Date.Parse(Me.TableLayoutPanel1.Controls(i).Text)
                            ' Dates are wrapped in # delimiters, with the column name in brackets.
                            Me.SQLresult += "[" & Me.TableLayoutPanel1.Controls(i - 2).Text & "]" & 运算符 & "#" & Me.TableLayoutPanel1.Controls(i).Text & "#"
                        ElseIf tmpStr = "System.Double" OrElse tmpStr = "System.Int32" Then
                            Double.Parse(Me.TableLayoutPanel1.Controls(i).Text)
                            ' Numbers are appended unquoted: column 数量, comparison 大于 and value 5
                            ' give [数量] > 5.
                            Me.SQLresult += "[" & Me.TableLayoutPanel1.Controls(i - 2).Text & "]" & 运算符 & Me.TableLayoutPanel1.Controls(i).Text
                        Else
                            ' Other types are single-quoted with embedded quotes doubled, so a'b
                            ' becomes 'a''b'.
                            Me.SQLresult += "[" & Me.TableLayoutPanel1.Controls(i - 2).Text & "]" & 运算符 & "'" & Me.TableLayoutPanel1.Controls(i).Text.Replace("'", "''") & "'"
                        End If
                    Else
                        ' The value is wrapped in % on both sides, so it matches anywhere in the
                        ' column text.
                        Me.SQLresult += "[" & Me.TableLayoutPanel1.Controls(i - 2).Text & "]" & 运算符 & "'%" & Me.TableLayoutPanel1.Controls(i).Text.Replace("'", "''") & "%'"
                    End If
                End If
            Next
            '首个条件前的且或去掉
            If Me.SQLresult.StartsWith(" AND ") Or Me.SQLresult.StartsWith(" OR ") Then
                ' This happens when the first row is left empty, so the first condition emitted
                ' came from a later row and carries its connector.
                Me.SQLresult = Me.SQLresult.Remove(0, 4)
            End If
            ' Tells the caller that SQLresult is ready to use.
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
