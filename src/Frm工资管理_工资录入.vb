Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports C1.Win.C1FlexGrid

''' <summary>
''' 工资录入和计件工资共用的窗口（默认实例，按 Text 区分，Text 改变时重新载入）。
''' 工资录入：所选月份的 工资表 行连 人事档案，列取 列属性（所属窗体 工资录入，由工资项目写入）；“人事项目”类
''' 项目取 人事档案 的同名列，只读；有计算公式的项目由公式算出（计算，或改动一行后自动算该行），只读。
''' 计件工资：所选月份每个职员的 产品、工序、数量、废品数量（表 计件工资），按 工价 计价：
''' 金额 = 数量 × 工价 − 废品数量 × 废扣工价；保存时每人合计写入工资项目“计件工资”（有此数值项目时）。
''' 只有 工资管理当前期间 可以修改，已结账的月份只读。
''' </summary>
Public Class Frm工资管理_工资录入
    Dim Cmd As OleDbCommand
    Dim Myreader As OleDbDataReader
    ''' <summary>
    ''' Rebuilt by every AddFlex. Dv1 is the grid's data source, so data row r of the grid (row 0 is
    ''' the header) is Dv1(r - 1), following any filter.
    ''' </summary>
    Friend MyTable As DataTable
    Friend Dv1 As DataView
    ''' <summary>
    ''' Period stored as year.month. Month 3 gives .03 and month 10 gives .1, which later displays
    ''' as ".10".
    ''' </summary>
    Dim 当前期间 As Double
    ''' <summary>
    ''' Each entry is {column name, formula, data type}, in 工资项目 sort order. Because 计算行 follows
    ''' this order, a formula can use results computed earlier for the same row.
    ''' </summary>
    Dim 公式 As New List(Of String())
    ''' <summary>
    ''' Keyed by 产品 &amp; Tab &amp; 工序; each value is {工价, 废扣工价}.
    ''' </summary>
    Dim 工价表 As New Dictionary(Of String, Double())
    ''' <summary>
    ''' A single script control evaluates every formula in this window.
    ''' </summary>
    Dim Script As New AxMSScriptControl.AxScriptControl
    Dim Frm过滤 As New Frm公共_过滤
    Dim CmbCp, CmbGx As C1.Win.C1Input.C1DropDownControl

    Private Sub Frm工资录入_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        刷新月份()
    End Sub

    '默认实例被 FrmMain 改了标题（工资录入/计件工资）时重新载入
    Private Sub Frm工资录入_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.TextChanged
        ' Skipped before the handle exists because Load performs the first refresh; afterwards a
        ' title switch reloads the months for the other table.
        If Me.IsHandleCreated Then 刷新月份()
    End Sub

    ''' <summary>
    ''' 月份列表：已有数据的以前月份和当前期间，默认选当前期间。
    ''' </summary>
    Private Sub 刷新月份()
        Try
            Cmd = New OleDbCommand("SELECT 工资管理当前期间 FROM 账套设置", FrmLogin.SystemCon)
            当前期间 = CDbl(Format(CDate(Cmd.ExecuteScalar), "yyyy.MM"))
            Cmb月份.Items.Clear()
            ' Lists only earlier months that have data. The current period is appended last even
            ' when it has no rows, so it is always available and selected by default.
            Cmd = New OleDbCommand("SELECT DISTINCT 月份 FROM " & IIf(Me.Text = "计件工资", "计件工资", "工资表") & " WHERE 月份>0 AND 月份<? ORDER BY 月份", FrmLogin.SystemCon)
            Cmd.Parameters.AddWithValue("@月份", 当前期间)
            Myreader = Cmd.ExecuteReader
            While Myreader.Read
                ' "0.00" keeps two month digits, so year.1 displays as year.10, and CDbl in
                ' AddFlex parses it back to the same number.
                Cmb月份.Items.Add(Format(CDbl(Myreader("月份")), "0.00"))
            End While
            Myreader.Close()
            Cmb月份.Items.Add(Format(当前期间, "0.00"))
            ' Changing the index raises SelectedIndexChanged, which loads the grid through
            ' AddFlex.
            Cmb月份.SelectedIndex = Cmb月份.Items.Count - 1
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Cmb月份_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cmb月份.SelectedIndexChanged
        If Cmb月份.SelectedIndex <> -1 Then AddFlex()
    End Sub

    Friend Sub AddFlex()
        Try
            Dim 月份 As Double = CDbl(Cmb月份.Text)
            Dim Adp As New OleDbDataAdapter
            MyTable = New DataTable
            公式.Clear()
            If Me.Text = "计件工资" Then
                默认列属性()
                Adp.SelectCommand = New OleDbCommand("SELECT 计件工资.ID,计件工资.人事档案ID,人事档案.职员代码,人事档案.职员姓名,人事档案.部门,计件工资.产品,计件工资.工序,计件工资.数量,计件工资.废品数量 FROM 计件工资 INNER JOIN 人事档案 ON 计件工资.人事档案ID=人事档案.ID WHERE 计件工资.月份=? ORDER BY 人事档案.职员代码,计件工资.ID", FrmLogin.SystemCon)
                Adp.SelectCommand.Parameters.AddWithValue("@月份", 月份)
                Adp.Fill(MyTable)
                ' These three columns are not stored in 计件工资; 计价 fills them from 工价表 for each row.
                MyTable.Columns.Add("工价", GetType(Double))
                MyTable.Columns.Add("废扣工价", GetType(Double))
                MyTable.Columns.Add("金额", GetType(Double))
                工价表.Clear()
                Cmd = New OleDbCommand("SELECT 产品,工序,工价,废扣工价 FROM 工价", FrmLogin.SystemCon)
                Myreader = Cmd.ExecuteReader
                While Myreader.Read
                    工价表(Myreader("产品") & vbTab & Myreader("工序")) = New Double() {Val(Myreader("工价") & ""), Val(Myreader("废扣工价") & "")}
                End While
                Myreader.Close()
                For Each R As DataRow In MyTable.Rows
                    计价(R)
                Next
            Else
                '列取 列属性；人事项目 取自 人事档案
                Dim Fields As String = ""
                Cmd = New OleDbCommand("SELECT 列名,数据类型 FROM 列属性 WHERE 所属窗体=? ORDER BY 排序", FrmLogin.SystemCon)
                Cmd.Parameters.AddWithValue("@所属窗体", Me.Text)
                Myreader = Cmd.ExecuteReader
                While Myreader.Read
                    ' Each column adds ", 人事档案.[name] AS [name]" or ", 工资表.[name] AS [name]". The
                    ' alias keeps the plain name so grid columns match 列属性 names.
                    Fields &= "," & IIf(Myreader("数据类型") = "人事项目", "人事档案", "工资表") & ".[" & Myreader("列名") & "] AS [" & Myreader("列名") & "]"
                End While
                Myreader.Close()
                Adp.SelectCommand = New OleDbCommand("SELECT 工资表.ID,人事档案.职员代码,人事档案.职员姓名,人事档案.部门" & Fields & " FROM 工资表 INNER JOIN 人事档案 ON 工资表.人事档案ID=人事档案.ID WHERE 工资表.月份=? ORDER BY 人事档案.职员代码", FrmLogin.SystemCon)
                Adp.SelectCommand.Parameters.AddWithValue("@月份", 月份)
                Adp.Fill(MyTable)
                Cmd = New OleDbCommand("SELECT 列名,计算公式,数据类型 FROM 工资项目 WHERE 计算公式<>'' ORDER BY 排序", FrmLogin.SystemCon)
                Myreader = Cmd.ExecuteReader
                While Myreader.Read
                    公式.Add(New String() {Myreader("列名"), Myreader("计算公式"), Myreader("数据类型")})
                End While
                Myreader.Close()
            End If
            ' Run after 计价 has filled the computed columns, so loaded rows start Unchanged and
            ' only later user edits mark rows Modified for 保存.
            MyTable.AcceptChanges()
            Dv1 = New DataView(MyTable)
            C1FlexGrid1.DataSource = Dv1
            ' Columns are editable only when the shown month is the current period; earlier months
            ' stay read-only.
            FieldSet(月份 = 当前期间)
            保存.Enabled = 月份 = 当前期间
            增加.Enabled = 月份 = 当前期间
            删除.Enabled = 月份 = 当前期间
            计算.Enabled = 月份 = 当前期间 And Me.Text <> "计件工资"
            计算.Visible = Me.Text <> "计件工资"
            ' Clears the current row so that 删除 does nothing until the user picks a row.
            C1FlexGrid1.Row = -1
            FrmMdi.Msg.Text = "记录总数：" & Dv1.Count & IIf(月份 = 当前期间, "", "    （已结账月份，只读）")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    '计件工资的默认列属性（工资项目不写这一窗口的列）
    Private Sub 默认列属性()
        Cmd = New OleDbCommand("SELECT 列名 FROM 列属性 WHERE 所属窗体=?", FrmLogin.SystemCon)
        Cmd.Parameters.AddWithValue("@所属窗体", Me.Text)
        ' If this window already has any column-property row, the existing settings are kept.
        ' Otherwise the ten defaults are inserted with 排序 0 to 9.
        If Not IsNothing(Cmd.ExecuteScalar) Then Exit Sub
        Dim Cols() As String = {"职员代码,文本", "职员姓名,文本", "部门,文本", "产品,文本", "工序,文本", "数量,实数", "废品数量,实数", "工价,实数", "废扣工价,实数", "金额,实数"}
        For I As Integer = 0 To Cols.Length - 1
            Cmd = New OleDbCommand("INSERT INTO 列属性(所属窗体,列名,数据类型,排序) VALUES (?,?,?,?)", FrmLogin.SystemCon)
            Cmd.Parameters.AddWithValue("@所属窗体", Me.Text)
            Cmd.Parameters.AddWithValue("@列名", Cols(I).Split(",")(0))
            Cmd.Parameters.AddWithValue("@数据类型", Cols(I).Split(",")(1))
            Cmd.Parameters.AddWithValue("@排序", I)
            Cmd.ExecuteNonQuery()
        Next
    End Sub

    Private Sub FieldSet(ByVal 可修改 As Boolean)
        For I As Integer = 0 To C1FlexGrid1.Cols.Count - 1
            ' Every column starts read-only; the loop below reopens only the columns listed in 列属性
            ' and only when 可修改 is true.
            C1FlexGrid1.Cols(I).AllowEditing = False
            C1FlexGrid1.Cols(I).TextAlignFixed = TextAlignEnum.CenterCenter
        Next
        C1FlexGrid1.Cols("ID").Visible = False
        If Me.Text = "计件工资" Then C1FlexGrid1.Cols("人事档案ID").Visible = False
        Cmd = New OleDbCommand("SELECT 列名,列宽,显示,数据类型 FROM 列属性 WHERE 所属窗体=? ORDER BY 排序", FrmLogin.SystemCon)
        Cmd.Parameters.AddWithValue("@所属窗体", Me.Text)
        Myreader = Cmd.ExecuteReader
        While Myreader.Read
            ' Column properties with no matching query column are skipped.
            If C1FlexGrid1.Cols.IndexOf(Myreader("列名")) = -1 Then Continue While
            With C1FlexGrid1.Cols(Myreader("列名"))
                .Caption = Myreader("列名")
                If Not IsDBNull(Myreader("列宽")) Then .Width = Myreader("列宽")
                If Not IsDBNull(Myreader("显示")) Then .Visible = Myreader("显示")
                Select Case Myreader("数据类型")
                    Case "日期"
                        .Format = "yyyy-MM-dd"
                        .TextAlign = TextAlignEnum.CenterCenter
                    Case "实数"
                        .Format = "N2"
                        .TextAlign = TextAlignEnum.RightCenter
                    Case "整数"
                        .TextAlign = TextAlignEnum.RightCenter
                    Case "是/否"
                        .TextAlign = TextAlignEnum.CenterCenter
                    Case Else
                        .TextAlign = TextAlignEnum.LeftCenter
                End Select
                ' Select Case True takes the first true branch. A read-only month leaves
                ' everything locked. Piece work opens four columns. 人事项目 columns stay read-only.
                ' Formula columns stay read-only but show in dark blue. Every other column becomes
                ' editable.
                Select Case True
                    Case Not 可修改
                    Case Me.Text = "计件工资"
                        .AllowEditing = (Myreader("列名") = "产品" Or Myreader("列名") = "工序" Or Myreader("列名") = "数量" Or Myreader("列名") = "废品数量")
                    Case Myreader("数据类型") = "人事项目"
                    Case 公式.Exists(Function(f) f(0) = Myreader("列名"))
                        .StyleNew.ForeColor = Color.DarkBlue
                    Case Else
                        .AllowEditing = True
                End Select
            End With
        End While
        Myreader.Close()
        If Me.Text = "计件工资" Then
            '产品、工序从树型资料中选，值为项目全称（与 工价设置 相同）
            CmbCp = New C1.Win.C1Input.C1DropDownControl
            CmbCp.DropDownFormClassName = Application.ProductName + ".BmDownForm"
            CmbCp.DropDownForm.Text = "产品"
            C1FlexGrid1.Cols("产品").Editor = CmbCp
            CmbGx = New C1.Win.C1Input.C1DropDownControl
            CmbGx.DropDownFormClassName = Application.ProductName + ".BmDownForm"
            CmbGx.DropDownForm.Text = "工序"
            C1FlexGrid1.Cols("工序").Editor = CmbGx
        End If
    End Sub

    Private Sub 计价(ByVal R As DataRow)
        ' A product/process pair missing from 工价 is priced at 0 for both rates.
        Dim 价 As Double() = New Double() {0, 0}
        If 工价表.ContainsKey(R("产品") & vbTab & R("工序")) Then 价 = 工价表(R("产品") & vbTab & R("工序"))
        R("工价") = 价(0)
        R("废扣工价") = 价(1)
        ' Empty 数量 or 废品数量 counts as 0. For example, 数量 100 × 工价 1.5 − 废品数量 4 × 废扣工价 2 = 150 − 8 =
        ' 142.
        R("金额") = Math.Round(Val(R("数量") & "") * 价(0) - Val(R("废品数量") & "") * 价(1), 2)
    End Sub

    '按工资项目的排序依次计算有公式的项目
    Private Sub 计算行(ByVal R As DataRow)
        For Each F As String() In 公式
            ' Formula items without a column in this window are skipped.
            If Not MyTable.Columns.Contains(F(0)) Then Continue For
            Dim 值 As Double = Frm工资管理_工资公式.计算(F(1), Function(n As String)
                                                             ' Referencing an item that is not loaded throws,
                                                             ' which stops this row's calculation and shows the
                                                             ' message.
                                                             If Not MyTable.Columns.Contains(n) Then Throw New Exception("项目""" & F(0) & """的公式中，工资项目""" & n & """不在工资录入的列中！")
                                                             Return R(n)
                                                         End Function, Script)
            ' 整数 items round to 0 decimals and others to 2; for example, 1234.567 becomes 1235 or
            ' 1234.57.
            R(F(0)) = Math.Round(值, IIf(F(2) = "整数", 0, 2))
        Next
    End Sub

    Private Sub C1FlexGrid1_AfterEdit(ByVal sender As Object, ByVal e As RowColEventArgs) Handles C1FlexGrid1.AfterEdit
        Try
            ' Row 0 is the header; the data row is found through the view, so the mapping stays
            ' correct while a filter is applied.
            If e.Row < 1 Then Exit Sub
            If Me.Text = "计件工资" Then
                计价(Dv1(e.Row - 1).Row)
            Else
                计算行(Dv1(e.Row - 1).Row)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 计算_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 计算.Click
        Try
            ' Commits any cell still being edited so that its value is included in the
            ' calculation.
            C1FlexGrid1.FinishEditing(False)
            For Each R As DataRow In MyTable.Rows
                ' Reading the fields of a deleted row would throw.
                If R.RowState <> DataRowState.Deleted Then 计算行(R)
            Next
            MsgBox("计算完成！", MsgBoxStyle.Information)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 保存_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 保存.Click
        Try
            C1FlexGrid1.FinishEditing(False)
            Dim 月份 As Double = CDbl(Cmb月份.Text)
            If Me.Text = "计件工资" Then
                For Each R As DataRow In MyTable.Rows
                    ' Only rows the user changed are written. 计价 runs again so the computed
                    ' columns match the saved values.
                    If R.RowState = DataRowState.Modified Then
                        计价(R)
                        Cmd = New OleDbCommand("UPDATE 计件工资 SET 产品=?,工序=?,数量=?,废品数量=? WHERE ID=?", FrmLogin.SystemCon)
                        Cmd.Parameters.AddWithValue("@产品", R("产品") & "")
                        Cmd.Parameters.AddWithValue("@工序", R("工序") & "")
                        Cmd.Parameters.AddWithValue("@数量", Val(R("数量") & ""))
                        Cmd.Parameters.AddWithValue("@废品数量", Val(R("废品数量") & ""))
                        Cmd.Parameters.AddWithValue("@ID", R("ID"))
                        Cmd.ExecuteNonQuery()
                    End If
                Next
                '每人的计件工资合计写入工资项目“计件工资”
                Cmd = New OleDbCommand("SELECT 列名 FROM 工资项目 WHERE 列名='计件工资' AND (数据类型='实数' OR 数据类型='整数')", FrmLogin.SystemCon)
                ' The per-person totals are written only when a numeric 工资项目 named 计件工资 exists.
                If Not IsNothing(Cmd.ExecuteScalar) Then
                    Dim 工资 As New DataTable
                    Dim Adp As New OleDbDataAdapter
                    Adp.SelectCommand = New OleDbCommand("SELECT ID,人事档案ID FROM 工资表 WHERE 月份=?", FrmLogin.SystemCon)
                    Adp.SelectCommand.Parameters.AddWithValue("@月份", 月份)
                    Adp.Fill(工资)
                    For Each R As DataRow In 工资.Rows
                        ' Sums 金额 over all loaded rows for this person, ignoring the view filter.
                        ' A person with no records gets DBNull, which is written as 0.
                        Dim 合计 As Object = MyTable.Compute("SUM(金额)", "人事档案ID=" & R("人事档案ID").ToString)
                        Cmd = New OleDbCommand("UPDATE 工资表 SET [计件工资]=? WHERE ID=?", FrmLogin.SystemCon)
                        Cmd.Parameters.AddWithValue("@计件工资", IIf(IsDBNull(合计), 0, 合计))
                        Cmd.Parameters.AddWithValue("@ID", R("ID"))
                        Cmd.ExecuteNonQuery()
                    Next
                End If
            Else
                For Each R As DataRow In MyTable.Rows
                    If R.RowState = DataRowState.Modified Then
                        Dim Fields As String = ""
                        Cmd = New OleDbCommand("", FrmLogin.SystemCon)
                        For I As Integer = 0 To MyTable.Columns.Count - 1
                            ' Writes the columns editable in the grid plus the formula columns, so
                            ' 人事项目 and display columns are never written to 工资表. Parameters are
                            ' added in the same order as the "?" markers, with ID last.
                            If C1FlexGrid1.Cols(MyTable.Columns(I).ColumnName).AllowEditing Or 公式.Exists(Function(f) f(0) = MyTable.Columns(I).ColumnName) Then
                                Fields &= "[" & MyTable.Columns(I).ColumnName & "]=?,"
                                Cmd.Parameters.AddWithValue("?", R(I))
                            End If
                        Next
                        ' A row with no writable column issues no UPDATE.
                        If Fields = "" Then Continue For
                        Cmd.CommandText = "UPDATE 工资表 SET " & Fields.TrimEnd(",") & " WHERE ID=?"
                        Cmd.Parameters.AddWithValue("@ID", R("ID"))
                        Cmd.ExecuteNonQuery()
                    End If
                Next
            End If
            ' Marks every row Unchanged so the next save does not write the same rows again.
            MyTable.AcceptChanges()
            MsgBox("保存成功！", MsgBoxStyle.Information)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    '用人员选择加入职员：工资录入为本月工资表加行，计件工资为每人加一条计件记录
    Private Sub 增加_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 增加.Click
        Try
            Dim 月份 As Double = CDbl(Cmb月份.Text)
            Dim Frm As New Frm工资管理_人员选择
            Frm.Multi = True
            If Frm.ShowDialog = DialogResult.OK Then
                For I As Integer = 1 To Frm.C1FlexGrid1.Rows.Count - 1
                    ' Starts at 1 to skip the header row of the selection grid.
                    If Frm.C1FlexGrid1.Rows(I)("选中") = True Then
                        If Me.Text = "计件工资" Then
                            ' Piece work adds a blank record for each selected person, even when
                            ' that person already has records this month.
                            Cmd = New OleDbCommand("INSERT INTO 计件工资(月份,人事档案ID,产品,工序,数量,废品数量) VALUES (?,?,'','',0,0)", FrmLogin.SystemCon)
                            Cmd.Parameters.AddWithValue("@月份", 月份)
                            Cmd.Parameters.AddWithValue("@人事档案ID", Frm.C1FlexGrid1.Rows(I)("ID"))
                            Cmd.ExecuteNonQuery()
                        Else
                            Cmd = New OleDbCommand("SELECT ID FROM 工资表 WHERE 人事档案ID=? AND 月份=?", FrmLogin.SystemCon)
                            Cmd.Parameters.AddWithValue("@人事档案ID", Frm.C1FlexGrid1.Rows(I)("ID"))
                            Cmd.Parameters.AddWithValue("@月份", 月份)
                            ' A salary row is added only when the person has none for this month,
                            ' so there is at most one row per person and month.
                            If IsNothing(Cmd.ExecuteScalar) Then
                                Cmd = New OleDbCommand("INSERT INTO 工资表(人事档案ID,月份) VALUES (?,?)", FrmLogin.SystemCon)
                                Cmd.Parameters.AddWithValue("@人事档案ID", Frm.C1FlexGrid1.Rows(I)("ID"))
                                Cmd.Parameters.AddWithValue("@月份", 月份)
                                Cmd.ExecuteNonQuery()
                            End If
                        End If
                    End If
                Next
                ' Reloads so the new rows appear with their database IDs.
                AddFlex()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 删除_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 删除.Click
        Try
            If C1FlexGrid1.Row > 0 Then
                Dim R As DataRow = Dv1(C1FlexGrid1.Row - 1).Row
                If MsgBox("确定删除""" & R("职员姓名") & """的" & IIf(Me.Text = "计件工资", "这条计件记录", "本月工资数据") & "吗？", MsgBoxStyle.OkCancel + MsgBoxStyle.Information) = MsgBoxResult.Ok Then
                    Cmd = New OleDbCommand("DELETE * FROM " & IIf(Me.Text = "计件工资", "计件工资", "工资表") & " WHERE ID=?", FrmLogin.SystemCon)
                    Cmd.Parameters.AddWithValue("@ID", R("ID"))
                    Cmd.ExecuteNonQuery()
                    ' Delete followed by AcceptChanges removes the row from the table at once, so
                    ' 计算 and 保存 never see it as a Deleted row.
                    R.Delete()
                    R.AcceptChanges()
                    C1FlexGrid1.Row = -1
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 过滤_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 过滤.Click
        Try
            Frm过滤.FilterTable = MyTable
            Frm过滤.Text = Me.Text
            If Frm过滤.ShowDialog = DialogResult.OK Then
                ' Filters only the view; MyTable is unchanged, so 保存, 计算 and the piece-work totals
                ' still cover rows that are hidden.
                Dv1.RowFilter = Frm过滤.SQLresult
                C1FlexGrid1.Row = -1
                FrmMdi.Msg.Text = "记录总数：" & Dv1.Count
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 列属性_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 列属性.Click
        Try
            Dim 窗体 As New Frm列属性
            窗体.Text = Me.Text
            '列名和数据类型来自工资项目，这里只改列宽、显示和顺序
            窗体.C1FlexGrid1.Cols(0).AllowEditing = False
            窗体.C1FlexGrid1.Cols(3).AllowEditing = False
            ' Reloads so changed widths, visibility and order take effect.
            If 窗体.ShowDialog = DialogResult.OK Then AddFlex()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub C1FlexGrid1_AfterResizeColumn(ByVal sender As Object, ByVal e As RowColEventArgs) Handles C1FlexGrid1.AfterResizeColumn
        Try
            Cmd = New OleDbCommand("UPDATE 列属性 SET 列宽=? WHERE 所属窗体=? AND 列名=?", FrmLogin.SystemCon)
            Cmd.Parameters.AddWithValue("@列宽", C1FlexGrid1.Cols(e.Col).Width)
            Cmd.Parameters.AddWithValue("@所属窗体", Me.Text)
            ' The grid column's Name is the bound field name, which matches 列名 in 列属性.
            Cmd.Parameters.AddWithValue("@列名", C1FlexGrid1.Cols(e.Col).Name)
            Cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub C1FlexGrid1_EnterCell(ByVal sender As Object, ByVal e As System.EventArgs) Handles C1FlexGrid1.EnterCell
        FrmMdi.ChangeControlIme(sender.Handle)
    End Sub

    Private Sub 关闭_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 关闭.Click
        Me.Close()
    End Sub

    '#################打印、预览、导出
    Private Sub 预览_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 打印.Click, 预览.Click
        ' The clicked command's name tells 工资网格打印 whether to print or to preview.
        Call New 工资网格打印(Me, C1FlexGrid1, Cmb月份).打印(e.CallerLink.Command.Name)
    End Sub

    Private Sub 导出_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 导出.Click
        Call New 工资网格打印(Me, C1FlexGrid1, Cmb月份).导出()
    End Sub
End Class
