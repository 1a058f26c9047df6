Imports System.Data.OleDb
Imports C1.Win.C1FlexGrid

''' <summary>
''' 银行对账：按 Frm出纳管理_对账过滤 选定的银行存款账户和日期，上面列银行日记账，下面列银行对账单。
''' 自动对账把方向和金额都相同的未勾对记录一一勾对；手工对账勾对两边各选中的一笔；取消对账撤销所选记录的勾对。
''' 勾对记在 出纳日记账.对账单ID 和 银行对账单.日记账ID（互指对方的 ID，0 为未勾对）。
''' </summary>
Partial Public Class Frm出纳管理_出纳对账
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    Private Cmd As OleDbCommand
    ''' <summary>
    ''' One filter dialog lives as long as this form, so its choices carry over between 过滤 clicks.
    ''' </summary>
    Private Frm过滤 As New Frm出纳管理_对账过滤
    ''' <summary>
    ''' This is the part of the filter's 账户 text before " - ", used as the query parameter.
    ''' </summary>
    Private 账户代码 As String = ""
    Private 日记账表 As DataTable
    Private 对账单表 As DataTable
    '取消对账作用于最近点过的表格
    Private 当前表格 As C1FlexGrid

    ''' <summary>
    ''' Nothing or DBNull reads as 0, so a missing amount equals a zero amount in 同额.
    ''' </summary>
    Private Shared Function 数(ByVal X As Object) As Double
        If X Is Nothing OrElse IsDBNull(X) Then Return 0
        Return CDbl(X)
    End Function

    Private Sub Frm出纳管理_出纳对账_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Try
            当前表格 = C1FlexGrid1
            ' 设定标题后过滤窗口填入本期的起止日期和银行存款账户。
            Frm过滤.Text = Me.Text
            过滤.PerformClick()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 过滤_Click(ByVal sender As Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 过滤.Click
        Try
            If Frm过滤.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' An empty 账户 means the filter had no bank account to offer.
                If Frm过滤.账户.Text = "" Then
                    MsgBox("没有可选的银行存款账户，请先在出纳初始数据中增加账户！", MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
                账户代码 = Split(Frm过滤.账户.Text, " - ")(0)
                查询()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Function 读表(ByVal SQL As String, ByVal 勾对列 As String) As DataTable
        Dim T As New DataTable
        Dim Adp As New OleDbDataAdapter
        ' Unless 包含已勾对记录 is checked, only rows whose link column is 0 are read. The three ? marks
        ' are filled in order by account, start date and end date, because OleDb binds by
        ' position.
        Adp.SelectCommand = New OleDbCommand(SQL & IIf(Frm过滤.包含已勾对记录.Checked, "", " AND " & 勾对列 & "=0") & " ORDER BY 日期,ID", FrmLogin.SystemCon)
        Adp.SelectCommand.Parameters.AddWithValue("@账户代码", 账户代码)
        Adp.SelectCommand.Parameters.AddWithValue("@起始日期", Frm过滤.起始日期.Value.Date)
        Adp.SelectCommand.Parameters.AddWithValue("@终止日期", Frm过滤.终止日期.Value.Date)
        Adp.Fill(T)
        ' 已勾对 is an in-memory flag derived from the link column, so matching can update it without
        ' rereading.
        T.Columns.Add("已勾对", GetType(Boolean))
        For Each R As DataRow In T.Rows
            R("已勾对") = 数(R(勾对列)) <> 0
        Next
        Return T
    End Function

    Private Sub 查询()
        日记账表 = 读表("SELECT ID,日期,凭证字,凭证号,摘要,结算方式,结算号,借方金额,贷方金额,对账单ID FROM 出纳日记账 WHERE 账户代码=? AND 日期 BETWEEN ? AND ?", "对账单ID")
        对账单表 = 读表("SELECT ID,日期,摘要,结算方式,结算号,借方金额,贷方金额,日记账ID FROM 银行对账单 WHERE 账户代码=? AND 日期 BETWEEN ? AND ?", "日记账ID")
        ' Rebinding to new tables drops the previous rows and selection. Each column is then
        ' shaped by its field name.
        C1FlexGrid1.DataSource = 日记账表
        C1FlexGrid2.DataSource = 对账单表
        For Each G As C1FlexGrid In New C1FlexGrid() {C1FlexGrid1, C1FlexGrid2}
            For I As Integer = 0 To G.Cols.Count - 1
                Select Case G.Cols(I).Name
                    Case "ID", "对账单ID", "日记账ID"
                        G.Cols(I).Visible = False
                    Case "日期"
                        G.Cols(I).Format = "yyyy-MM-dd"
                        G.Cols(I).Width = 80
                    Case "摘要"
                        G.Cols(I).Width = 200
                    Case "借方金额", "贷方金额"
                        G.Cols(I).Format = "N2"
                        G.Cols(I).Width = 100
                End Select
            Next
        Next
        FrmMdi.Msg.Text = "账户：" & Frm过滤.账户.Text & "    日期：" & Frm过滤.起始日期.Value.ToShortDateString & " 至 " & Frm过滤.终止日期.Value.ToShortDateString
    End Sub

    ''' <summary>
    ''' Writes both links, each record holding the other's ID, and flags the rows so later passes of
    ''' the auto loop skip them.
    ''' </summary>
    Private Sub 勾对(ByVal J As DataRow, ByVal S As DataRow)
        Cmd = New OleDbCommand("UPDATE 出纳日记账 SET 对账单ID=? WHERE ID=?", FrmLogin.SystemCon)
        Cmd.Parameters.AddWithValue("@对账单ID", S("ID"))
        Cmd.Parameters.AddWithValue("@ID", J("ID"))
        Cmd.ExecuteNonQuery()
        Cmd = New OleDbCommand("UPDATE 银行对账单 SET 日记账ID=? WHERE ID=?", FrmLogin.SystemCon)
        Cmd.Parameters.AddWithValue("@日记账ID", J("ID"))
        Cmd.Parameters.AddWithValue("@ID", S("ID"))
        Cmd.ExecuteNonQuery()
        J("已勾对") = True
        S("已勾对") = True
    End Sub

    Private Function 同额(ByVal J As DataRow, ByVal S As DataRow) As Boolean
        ' Both the debit and the credit must be equal. A journal row of 500 debit and 0 credit
        ' matches only a statement row of 500 debit and 0 credit.
        Return 数(J("借方金额")) = 数(S("借方金额")) And 数(J("贷方金额")) = 数(S("贷方金额"))
    End Function

    Private Sub 自动对账_Click(ByVal sender As Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 自动对账.Click
        Try
            If 日记账表 Is Nothing Then Exit Sub
            Dim 笔数 As Integer = 0
            ' Rows are taken in date and ID order. Each open journal row takes the first open
            ' statement row with equal amounts, so of two equal statement rows the earlier one is
            ' paired first.
            For Each J As DataRow In 日记账表.Rows
                If J("已勾对") Then Continue For
                For Each S As DataRow In 对账单表.Rows
                    If Not S("已勾对") AndAlso 同额(J, S) Then
                        勾对(J, S)
                        笔数 += 1
                        Exit For
                    End If
                Next
            Next
            查询()
            MsgBox("自动对账完成，共勾对" & 笔数 & "笔！", MsgBoxStyle.Information)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 手工对账_Click(ByVal sender As Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 手工对账.Click
        Try
            ' Row 0 is the header, so a Row below 1 means nothing is selected in that grid.
            If 日记账表 Is Nothing OrElse C1FlexGrid1.Row < 1 OrElse C1FlexGrid2.Row < 1 Then
                MsgBox("请选择要勾对的日记账和对账单！", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            ' A bound grid row's DataSource is the DataRow it shows, which gives direct access to
            ' ID and 已勾对.
            Dim J As DataRow = CType(C1FlexGrid1.Rows(C1FlexGrid1.Row).DataSource, DataRow)
            Dim S As DataRow = CType(C1FlexGrid2.Rows(C1FlexGrid2.Row).DataSource, DataRow)
            If J("已勾对") Or S("已勾对") Then
                MsgBox("所选记录已勾对！", MsgBoxStyle.Exclamation)
            ElseIf Not 同额(J, S) Then
                MsgBox("日记账与对账单的方向或金额不同，不能勾对！", MsgBoxStyle.Exclamation)
            Else
                勾对(J, S)
                查询()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 取消对账_Click(ByVal sender As Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 取消对账.Click
        Try
            ' 当前表格 is set by 表格_Enter and starts as C1FlexGrid1.
            If 日记账表 Is Nothing OrElse 当前表格.Row < 1 Then Exit Sub
            Dim R As DataRow = CType(当前表格.Rows(当前表格.Row).DataSource, DataRow)
            If Not R("已勾对") Then
                MsgBox("所选记录未勾对！", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            Dim 日记账ID, 对账单ID As Object
            ' On the journal side the pair is its own ID and 对账单ID. On the statement side it is
            ' 日记账ID and its own ID. Both sides are then reset to 0.
            If 当前表格 Is C1FlexGrid1 Then
                日记账ID = R("ID") : 对账单ID = R("对账单ID")
            Else
                日记账ID = R("日记账ID") : 对账单ID = R("ID")
            End If
            Cmd = New OleDbCommand("UPDATE 出纳日记账 SET 对账单ID=0 WHERE ID=?", FrmLogin.SystemCon)
            Cmd.Parameters.AddWithValue("@ID", 日记账ID)
            Cmd.ExecuteNonQuery()
            Cmd = New OleDbCommand("UPDATE 银行对账单 SET 日记账ID=0 WHERE ID=?", FrmLogin.SystemCon)
            Cmd.Parameters.AddWithValue("@ID", 对账单ID)
            Cmd.ExecuteNonQuery()
            查询()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Records which grid last took focus, so 取消对账 acts on that one.
    ''' </summary>
    Private Sub 表格_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles C1FlexGrid1.Enter, C1FlexGrid2.Enter
        当前表格 = sender
    End Sub

    Private Sub 关闭_Click(ByVal sender As Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 关闭.Click
        Me.Close()
    End Sub
End Class
