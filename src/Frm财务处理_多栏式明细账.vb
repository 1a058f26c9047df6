Imports System.Data.OleDb

' The filter of 多栏式明细账: a saved plan (Planname) spreads the vouchers of 上级科目 over one column
' per row of C1FlexGrid1 (栏目名称, 方向 借/贷, 科目代码 — the ledger finds a voucher line's column by
' its 科目代码 in column 2), for 起始期间..终止期间. 确定 saves the plan into 多栏账方案 and its report
' columns into 列属性 under 所属窗体 = the plan's name, where the ledger reads them.
Partial Public Class Frm财务处理_多栏式明细账
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    Dim Cmd As OleDbCommand
    Dim Myreader As OleDbDataReader
    ' The report's own columns, in the order of its SELECT, before the plan's columns.
    Dim 固定列() As String = {"日期", "凭证字号", "摘要", "借方金额", "贷方金额", "借贷方向", "余额"}

    ''' <summary>
    ''' The plan list is rebuilt whenever the title is set, not on Load.
    ''' </summary>
    Private Sub Frm多栏式明细账_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.TextChanged
        Try
            Planname.Items.Clear()
            Cmd = New OleDbCommand("SELECT DISTINCT 方案名称 FROM 多栏账方案", FrmLogin.SystemCon)
            Myreader = Cmd.ExecuteReader
            While Myreader.Read
                Planname.Items.Add(Myreader("方案名称"))
            End While
            Myreader.Close()
            期间选择框.设期间范围(起始期间, 终止期间)
            ' Setting SelectedIndex raises SelectedIndexChanged, which loads the first plan into
            ' the grid.
            If Planname.Items.Count > 0 Then Planname.SelectedIndex = 0
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Planname_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Planname.SelectedIndexChanged
        Try
            ' Rows.Count = 1 keeps only the header row.
            C1FlexGrid1.Rows.Count = 1
            ' The LEFT JOIN keeps a column whose account no longer exists in 会计科目, and its 科目名称
            ' then shows as empty. ORDER BY 排序 restores the saved column order.
            Cmd = New OleDbCommand("SELECT 上级科目,栏目名称,方向,多栏账方案.科目代码,科目名称 FROM 多栏账方案 LEFT JOIN 会计科目 ON 多栏账方案.科目代码=会计科目.科目代码 WHERE 方案名称=? ORDER BY 排序", FrmLogin.SystemCon)
            Cmd.Parameters.AddWithValue("?", Planname.Text)
            Myreader = Cmd.ExecuteReader
            While Myreader.Read
                上级科目.Text = Myreader("上级科目").ToString
                C1FlexGrid1.Rows.Count += 1
                C1FlexGrid1(C1FlexGrid1.Rows.Count - 1, 0) = Myreader("栏目名称").ToString
                C1FlexGrid1(C1FlexGrid1.Rows.Count - 1, 1) = Myreader("方向").ToString
                C1FlexGrid1(C1FlexGrid1.Rows.Count - 1, 2) = Myreader("科目代码").ToString
                C1FlexGrid1(C1FlexGrid1.Rows.Count - 1, 3) = Myreader("科目名称").ToString
            End While
            Myreader.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 上级科目_ModalButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles 上级科目.ModalButtonClick
        Frm财务处理_总账过滤.选科目(上级科目)
    End Sub

    ' One column per account without sub-accounts under 上级科目 (vouchers are entered on those).
    Private Sub BtnAuto_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnAuto.Click
        Try
            C1FlexGrid1.Rows.Count = 1
            ' LIKE with % keeps codes that start with 上级科目 but are not 上级科目 itself, and NOT EXISTS
            ' keeps only codes that no account names as 上级代码. For example, for 1002, 100201 is
            ' kept unless some account lists 100201 as its 上级代码.
            Cmd = New OleDbCommand("SELECT 科目代码,科目名称,借贷方向 FROM 会计科目 AS A WHERE 科目代码 LIKE ? AND 科目代码<>? AND NOT EXISTS (SELECT 科目代码 FROM 会计科目 WHERE 上级代码=A.科目代码) ORDER BY 科目代码", FrmLogin.SystemCon)
            Cmd.Parameters.AddWithValue("?", 上级科目.Text & "%")
            Cmd.Parameters.AddWithValue("?", 上级科目.Text)
            Myreader = Cmd.ExecuteReader
            While Myreader.Read
                C1FlexGrid1.Rows.Count += 1
                ' The account name is also the default 栏目名称, and BtnOK checks it if it is edited.
                C1FlexGrid1(C1FlexGrid1.Rows.Count - 1, 0) = Myreader("科目名称").ToString
                C1FlexGrid1(C1FlexGrid1.Rows.Count - 1, 1) = Myreader("借贷方向").ToString
                C1FlexGrid1(C1FlexGrid1.Rows.Count - 1, 2) = Myreader("科目代码").ToString
                C1FlexGrid1(C1FlexGrid1.Rows.Count - 1, 3) = Myreader("科目名称").ToString
            End While
            Myreader.Close()
            ' The message also appears when 上级科目 is itself an account without sub-accounts, or
            ' matches nothing.
            If C1FlexGrid1.Rows.Count = 1 Then MsgBox("科目""" & 上级科目.Text & """没有下级科目！", MsgBoxStyle.Exclamation)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub BtnDel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnDel.Click
        Try
            ' Only a plan already in the list can be deleted; a newly typed name is ignored.
            If Planname.FindStringExact(Planname.Text) = -1 Then Exit Sub
            If MsgBox("确定删除方案""" & Planname.Text & """吗？", MsgBoxStyle.OkCancel + MsgBoxStyle.Information) = MsgBoxResult.Ok Then
                ' 列属性 and 多栏账方案 are both keyed by the plan name, so both are cleared.
                Cmd = New OleDbCommand("DELETE * FROM 列属性 WHERE 所属窗体=?", FrmLogin.SystemCon)
                Cmd.Parameters.AddWithValue("?", Planname.Text)
                Cmd.ExecuteNonQuery()
                Cmd = New OleDbCommand("DELETE * FROM 多栏账方案 WHERE 方案名称=?", FrmLogin.SystemCon)
                Cmd.Parameters.AddWithValue("?", Planname.Text)
                Cmd.ExecuteNonQuery()
                Planname.Items.Remove(Planname.Text)
                Planname.Text = ""
                上级科目.Text = ""
                C1FlexGrid1.Rows.Count = 1
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub BtnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        Try
            Select Case True
                Case Planname.Text.Trim = ""
                    MsgBox("请输入方案名称！", MsgBoxStyle.Exclamation) : Exit Sub
                Case C1FlexGrid1.Rows.Count = 1
                    MsgBox("请先自动编排栏目！", MsgBoxStyle.Exclamation) : Exit Sub
                ' yyyyMM is fixed-width digits, so comparing the strings gives the same result as
                ' comparing the periods.
                Case Format(起始期间.Value, "yyyyMM") > Format(终止期间.Value, "yyyyMM")
                    MsgBox("起始期间不能大于终止期间！", MsgBoxStyle.Exclamation) : Exit Sub
            End Select
            ' The plan's name keys its 列属性 rows, so it must not be another window's.
            Cmd = New OleDbCommand("SELECT COUNT(*) FROM 列属性 WHERE 所属窗体=?", FrmLogin.SystemCon)
            Cmd.Parameters.AddWithValue("?", Planname.Text)
            ' A name already in the list passes even though rows exist, because those 列属性 rows are
            ' its own.
            If Cmd.ExecuteScalar > 0 And Planname.FindStringExact(Planname.Text) = -1 Then
                MsgBox("方案名称""" & Planname.Text & """已被其他窗体使用！", MsgBoxStyle.Exclamation) : Exit Sub
            End If
            ' Column titles become column names of the report.
            Dim 栏目 As New List(Of String)(固定列)
            For I As Integer = 1 To C1FlexGrid1.Rows.Count - 1
                ' [^\W\d] means a letter or underscore, possibly CJK, followed by word characters.
                ' So "现金" passes, while "1栏" and "a b" fail, and a title equal to a fixed column,
                ' such as "摘要", counts as a duplicate.
                If Not System.Text.RegularExpressions.Regex.IsMatch(C1FlexGrid1(I, 0).ToString, "^[^\W\d]\w*$") Or 栏目.Contains(C1FlexGrid1(I, 0).ToString) Then
                    MsgBox("栏目名称""" & C1FlexGrid1(I, 0).ToString & """无效或重复！", MsgBoxStyle.Exclamation) : Exit Sub
                End If
                栏目.Add(C1FlexGrid1(I, 0).ToString)
            Next
            ' The plan and its columns are deleted and written again in full, so a rename in the
            ' grid leaves no old rows behind.
            Cmd = New OleDbCommand("DELETE * FROM 多栏账方案 WHERE 方案名称=?", FrmLogin.SystemCon)
            Cmd.Parameters.AddWithValue("?", Planname.Text)
            Cmd.ExecuteNonQuery()
            Cmd = New OleDbCommand("DELETE * FROM 列属性 WHERE 所属窗体=?", FrmLogin.SystemCon)
            Cmd.Parameters.AddWithValue("?", Planname.Text)
            Cmd.ExecuteNonQuery()
            For I As Integer = 0 To 栏目.Count - 1
                Cmd = New OleDbCommand("INSERT INTO 列属性(所属窗体,列名,列宽,显示,数据类型,排序) VALUES (?,?,?,TRUE,?,?)", FrmLogin.SystemCon)
                Cmd.Parameters.AddWithValue("?", Planname.Text)
                Cmd.Parameters.AddWithValue("?", 栏目(I))
                ' 摘要 is 150 wide, 借贷方向 is 40, and every other column is 85.
                Cmd.Parameters.AddWithValue("?", IIf(栏目(I) = "摘要", 150, IIf(栏目(I) = "借贷方向", 40, 85)))
                ' Index 0 is 日期. Indexes 1 and 2 (凭证字号, 摘要) and 借贷方向 are 文本, and every amount
                ' column, including each plan column, is 实数.
                Cmd.Parameters.AddWithValue("?", IIf(栏目(I) = "日期", "日期", IIf(I < 3 Or 栏目(I) = "借贷方向", "文本", "实数")))
                Cmd.Parameters.AddWithValue("?", I)
                Cmd.ExecuteNonQuery()
                ' Only the plan columns go into 多栏账方案. Grid row = I − 7 + 1, so I = 7 reads row 1
                ' and I = 9 reads row 3.
                If I >= 固定列.Length Then
                    Cmd = New OleDbCommand("INSERT INTO 多栏账方案(方案名称,上级科目,栏目名称,方向,科目代码,排序) VALUES (?,?,?,?,?,?)", FrmLogin.SystemCon)
                    Cmd.Parameters.AddWithValue("?", Planname.Text)
                    Cmd.Parameters.AddWithValue("?", 上级科目.Text)
                    Cmd.Parameters.AddWithValue("?", 栏目(I))
                    Cmd.Parameters.AddWithValue("?", C1FlexGrid1(I - 固定列.Length + 1, 1).ToString)
                    Cmd.Parameters.AddWithValue("?", C1FlexGrid1(I - 固定列.Length + 1, 2).ToString)
                    Cmd.Parameters.AddWithValue("?", I)
                    Cmd.ExecuteNonQuery()
                End If
            Next
            ' A new name is added to the list, so a later save or delete treats it as an existing
            ' plan.
            If Planname.FindStringExact(Planname.Text) = -1 Then Planname.Items.Add(Planname.Text)
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
