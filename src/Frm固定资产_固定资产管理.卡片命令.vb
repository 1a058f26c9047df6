' Runs the fixed-asset list window. It loads asset cards from the 固定资产 table into C1FlexGrid1
' through the DataView Dv1, opens the card form to add, edit, copy or change a card, and deletes
' cards. The form caption picks one of two modes, and the mode decides the query, which toolbar
' commands are hidden and how rows are tinted. Each load runs the query, binds the grid, applies
' FieldSet and then tints rows, and 修改 later reads those tint colours as state. Grid row n maps to
' Dv1 row n−1 because row 0 is the header row.
Imports System.Drawing.Printing
Imports C1.Win.C1FlexGrid

Partial Public Class Frm固定资产_固定资产管理
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    '********************************设置FlexGrid格式********************************************
    Private Sub FieldSet()
        Try
            ' Loads the stored column settings for this window, matched on the form caption, so
            ' each caption keeps its own layout. All settings are read, in 排序 order; a column not
            ' shown is hidden in place.
            Cmd = New OleDb.OleDbCommand("SELECT 列名,列宽,显示,数据类型 FROM 列属性 WHERE 所属窗体=? ORDER BY 排序 ASC", My.Forms.FrmLogin.SystemCon)
            Cmd.Parameters.AddWithValue("所属窗体", Me.Text)
            Myreader = Cmd.ExecuteReader
            ' Settings are matched by position: the nth settings row configures grid column n, so
            ' 排序 must follow the column order of the SELECT, or the names and types land on the
            ' wrong columns.
            Dim i As Short = 1
            Do While Myreader.Read
                C1FlexGrid1.Cols.Item(i).Name = Myreader.Item("列名")
                C1FlexGrid1.Cols.Item(i).Caption = Myreader.Item("列名")
                C1FlexGrid1.Cols.Item(i).Width = Myreader.Item("列宽")
                C1FlexGrid1.Cols.Item(i).Visible = Myreader.Item("显示")
                C1FlexGrid1.Cols.Item(i).TextAlignFixed = TextAlignEnum.CenterCenter
                ' A data type outside these five values leaves the column's type, format and
                ' alignment as the binding set them.
                Select Case Myreader.Item("数据类型")
                    Case "日期"
                        C1FlexGrid1.Cols.Item(i).DataType = GetType(System.DateTime)
                        C1FlexGrid1.Cols.Item(i).Format = "yyyy-MM-dd"
                        C1FlexGrid1.Cols.Item(i).TextAlign = TextAlignEnum.CenterCenter
                    Case "实数"
                        C1FlexGrid1.Cols.Item(i).DataType = GetType(System.Double)
                        ' N2 shows two decimals with group separators.
                        C1FlexGrid1.Cols.Item(i).Format = "N2"
                        C1FlexGrid1.Cols.Item(i).TextAlign = TextAlignEnum.RightCenter
                    Case "整数"
                        C1FlexGrid1.Cols.Item(i).DataType = GetType(System.Int32)
                        C1FlexGrid1.Cols.Item(i).TextAlign = TextAlignEnum.RightCenter
                    Case "是/否"
                        C1FlexGrid1.Cols.Item(i).DataType = GetType(System.Boolean)
                        C1FlexGrid1.Cols.Item(i).TextAlign = TextAlignEnum.CenterCenter
                    Case "文本"
                        C1FlexGrid1.Cols.Item(i).DataType = GetType(System.String)
                        C1FlexGrid1.Cols.Item(i).TextAlign = TextAlignEnum.LeftCenter
                End Select
                i = i + 1
            Loop
            Myreader.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 新增_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 新增.Click
        ' The new card starts with the current operator as 制单人. 新增 is only visible in 固定资产增加 mode,
        ' so the reload through Frm固定资产管理_Shown does not open the filter dialog.
        Try
            Dim frm固定资产卡片 As New Frm固定资产_固定资产卡片
            frm固定资产卡片.Text = "新增固定资产卡片"
            frm固定资产卡片.制单人.Text = My.Forms.FrmMdi.操作员.Text
            If frm固定资产卡片.ShowDialog = Windows.Forms.DialogResult.OK Then
                Frm固定资产管理_Shown(sender, e)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The form caption picks the mode. "固定资产增加" lists additions from the current period on. Any
    ''' other caption lists changes in the current period plus each asset's latest card from earlier
    ''' periods (unless it was cleared), and
    ''' it opens a filter dialog first.
    ''' </summary>
    Private Sub Frm固定资产管理_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        Try
            If Me.Text = "固定资产增加" Then
                变动.Visible = False
                清理.Visible = False
                MyTable = New DataTable("固定资产")
                Adp = New OleDb.OleDbDataAdapter
                ' In this mode 变动日期 is shown as 入账日期 and 变动方式 as 增加方式. The 列属性 names for this
                ' caption must match these aliases. The subqueries replace account and department
                ' codes with full names, and 净值 and 净额 are computed in the query. The current
                ' period text has 年 turned into a decimal point and 月 removed, and the result is
                ' inserted as a number.
                Adp.SelectCommand = New OleDb.OleDbCommand("SELECT ID,会计期间,备注,资产编码,资产名称,变动日期 AS 入账日期,资产类别,变动方式 AS 增加方式,经济用途,计量单位,数量,存放地点,原值,累计折旧,预计净残值,预计使用期数,已使用期间数,开始使用日期,(SELECT 科目全称 FROM 会计科目 WHERE 科目代码=固定资产科目) AS 固定资产科目,(SELECT 科目全称 FROM 会计科目 WHERE 科目代码=累计折旧科目) AS 累计折旧科目,折旧方法,工作量单位,减值准备,(SELECT 科目全称 FROM 会计科目 WHERE 科目代码=折旧费用科目) AS 折旧费用科目,(原值-累计折旧) AS 净值,(净值-减值准备) AS 净额,(SELECT 项目全称 FROM 部门 WHERE 项目代码=使用部门) AS 使用部门,使用状态,制单人,审核人 FROM [固定资产] WHERE 会计期间>=" & My.Forms.FrmMdi.当前期间.Text.Replace("年", ".").Replace("月", "") & " AND 备注='新增'", My.Forms.FrmLogin.SystemCon)
                Adp.Fill(MyTable)
                Dv1.Table = MyTable
                C1FlexGrid1.DataSource = Dv1

                FieldSet()
                For i As Short = 1 To C1FlexGrid1.Rows.Count - 1
                    ' Audited rows get a light cyan tint. This loop runs after FieldSet, so it
                    ' looks up 审核人 by the final column name.
                    If C1FlexGrid1.Rows(i).Item("审核人") <> "" Then C1FlexGrid1.Rows(i).StyleNew.BackColor = Color.FromArgb(240, 255, 255)
                Next
            Else
                新增.Visible = False
                复制.Visible = False
                MyTable = New DataTable("固定资产")
                Adp = New OleDb.OleDbDataAdapter
                ' The first branch keeps, for each distinct asset code, only the ID of its newest
                ' earlier-period record by 变动日期, and drops it if that record is marked 清理. The
                ' second branch adds every current-period record that is not marked 新增.
                Adp.SelectCommand = New OleDb.OleDbCommand("SELECT ID,会计期间,备注,资产编码,资产名称,变动日期,资产类别,变动方式,经济用途,计量单位,数量,存放地点,原值,累计折旧,预计净残值,预计使用期数,已使用期间数,开始使用日期,(SELECT 科目全称 FROM 会计科目 WHERE 科目代码=固定资产科目) AS 固定资产科目,(SELECT 科目全称 FROM 会计科目 WHERE 科目代码=累计折旧科目) AS 累计折旧科目,折旧方法,工作量单位,减值准备,(SELECT 科目全称 FROM 会计科目 WHERE 科目代码=折旧费用科目) AS 折旧费用科目,(原值-累计折旧) AS 净值,(净值-减值准备) AS 净额,(SELECT 项目全称 FROM 部门 WHERE 项目代码=使用部门) AS 使用部门,使用状态,制单人,审核人 FROM [固定资产] WHERE (会计期间<" & My.Forms.FrmMdi.当前期间.Text.Replace("年", ".").Replace("月", "") & " AND 备注<>'清理' AND ID IN (SELECT (SELECT TOP 1 ID FROM 固定资产 AS B WHERE B.资产编码=A.资产编码 AND B.会计期间<" & My.Forms.FrmMdi.当前期间.Text.Replace("年", ".").Replace("月", "") & " ORDER BY 变动日期 DESC) FROM (SELECT DISTINCT 资产编码 FROM 固定资产) AS A)) OR (备注<>'新增' AND 会计期间=" & My.Forms.FrmMdi.当前期间.Text.Replace("年", ".").Replace("月", "") & ")", My.Forms.FrmLogin.SystemCon)
                Adp.Fill(MyTable)
                Dv1.Table = MyTable

                Frm过滤.FilterTable = MyTable
                Frm过滤.Text = Me.Text
                ' If the filter dialog is cancelled, the view gets no row filter, layout or
                ' tinting. The stored sort below is still applied.
                If Frm过滤.ShowDialog = Windows.Forms.DialogResult.OK Then
                    ' SQLresult is applied on the client as a DataView row filter. AddFlex reuses
                    ' the same value later without reopening the dialog.
                    Dv1.RowFilter = Frm过滤.SQLresult
                    C1FlexGrid1.DataSource = Dv1

                    FieldSet()
                    For i As Short = 1 To C1FlexGrid1.Rows.Count - 1
                        ' This tint is also the marker that 修改 checks to refuse editing
                        ' earlier-period cards. Changing the colour here, in AddFlex and in 修改
                        ' must go together.
                        If C1FlexGrid1.Rows(i).Item("会计期间") < Val(My.Forms.FrmMdi.当前期间.Text.Replace("年", ".").Replace("月", "")) Then C1FlexGrid1.Rows(i).StyleNew.BackColor = Color.FromArgb(255, 255, 218)
                    Next
                End If
            End If

            Cmd = New OleDb.OleDbCommand("SELECT 排序结果 FROM 排序 WHERE 所属窗体=?", My.Forms.FrmLogin.SystemCon)
            Cmd.Parameters.AddWithValue("所属窗体", Me.Text)
            ' Each caption has its own stored sort expression. When no row is found, ExecuteScalar
            ' returns Nothing and the view keeps its current order.
            If IsNothing(Cmd.ExecuteScalar) = False Then Dv1.Sort = Cmd.ExecuteScalar
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub C1FlexGrid1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles C1FlexGrid1.DoubleClick
        ' Routing through 修改 gives a double-click the same tint, permission and audit checks as
        ' the toolbar command.
        Try
            修改.PerformClick()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 修改_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 修改.Click
        Try
            ' Rows tinted as earlier-period cards are ignored without any message. This check
            ' depends on the tint set in Frm固定资产管理_Shown and AddFlex.
            If C1FlexGrid1.RowSel > 0 AndAlso C1FlexGrid1.Rows(C1FlexGrid1.RowSel).StyleNew.BackColor <> Color.FromArgb(255, 255, 218) Then
                Cmd = New OleDb.OleDbCommand("SELECT 固定资产修改 FROM 系统登录表 WHERE 用户名称=?", My.Forms.FrmLogin.SystemCon)
                Cmd.Parameters.AddWithValue("用户名称", My.Forms.FrmMdi.操作员.Text)
                If Cmd.ExecuteScalar = False Then MsgBox("用户""" & My.Forms.FrmMdi.操作员.Text & """没有固定资产修改的权限！", MsgBoxStyle.Information) : Exit Sub
                ' Audited cards are refused even when the user holds the edit right.
                If C1FlexGrid1.Rows(C1FlexGrid1.RowSel).Item("审核人") <> "" Then MsgBox("已审核不能修改！", MsgBoxStyle.Exclamation) : Exit Sub

                Dim frm固定资产卡片 As New Frm固定资产_固定资产卡片
                frm固定资产卡片.Text = "修改固定资产卡片"
                ' The ID is read from the sorted, filtered view, so RowSel−1 points to the record
                ' the user sees.
                frm固定资产卡片.ID = Dv1(C1FlexGrid1.RowSel - 1).Item("ID")
                If frm固定资产卡片.ShowDialog = Windows.Forms.DialogResult.OK Then
                    ' AddFlex reloads the data without showing the filter dialog again, so the
                    ' user's current filter survives the edit.
                    AddFlex()
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 删除_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 删除.Click
        Try
            If C1FlexGrid1.RowSel > 0 Then
                Cmd = New OleDb.OleDbCommand("SELECT 固定资产删除 FROM 系统登录表 WHERE 用户名称=?", My.Forms.FrmLogin.SystemCon)
                Cmd.Parameters.AddWithValue("用户名称", My.Forms.FrmMdi.操作员.Text)
                If Cmd.ExecuteScalar = False Then MsgBox("用户""" & My.Forms.FrmMdi.操作员.Text & """没有固定资产删除的权限！", MsgBoxStyle.Information) : Exit Sub
                If C1FlexGrid1.Rows(C1FlexGrid1.RowSel).Item("审核人") <> "" Then MsgBox("已审核不能删除！", MsgBoxStyle.Exclamation) : Exit Sub

                ' Only the selected record, chosen by its ID, is deleted, even though the prompt
                ' names the asset code.
                If MsgBox("确定删除资产编码为""" & C1FlexGrid1.Rows(C1FlexGrid1.RowSel).Item("资产编码").ToString & """的所有信息吗？", MsgBoxStyle.Information + MsgBoxStyle.OkCancel, Nothing) = MsgBoxResult.Ok Then
                    '删除固定资产卡片
                    Cmd = New OleDb.OleDbCommand("DELETE * FROM 固定资产 WHERE ID=?", My.Forms.FrmLogin.SystemCon)
                    Cmd.Parameters.AddWithValue("ID", Dv1(C1FlexGrid1.RowSel - 1).Item("ID"))
                    ' The database row is deleted first. If that fails, the Catch runs and the
                    ' view still shows the row.
                    Cmd.ExecuteNonQuery()
                    ' Removing the row from the view updates the grid without a reload. Adp is
                    ' never used to write back, so this does not issue a second delete.
                    Dv1.Delete(C1FlexGrid1.RowSel - 1)
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 复制_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 复制.Click
        Try
            ' 复制 is only visible in 固定资产增加 mode, so the reload through Frm固定资产管理_Shown does not
            ' open the filter dialog.
            If C1FlexGrid1.RowSel > 0 Then
                Dim frm固定资产卡片 As New Frm固定资产_固定资产卡片
                frm固定资产卡片.Text = "复制固定资产卡片"
                ' The card form receives the source record's ID and is put into copy mode by its
                ' caption.
                frm固定资产卡片.ID = Dv1(C1FlexGrid1.RowSel - 1).Item("ID")
                If frm固定资产卡片.ShowDialog = Windows.Forms.DialogResult.OK Then
                    Frm固定资产管理_Shown(sender, e)
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub AddFlex()
        ' AddFlex repeats the loading in Frm固定资产管理_Shown but has no Try block, so errors reach the
        ' calling handler's Catch. It also sets no toolbar visibility in the second branch and
        ' does not read the stored sort.
        If Me.Text = "固定资产增加" Then
            变动.Visible = False
            清理.Visible = False
            MyTable = New DataTable("固定资产")
            Adp = New OleDb.OleDbDataAdapter
            Adp.SelectCommand = New OleDb.OleDbCommand("SELECT ID,会计期间,备注,资产编码,资产名称,变动日期 AS 入账日期,资产类别,变动方式 AS 增加方式,经济用途,计量单位,数量,存放地点,原值,累计折旧,预计净残值,预计使用期数,已使用期间数,开始使用日期,(SELECT 科目全称 FROM 会计科目 WHERE 科目代码=固定资产科目) AS 固定资产科目,(SELECT 科目全称 FROM 会计科目 WHERE 科目代码=累计折旧科目) AS 累计折旧科目,折旧方法,工作量单位,减值准备,(SELECT 科目全称 FROM 会计科目 WHERE 科目代码=折旧费用科目) AS 折旧费用科目,(原值-累计折旧) AS 净值,(净值-减值准备) AS 净额,(SELECT 项目全称 FROM 部门 WHERE 项目代码=使用部门) AS 使用部门,使用状态,制单人,审核人 FROM [固定资产] WHERE 会计期间>=" & My.Forms.FrmMdi.当前期间.Text.Replace("年", ".").Replace("月", "") & " AND 备注='新增'", My.Forms.FrmLogin.SystemCon)
            Adp.Fill(MyTable)
            Dv1.Table = MyTable
            C1FlexGrid1.DataSource = Dv1

            FieldSet()
            For i As Short = 1 To C1FlexGrid1.Rows.Count - 1
                If C1FlexGrid1.Rows(i).Item("审核人") <> "" Then C1FlexGrid1.Rows(i).StyleNew.BackColor = Color.FromArgb(240, 255, 255)
            Next
        Else
            MyTable = New DataTable("固定资产")
            Adp = New OleDb.OleDbDataAdapter
            Adp.SelectCommand = New OleDb.OleDbCommand("SELECT ID,会计期间,备注,资产编码,资产名称,变动日期,资产类别,变动方式,经济用途,计量单位,数量,存放地点,原值,累计折旧,预计净残值,预计使用期数,已使用期间数,开始使用日期,(SELECT 科目全称 FROM 会计科目 WHERE 科目代码=固定资产科目) AS 固定资产科目,(SELECT 科目全称 FROM 会计科目 WHERE 科目代码=累计折旧科目) AS 累计折旧科目,折旧方法,工作量单位,减值准备,(SELECT 科目全称 FROM 会计科目 WHERE 科目代码=折旧费用科目) AS 折旧费用科目,(原值-累计折旧) AS 净值,(净值-减值准备) AS 净额,(SELECT 项目全称 FROM 部门 WHERE 项目代码=使用部门) AS 使用部门,使用状态,制单人,审核人 FROM [固定资产] WHERE (会计期间<" & My.Forms.FrmMdi.当前期间.Text.Replace("年", ".").Replace("月", "") & " AND 备注<>'清理' AND ID IN (SELECT (SELECT TOP 1 ID FROM 固定资产 AS B WHERE B.资产编码=A.资产编码 AND B.会计期间<" & My.Forms.FrmMdi.当前期间.Text.Replace("年", ".").Replace("月", "") & " ORDER BY 变动日期 DESC) FROM (SELECT DISTINCT 资产编码 FROM 固定资产) AS A)) OR (备注<>'新增' AND 会计期间=" & My.Forms.FrmMdi.当前期间.Text.Replace("年", ".").Replace("月", "") & ")", My.Forms.FrmLogin.SystemCon)
            Adp.Fill(MyTable)
            Dv1.Table = MyTable

            ' This reuses the last filter from the dialog, so the reloaded data is narrowed the
            ' same way as before.
            Dv1.RowFilter = Frm过滤.SQLresult
            C1FlexGrid1.DataSource = Dv1

            FieldSet()
            For i As Short = 1 To C1FlexGrid1.Rows.Count - 1
                ' The tint must match the colour that 修改 checks, so earlier-period cards stay
                ' read-only after a reload.
                If C1FlexGrid1.Rows(i).Item("会计期间") < Val(My.Forms.FrmMdi.当前期间.Text.Replace("年", ".").Replace("月", "")) Then C1FlexGrid1.Rows(i).StyleNew.BackColor = Color.FromArgb(255, 255, 218)
            Next
        End If
    End Sub

    Private Sub 变动_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 变动.Click
        Try
            ' Unlike 修改, this handler makes no tint, permission or audit check, so earlier-period
            ' cards can be opened for change.
            If C1FlexGrid1.RowSel > 0 Then
                Dim frm固定资产卡片 As New Frm固定资产_固定资产卡片
                frm固定资产卡片.Text = "变动固定资产卡片"
                ' The change card gets the selected record's ID as its source and the current
                ' operator as 制单人.
                frm固定资产卡片.制单人.Text = My.Forms.FrmMdi.操作员.Text
                frm固定资产卡片.ID = Dv1(C1FlexGrid1.RowSel - 1).Item("ID")
                If frm固定资产卡片.ShowDialog = Windows.Forms.DialogResult.OK Then AddFlex()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
