Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports C1.Win.C1FlexGrid

''' <summary>
''' 八张工资报表共用的窗口（默认实例，标题即报表名，标题改变时重新生成）。数据取自 工资表 连 人事档案，
''' 列取 列属性（工资项目写入；工资配款表 用自己的默认列）。过滤作用于明细行，合计随之重算。
''' 实发额取工资项目中排序最后的数值项目（工资汇总表的合计、人均，工资配款表的金额）。
''' </summary>
Public Class Frm工资管理_工资报表
    Dim Cmd As OleDbCommand
    Dim Myreader As OleDbDataReader
    Dim 明细 As DataTable
    Dim Dv明细 As DataView
    Friend MyTable As DataTable
    ''' <summary>
    ''' Each entry is {column name, data type} from 工资项目 in 排序 order, rebuilt by every 载入; 是数值, 报表列
    ''' and the choice of the pay item in 生成 all read it.
    ''' </summary>
    Dim 项目 As New List(Of String())
    ''' <summary>
    ''' Current payroll period as a yyyy.MM number; a stored date in March 2024 becomes 2024.03. It
    ''' is always the last entry of the month list.
    ''' </summary>
    Dim 当前期间 As Double
    ''' <summary>
    ''' Row filter from the filter dialog. It is kept across month and employee changes and cleared
    ''' only when the title switches to another report.
    ''' </summary>
    Dim 过滤条件 As String = ""
    Dim 职员ID As New List(Of Object)
    Dim Frm过滤 As New Frm公共_过滤
    ''' <summary>
    ''' Denominations in yuan, largest first, paired by index with 面值名; the greedy split in 工资配款表
    ''' depends on this order.
    ''' </summary>
    Dim 面值() As Double = {100, 50, 20, 10, 5, 1, 0.5, 0.1, 0.01}
    Dim 面值名() As String = {"100元", "50元", "20元", "10元", "5元", "1元", "5角", "1角", "1分"}

    Private Sub Frm工资报表_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        刷新月份()
    End Sub

    Private Sub Frm工资报表_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.TextChanged
        ' Before the handle exists, the Load event does the first build, so this only rebuilds on
        ' later title changes; a newly chosen report starts unfiltered.
        If Me.IsHandleCreated Then
            过滤条件 = ""
            刷新月份()
        End If
    End Sub

    Private Sub 刷新月份()
        Try
            ' The period is read as a date and turned into a yyyy.MM number, so it compares
            ' numerically with 工资表.月份.
            Cmd = New OleDbCommand("SELECT 工资管理当前期间 FROM 账套设置", FrmLogin.SystemCon)
            当前期间 = CDbl(Format(CDate(Cmd.ExecuteScalar), "yyyy.MM"))
            ' Handlers are detached while both combos are cleared and refilled, so setting their
            ' selections does not run 载入 several times; 载入 runs once at the end.
            RemoveHandler Cmb月份.SelectedIndexChanged, AddressOf 条件_SelectedIndexChanged
            RemoveHandler Cmb职员.SelectedIndexChanged, AddressOf 条件_SelectedIndexChanged
            Cmb月份.Items.Clear()
            ' Only earlier months with data are listed. The current period is appended after them
            ' even if it has no rows yet, and it is selected by default.
            Cmd = New OleDbCommand("SELECT DISTINCT 月份 FROM 工资表 WHERE 月份>0 AND 月份<? ORDER BY 月份", FrmLogin.SystemCon)
            Cmd.Parameters.AddWithValue("@月份", 当前期间)
            Myreader = Cmd.ExecuteReader
            While Myreader.Read
                Cmb月份.Items.Add(Format(CDbl(Myreader("月份")), "0.00"))
            End While
            Myreader.Close()
            Cmb月份.Items.Add(Format(当前期间, "0.00"))
            Cmb月份.SelectedIndex = Cmb月份.Items.Count - 1
            '职员台账按职员查看
            Label2.Visible = Me.Text = "职员台账"
            ' Label2 and the employee combo are shown only for 职员台账, but the list is filled for
            ' every report.
            Cmb职员.Visible = Me.Text = "职员台账"
            Cmb职员.Items.Clear()
            职员ID.Clear()
            Cmd = New OleDbCommand("SELECT ID,职员代码,职员姓名 FROM 人事档案 ORDER BY 职员代码", FrmLogin.SystemCon)
            Myreader = Cmd.ExecuteReader
            While Myreader.Read
                Cmb职员.Items.Add(Myreader("职员代码") & " " & Myreader("职员姓名"))
                职员ID.Add(Myreader("ID"))
            End While
            Myreader.Close()
            If Cmb职员.Items.Count > 0 Then Cmb职员.SelectedIndex = 0
            AddHandler Cmb月份.SelectedIndexChanged, AddressOf 条件_SelectedIndexChanged
            AddHandler Cmb职员.SelectedIndexChanged, AddressOf 条件_SelectedIndexChanged
            载入()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 条件_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        载入()
    End Sub

    ''' <summary>
    ''' 读出报表所需月份的明细行：单月的报表取所选月份，工资统计表、职员台账、职员台账汇总表取本年年初到所选月份。
    ''' </summary>
    Friend Sub 载入()
        Try
            Dim 月份 As Double = CDbl(Cmb月份.Text)
            Dim 起始 As Double = 月份
            ' Year-to-date reports start at the first month of the selected year: 2024.05 gives
            ' Int(2024.05)+0.01 = 2024.01, so the query takes 2024.01 through 2024.05.
            If Me.Text = "工资统计表" Or Me.Text = "职员台账" Or Me.Text = "职员台账汇总表" Then 起始 = Int(月份) + 0.01
            项目.Clear()
            Dim Fields As String = ""
            Cmd = New OleDbCommand("SELECT 列名,数据类型 FROM 工资项目 ORDER BY 排序", FrmLogin.SystemCon)
            Myreader = Cmd.ExecuteReader
            While Myreader.Read
                项目.Add(New String() {Myreader("列名"), Myreader("数据类型")})
                ' HR items are read from 人事档案 and all others from 工资表, each aliased to its bare
                ' name so later code indexes 明细 by item name alone. A 实数 item 基本工资 adds
                ' ",工资表.[基本工资] AS [基本工资]".
                Fields &= "," & IIf(Myreader("数据类型") = "人事项目", "人事档案", "工资表") & ".[" & Myreader("列名") & "] AS [" & Myreader("列名") & "]"
            End While
            Myreader.Close()
            明细 = New DataTable
            Dim Adp As New OleDbDataAdapter
            ' Rows come sorted by employee code, then month; 职员台账汇总表 relies on each employee's
            ' rows being consecutive.
            Adp.SelectCommand = New OleDbCommand("SELECT 人事档案.ID AS ID,人事档案.职员代码,人事档案.职员姓名,人事档案.部门,工资表.月份" & Fields & " FROM 工资表 INNER JOIN 人事档案 ON 工资表.人事档案ID=人事档案.ID WHERE 工资表.月份>=? AND 工资表.月份<=? ORDER BY 人事档案.职员代码,工资表.月份", FrmLogin.SystemCon)
            ' OleDb parameters bind by position, so these must be added in the order of the ?
            ' marks: the start month first, the end month second.
            Adp.SelectCommand.Parameters.AddWithValue("@起始", 起始)
            Adp.SelectCommand.Parameters.AddWithValue("@月份", 月份)
            Adp.Fill(明细)
            Dv明细 = New DataView(明细)
            ' The saved filter is reapplied to the fresh data, so every report and its totals use
            ' only the filtered rows.
            Dv明细.RowFilter = 过滤条件
            生成()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Function 是数值(ByVal 列名 As String) As Boolean
        ' Only items typed 实数 or 整数 count as numeric; a name not in 项目 is not numeric.
        Return 项目.Exists(Function(x) x(0) = 列名 And (x(1) = "实数" Or x(1) = "整数"))
    End Function

    Private Function 数值(ByVal v As Object) As Double
        ' Null, missing and non-numeric values count as 0, so sums never fail on blank cells.
        If IsDBNull(v) OrElse IsNothing(v) OrElse Not IsNumeric(v) Then Return 0
        Return CDbl(v)
    End Function

    '列属性中本报表的列（没有时取全部工资项目）；只要数值项目时去掉其他类型
    Private Function 报表列(ByVal 只要数值 As Boolean) As List(Of String)
        Dim 列 As New List(Of String)
        Cmd = New OleDbCommand("SELECT 列名 FROM 列属性 WHERE 所属窗体=? ORDER BY 排序", FrmLogin.SystemCon)
        Cmd.Parameters.AddWithValue("@所属窗体", Me.Text)
        Myreader = Cmd.ExecuteReader
        While Myreader.Read
            ' A 列属性 entry is kept only if it names a current salary item in 项目; any other name is
            ' dropped.
            If 项目.Exists(Function(x) x(0) = Myreader("列名")) Then 列.Add(Myreader("列名"))
        End While
        Myreader.Close()
        ' When no usable 列属性 rows exist, the report shows every salary item in 排序 order.
        If 列.Count = 0 Then 项目.ForEach(Sub(x) 列.Add(x(0)))
        If 只要数值 Then 列.RemoveAll(Function(x) Not 是数值(x))
        Return 列
    End Function

    Private Sub 加列(ByVal 列名 As String, ByVal 类型 As Type)
        MyTable.Columns.Add(列名, 类型)
    End Sub

    ''' <summary>
    ''' 按报表名生成表：每张报表末尾有一行“合  计”（工资条除外）。
    ''' </summary>
    Private Sub 生成()
        MyTable = New DataTable
        ' 实发 ends as the last numeric item in 排序 order, because each numeric item overwrites it;
        ' it stays "" when there is none.
        Dim 实发 As String = ""
        For Each x As String() In 项目
            If x(1) = "实数" Or x(1) = "整数" Then 实发 = x(0)
        Next
        Dim 合计行 As DataRow
        Select Case Me.Text
            Case "工资发放表", "银行代发表", "工资条"
                Dim 列 As List(Of String) = 报表列(False)
                ' Every column is String here so the name row can hold column titles in numeric
                ' columns; numeric values are preformatted to two decimals instead.
                If Me.Text = "工资条" Then
                    '每人两行：项目名一行、数值一行，再空一行
                    For Each c As String In New String() {"职员代码", "职员姓名", "部门"}
                        加列(c, GetType(String))
                    Next
                    列.ForEach(Sub(c) 加列(c, GetType(String)))
                    For Each d As DataRowView In Dv明细
                        Dim 名称 As DataRow = MyTable.NewRow
                        Dim 值 As DataRow = MyTable.NewRow
                        For Each c As DataColumn In MyTable.Columns
                            名称(c.ColumnName) = c.ColumnName
                            If 是数值(c.ColumnName) Then
                                值(c.ColumnName) = Format(数值(d(c.ColumnName)), "N2")
                            Else
                                值(c.ColumnName) = d(c.ColumnName) & ""
                            End If
                        Next
                        MyTable.Rows.Add(名称)
                        MyTable.Rows.Add(值)
                        ' A blank separator row follows each employee, so every employee takes
                        ' three rows; the payslip gets no total row.
                        MyTable.Rows.Add(MyTable.NewRow)
                    Next
                Else
                    For Each c As String In New String() {"职员代码", "职员姓名", "部门"}
                        加列(c, GetType(String))
                    Next
                    列.ForEach(Sub(c) 加列(c, IIf(是数值(c), GetType(Double), 明细.Columns(c).DataType)))
                    For Each d As DataRowView In Dv明细
                        Dim R As DataRow = MyTable.NewRow
                        For Each c As DataColumn In MyTable.Columns
                            R(c.ColumnName) = d(c.ColumnName)
                        Next
                        MyTable.Rows.Add(R)
                    Next
                    合计(列.FindAll(AddressOf 是数值), "职员代码")
                End If
            Case "工资汇总表"
                '按部门汇总
                Dim 列 As List(Of String) = 报表列(True)
                加列("汇总关键字", GetType(String))
                加列("人数", GetType(Integer))
                加列("合计", GetType(Double))
                加列("人均", GetType(Double))
                列.ForEach(Sub(c) 加列(c, GetType(Double)))
                For Each d As DataRowView In Dv明细
                    Dim 部门 As String = d("部门") & ""
                    Dim R As DataRow = Nothing
                    ' Departments are found by a linear search over the rows built so far; a blank
                    ' department forms its own "" group.
                    For Each r0 As DataRow In MyTable.Rows
                        If r0("汇总关键字") = 部门 Then R = r0
                    Next
                    If R Is Nothing Then
                        R = MyTable.NewRow
                        R("汇总关键字") = 部门
                        R("人数") = 0
                        R("合计") = 0
                        列.ForEach(Sub(c) R(c) = 0)
                        MyTable.Rows.Add(R)
                    End If
                    R("人数") += 1
                    ' 合计 is the department's sum of the pay item, and 人数 counts the department's
                    ' detail rows.
                    If 实发 <> "" Then R("合计") += 数值(d(实发))
                    列.ForEach(Sub(c) R(c) += 数值(d(c)))
                Next
                ' 人数 and 合计 are added to the list so the total row sums them too.
                Dim 全部 As List(Of String) = New List(Of String)(列)
                全部.Insert(0, "合计")
                全部.Insert(0, "人数")
                合计(全部, "汇总关键字")
                For Each R As DataRow In MyTable.Rows
                    ' This runs after the total row exists, so 人均 is filled for it as well: 3
                    ' people with 合计 9000 give 3000.00.
                    R("人均") = IIf(R("人数") = 0, 0, Math.Round(R("合计") / R("人数"), 2))
                Next
            Case "工资统计表", "职员台账"
                '按月份
                Dim 列 As List(Of String) = 报表列(True)
                加列("月份", GetType(String))
                列.ForEach(Sub(c) 加列(c, GetType(Double)))
                For Each d As DataRowView In Dv明细
                    If Me.Text = "职员台账" Then
                        ' For 职员台账, only rows whose ID matches the selected employee's are used,
                        ' comparing both as strings; with no selection, nothing is shown.
                        If Cmb职员.SelectedIndex = -1 OrElse d("ID").ToString <> 职员ID(Cmb职员.SelectedIndex).ToString Then Continue For
                    End If
                    ' Months are grouped by their "0.00" text, so rows appear in the order each
                    ' month is first met in 明细.
                    Dim 月 As String = Format(CDbl(d("月份")), "0.00")
                    Dim R As DataRow = Nothing
                    For Each r0 As DataRow In MyTable.Rows
                        If r0("月份") = 月 Then R = r0
                    Next
                    If R Is Nothing Then
                        R = MyTable.NewRow
                        R("月份") = 月
                        列.ForEach(Sub(c) R(c) = 0)
                        MyTable.Rows.Add(R)
                    End If
                    列.ForEach(Sub(c) R(c) += 数值(d(c)))
                Next
                合计(列, "月份")
            Case "职员台账汇总表"
                '每人本年累计
                Dim 列 As List(Of String) = 报表列(True)
                For Each c As String In New String() {"职员代码", "职员姓名", "部门", "月份"}
                    加列(c, GetType(String))
                Next
                列.ForEach(Sub(c) 加列(c, GetType(Double)))
                Dim 上一个 As DataRow = Nothing
                For Each d As DataRowView In Dv明细
                    ' A new summary row starts whenever the employee code changes, which works
                    ' because 明细 is sorted by 职员代码.
                    If 上一个 Is Nothing OrElse 上一个("职员代码") <> d("职员代码") & "" Then
                        上一个 = MyTable.NewRow
                        上一个("职员代码") = d("职员代码") & ""
                        上一个("职员姓名") = d("职员姓名") & ""
                        上一个("部门") = d("部门") & ""
                        上一个("月份") = Format(CDbl(d("月份")), "0.00")
                        列.ForEach(Sub(c) 上一个(c) = 0)
                        MyTable.Rows.Add(上一个)
                    End If
                    上一个("月份") = 上一个("月份").ToString.Split("-")(0) & "-" & Format(CDbl(d("月份")), "0.00")
                    Dim R As DataRow = 上一个
                    列.ForEach(Sub(c) R(c) += 数值(d(c)))
                Next
                合计(列, "职员代码")
            Case "工资配款表"
                '按面值把每人的实发额配成张数
                默认列属性()
                For Each c As String In New String() {"职员代码", "职员姓名", "部门"}
                    加列(c, GetType(String))
                Next
                加列("金额", GetType(Double))
                For Each n As String In 面值名
                    加列(n, GetType(Integer))
                Next
                For Each d As DataRowView In Dv明细
                    Dim R As DataRow = MyTable.NewRow
                    R("职员代码") = d("职员代码")
                    R("职员姓名") = d("职员姓名")
                    R("部门") = d("部门")
                    ' The amount is converted to whole cents before splitting so the division is
                    ' exact; 186.37 becomes 18637.
                    Dim 余额 As Long = Math.Round(IIf(实发 = "", 0, 数值(d(实发))) * 100)
                    R("金额") = 余额 / 100
                    For I As Integer = 0 To 面值.Length - 1
                        ' Greedy split by integer division and remainder, largest note first.
                        ' 18637 gives one each of 100, 50, 20, 10, 5 and 1 yuan, no 5角, three 1角
                        ' and seven 1分. CLng rounds each face value to whole cents.
                        R(面值名(I)) = 余额 \ CLng(面值(I) * 100)
                        余额 = 余额 Mod CLng(面值(I) * 100)
                    Next
                    MyTable.Rows.Add(R)
                Next
                Dim 全部 As New List(Of String)(面值名)
                全部.Insert(0, "金额")
                合计(全部, "职员代码")
        End Select
        MyTable.AcceptChanges()
        C1FlexGrid1.DataSource = MyTable
        ' FieldSet must follow binding, because it formats the grid columns that the binding
        ' creates.
        FieldSet()
        For I As Integer = 1 To C1FlexGrid1.Rows.Count - 1
            ' Row 0 is the header. The total row is found by its "合  计" text in column 0, which is
            ' the title column of every report that has a total.
            If C1FlexGrid1(I, 0) & "" = "合  计" Then C1FlexGrid1.Rows(I).StyleNew.BackColor = Color.FromArgb(255, 255, 218)
        Next
        ' The count is of filtered detail rows, not of report rows.
        FrmMdi.Msg.Text = "月份：" & Cmb月份.Text & "    记录总数：" & Dv明细.Count
    End Sub

    '末尾加一行“合  计”，累加给出的数值列
    Private Sub 合计(ByVal 列 As List(Of String), ByVal 标题列 As String)
        ' The new row is added only after the loop, so it is not summed into itself.
        Dim R As DataRow = MyTable.NewRow
        R(标题列) = "合  计"
        For Each c As String In 列
            Dim s As Double = 0
            For Each r0 As DataRow In MyTable.Rows
                s += 数值(r0(c))
            Next
            R(c) = s
        Next
        MyTable.Rows.Add(R)
    End Sub

    '工资配款表的默认列属性（工资项目不写这张报表的列）
    Private Sub 默认列属性()
        Cmd = New OleDbCommand("SELECT 列名 FROM 列属性 WHERE 所属窗体=?", FrmLogin.SystemCon)
        Cmd.Parameters.AddWithValue("@所属窗体", Me.Text)
        ' Any existing 列属性 row for this report means the defaults were already written, so nothing
        ' is inserted again.
        If Not IsNothing(Cmd.ExecuteScalar) Then Exit Sub
        Dim Cols As New List(Of String)(New String() {"职员代码", "职员姓名", "部门", "金额"})
        Cols.AddRange(面值名)
        For I As Integer = 0 To Cols.Count - 1
            Cmd = New OleDbCommand("INSERT INTO 列属性(所属窗体,列名,数据类型,排序) VALUES (?,?,?,?)", FrmLogin.SystemCon)
            Cmd.Parameters.AddWithValue("@所属窗体", Me.Text)
            Cmd.Parameters.AddWithValue("@列名", Cols(I))
            ' Positions 0–2 are text columns, 3 is 金额 as 实数, and the rest are note counts as 整数;
            ' 排序 follows list order.
            Cmd.Parameters.AddWithValue("@数据类型", IIf(I < 3, "文本", IIf(I = 3, "实数", "整数")))
            Cmd.Parameters.AddWithValue("@排序", I)
            Cmd.ExecuteNonQuery()
        Next
    End Sub

    Private Sub FieldSet()
        For I As Integer = 0 To C1FlexGrid1.Cols.Count - 1
            C1FlexGrid1.Cols(I).AllowEditing = False
            C1FlexGrid1.Cols(I).TextAlignFixed = TextAlignEnum.CenterCenter
            If MyTable.Columns(I).DataType Is GetType(Double) Then
                C1FlexGrid1.Cols(I).Format = "N2"
                C1FlexGrid1.Cols(I).TextAlign = TextAlignEnum.RightCenter
            End If
        Next
        Cmd = New OleDbCommand("SELECT 列名,列宽,显示 FROM 列属性 WHERE 所属窗体=? ORDER BY 排序", FrmLogin.SystemCon)
        Cmd.Parameters.AddWithValue("@所属窗体", Me.Text)
        Myreader = Cmd.ExecuteReader
        While Myreader.Read
            ' 列属性 rows naming columns this report does not have are skipped.
            If C1FlexGrid1.Cols.IndexOf(Myreader("列名")) = -1 Then Continue While
            With C1FlexGrid1.Cols(Myreader("列名"))
                If Not IsDBNull(Myreader("列宽")) Then .Width = Myreader("列宽")
                If Not IsDBNull(Myreader("显示")) Then .Visible = Myreader("显示")
            End With
        End While
        Myreader.Close()
    End Sub

    Private Sub 过滤_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 过滤.Click
        Try
            ' The dialog builds its condition over 明细, so filters use detail column names, not
            ' report columns.
            Frm过滤.FilterTable = 明细
            Frm过滤.Text = Me.Text
            If Frm过滤.ShowDialog = DialogResult.OK Then
                过滤条件 = Frm过滤.SQLresult
                ' The condition is applied to the existing view and the report is regenerated; 明细
                ' is not reread.
                Dv明细.RowFilter = 过滤条件
                生成()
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
            ' Regenerates so the new 列属性 order, widths and visibility take effect.
            If 窗体.ShowDialog = DialogResult.OK Then 生成()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub C1FlexGrid1_AfterResizeColumn(ByVal sender As Object, ByVal e As RowColEventArgs) Handles C1FlexGrid1.AfterResizeColumn
        Try
            ' The width is stored under the grid column's Name; a column with no 列属性 row updates
            ' nothing.
            Cmd = New OleDbCommand("UPDATE 列属性 SET 列宽=? WHERE 所属窗体=? AND 列名=?", FrmLogin.SystemCon)
            Cmd.Parameters.AddWithValue("@列宽", C1FlexGrid1.Cols(e.Col).Width)
            Cmd.Parameters.AddWithValue("@所属窗体", Me.Text)
            Cmd.Parameters.AddWithValue("@列名", C1FlexGrid1.Cols(e.Col).Name)
            Cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 关闭_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 关闭.Click
        Me.Close()
    End Sub

    '#################打印、预览、导出
    Private Sub 预览_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 打印.Click, 预览.Click
        ' Print and preview share this handler; the clicked command's name tells the helper which
        ' one to do.
        Call New 工资网格打印(Me, C1FlexGrid1, Cmb月份).打印(e.CallerLink.Command.Name)
    End Sub

    Private Sub 导出_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 导出.Click
        Call New 工资网格打印(Me, C1FlexGrid1, Cmb月份).导出()
    End Sub
End Class
