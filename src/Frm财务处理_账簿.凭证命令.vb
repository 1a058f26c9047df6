Partial Public Class Frm财务处理_账簿
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    '#################过滤
    Private Sub 过滤_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 过滤.Click
        ' Re-runs the form's Shown handler, so filtering goes through the same path as opening the
        ' window instead of a separate query.
        Me.Frm账簿_Shown(sender, e)
    End Sub

    '################# 列属性
    Private Sub 列属性_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 列属性.Click
        Try
            ' The column dialog is titled with this report's Me.Text and has its column 0 locked
            ' before it opens.
            Dim 窗体 As New Frm列属性
            窗体.Text = Me.Text
            窗体.C1FlexGrid1.Cols(0).AllowEditing = False
            ' Only an OK result makes FieldSet re-apply the stored column settings to the grid, so
            ' Cancel leaves the grid as it is.
            If 窗体.ShowDialog = DialogResult.OK Then
                FieldSet()
            End If
        Catch exp As Exception
            MsgBox(exp.Message)

        End Try

    End Sub
    ''' <summary>
    ''' Saves a column's new width as soon as it is dragged, keyed by this form's title and the
    ''' column's Name, so the next FieldSet restores it.
    ''' </summary>
    Private Sub C1FlexGrid1_AfterResizeColumn(ByVal sender As System.Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles C1FlexGrid1.AfterResizeColumn
        Try
            Cmd = New OleDb.OleDbCommand("UPDATE 列属性 SET 列宽=? WHERE 所属窗体=? AND 列名=?", FrmLogin.SystemCon)
            ' OleDb binds ? parameters by position, so these three AddWithValue calls must stay in
            ' the order of the placeholders in the SQL.
            Cmd.Parameters.AddWithValue("?", C1FlexGrid1.Cols(e.Col).Width.ToString)
            Cmd.Parameters.AddWithValue("?", Me.Text)
            Cmd.Parameters.AddWithValue("?", C1FlexGrid1.Cols(e.Col).Name)
            Cmd.ExecuteNonQuery()
        Catch exp As Exception
            MsgBox(exp.Message)

        End Try

    End Sub

    '#################双击
    Private Sub C1FlexGrid1_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C1FlexGrid1.DoubleClick
        Try
            ' Select Case True runs only the first matching branch. The journal report opens the
            ' voucher under the cursor, and 总分类账 drills into the detail ledger through the 明细账
            ' command. Any other report opens a voucher only while 凭证查看 is shown.
            Select Case True
                Case Me.Text = "会计分录序时簿"
                    Dim 窗体 As New Frm财务处理_记账凭证
                    窗体.CellDoubleClick = True
                    If 窗体.ShowDialog = DialogResult.OK Then
                        ' After OK the journal reloads with AddFlex, while the ledger branch below
                        ' reloads with AddMx, each matching how its report fills the grid.
                        Me.AddFlex()
                    End If
                Case Me.Text = "总分类账"
                    明细账.PerformClick()
                Case 凭证查看.Visible
                    ' A visible but disabled 凭证查看 makes the double-click do nothing.
                    If 凭证查看.Enabled Then
                        Dim 窗体 As New Frm财务处理_记账凭证
                        窗体.CellDoubleClick = True
                        If 窗体.ShowDialog = DialogResult.OK Then
                            Me.AddMx()
                        End If
                    End If
            End Select

        Catch exp As Exception
            MsgBox(exp.Message)

        End Try

    End Sub

    '################ 新增
    Private Sub 新增_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 新增.Click
        Try
            ' The new voucher window is kept in FrmMain.Frm凭证录入 rather than in a local, and the
            ' grid reloads only when it closes with OK.
            FrmMain.Frm凭证录入 = New Frm财务处理_记账凭证
            If FrmMain.Frm凭证录入.ShowDialog = DialogResult.OK Then
                AddFlex()
            End If

        Catch exp As Exception
            MsgBox(exp.Message)

        End Try

    End Sub
    '############## 复制
    Private Sub 复制_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 复制.Click
        Try
            FrmMain.Frm凭证录入 = New Frm财务处理_记账凭证
            ' CopyID makes the voucher window start from a copy of a voucher. Otherwise this is
            ' the same path as 新增.
            FrmMain.Frm凭证录入.CopyID = True
            If FrmMain.Frm凭证录入.ShowDialog = DialogResult.OK Then
                AddFlex()
            End If

        Catch exp As Exception
            MsgBox(exp.Message)

        End Try

    End Sub

    ' ###################删除
    Private Sub 删除_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 删除.Click
        ' This local RowSel hides the form-level RowSel that voucher printing advances, so the
        ' walk below leaves the print state alone.
        Dim RowSel As Int16
        Try
            Cmd = New OleDb.OleDbCommand("SELECT 凭证删除 FROM 系统登录表 WHERE 用户名称=?", FrmLogin.SystemCon)
            Cmd.Parameters.AddWithValue("?", FrmMdi.操作员.Text)
            ' Reads the operator's 凭证删除 right from 系统登录表. A False value stops here before any row
            ' is touched.
            If Cmd.ExecuteScalar = False Then
                MsgBox("用户""" & FrmMdi.操作员.Text & """没有凭证删除的权限！", MsgBoxStyle.Information)
                Exit Sub
            End If
            ' Walks up from the selected grid row to the nearest row whose 日期 is filled, and uses
            ' that row's 顺序号 as the voucher. Grid row R is table row R - 1 because grid row 0 is
            ' the header. For example, selecting grid row 5 when row 3 is the nearest dated row
            ' deletes by MyTable row 2. If the walk reaches row 0, nothing is done.
            RowSel = C1FlexGrid1.RowSel
            Do While RowSel >= 1
                If IsDBNull(C1FlexGrid1.Rows.Item(RowSel)("日期")) = False Then
                    If MsgBox("确定删除" + C1FlexGrid1.Rows.Item(RowSel)("期间").ToString + "期""" + C1FlexGrid1.Rows.Item(RowSel)("凭证字号") + """凭证吗？", MsgBoxStyle.OkCancel + MsgBoxStyle.Information) = MsgBoxResult.Ok Then
                        Cmd = New OleDb.OleDbCommand("DELETE * FROM 记账凭证 WHERE 顺序号=?", FrmLogin.SystemCon)
                        Cmd.Parameters.AddWithValue("?", MyTable.Rows.Item(RowSel - 1)("顺序号"))
                        Cmd.ExecuteNonQuery()
                        ' Deleting removes rows, so the grid is reloaded rather than patched.
                        AddFlex()
                    End If
                    ' Exit Do runs whether or not the user confirmed, so Cancel also ends the
                    ' walk.
                    Exit Do
                End If
                RowSel = RowSel - 1
            Loop

        Catch exp As Exception
            MsgBox(exp.Message)

        End Try

    End Sub

    Private Sub AddColor(ByVal N As Int16)
        Try
            Cmd = New OleDb.OleDbCommand("SELECT 过账标志,审核标志,作废标志 FROM 记账凭证 WHERE 顺序号=?", FrmLogin.SystemCon)
            Cmd.Parameters.AddWithValue("?", N)
            Myreader = Cmd.ExecuteReader
            Do While Myreader.Read
                For I As Int32 = 0 To MyTable.Rows.Count - 1
                    If MyTable.Rows.Item(I)("顺序号") = N Then
                        ' Select Case on True picks the first flag that is True. The order is 作废,
                        ' then 过账, then 审核, and a voucher with none of them gets the window
                        ' colour.
                        Dim 标志 As Boolean = True
                        Select Case 标志
                            Case Myreader("作废标志")
                                C1FlexGrid1.Rows.Item(I + 1).StyleNew.BackColor = Color.FromArgb(CType(239, Byte), CType(225, Byte), CType(224, Byte))
                            Case Myreader("过账标志")
                                C1FlexGrid1.Rows.Item(I + 1).StyleNew.BackColor = Color.FromArgb(CType(255, Byte), CType(255, Byte), CType(217, Byte))
                            Case Myreader("审核标志")
                                C1FlexGrid1.Rows.Item(I + 1).StyleNew.BackColor = Color.FromArgb(CType(240, Byte), CType(255, Byte), CType(255, Byte))
                            Case Else
                                C1FlexGrid1.Rows.Item(I + 1).StyleNew.BackColor = SystemColors.Window
                        End Select
                    End If
                Next I
            Loop
            Myreader.Close()

        Catch exp As Exception
            MsgBox(exp.Message)

        End Try

    End Sub

    '#################### 作废
    Private Sub 作废_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 作废.Click
        Dim RowSel As Int16
        Try
            Cmd = New OleDb.OleDbCommand("SELECT 凭证作废 FROM 系统登录表 WHERE 用户名称=?", FrmLogin.SystemCon)
            Cmd.Parameters.AddWithValue("?", FrmMdi.操作员.Text)
            ' Same permission pattern as delete, here with the 凭证作废 right.
            If Cmd.ExecuteScalar = False Then
                MsgBox("用户""" & FrmMdi.操作员.Text & """没有凭证作废的权限！", MsgBoxStyle.Information)
                Exit Sub
            End If
            RowSel = C1FlexGrid1.RowSel
            Do While RowSel >= 1
                ' Void and restore find the voucher by a filled 凭证字号, while delete, 销章 and posting
                ' use 日期.
                If IsDBNull(C1FlexGrid1.Rows.Item(RowSel)("凭证字号")) = False Then
                    If MsgBox("确定作废""" & C1FlexGrid1.Rows.Item(RowSel)("凭证字号").ToString & """凭证吗？", MsgBoxStyle.OkCancel + MsgBoxStyle.Information) = MsgBoxResult.Ok Then
                        Cmd = New OleDb.OleDbCommand("UPDATE 记账凭证 SET 作废标志=True WHERE 顺序号=?", FrmLogin.SystemCon)
                        Cmd.Parameters.AddWithValue("?", MyTable.Rows.Item(RowSel - 1)("顺序号"))
                        Cmd.ExecuteNonQuery()
                        ' The void mark is written into MyTable and the rows recolored instead of
                        ' calling AddFlex, so the list keeps its place.
                        MyTable.Rows.Item(RowSel - 1)("作废") = "√"
                        AddColor(MyTable.Rows.Item(RowSel - 1)("顺序号").ToString)
                    End If
                    Exit Do
                End If
                RowSel = RowSel - 1
            Loop

        Catch exp As Exception
            MsgBox(exp.Message)

        End Try

    End Sub
    ' ######################恢复
    Private Sub 恢复_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 恢复.Click
        ' Restore clears 作废标志 with no permission check or confirmation, using the same upward walk
        ' as void.
        Dim RowSel As Int16
        Try
            RowSel = C1FlexGrid1.RowSel
            Do While RowSel >= 1
                If IsDBNull(C1FlexGrid1.Rows.Item(RowSel)("凭证字号")) = False Then
                    Cmd = New OleDb.OleDbCommand("UPDATE 记账凭证 SET 作废标志=False WHERE 顺序号=?", FrmLogin.SystemCon)
                    Cmd.Parameters.AddWithValue("?", MyTable.Rows.Item(RowSel - 1)("顺序号"))
                    Cmd.ExecuteNonQuery()
                    MyTable.Rows.Item(RowSel - 1)("作废") = DBNull.Value
                    AddColor(MyTable.Rows.Item(RowSel - 1)("顺序号").ToString)
                    Exit Do
                End If
                RowSel = RowSel - 1
            Loop

        Catch exp As Exception
            MsgBox(exp.Message)

        End Try

    End Sub
    '#################### 审核
    Private Sub 审核_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 审核.Click
        Try
            ' Opens the voucher window in audit mode (Sh) for the row under the cursor. The list
            ' reloads only on OK.
            Dim 窗体 As Frm财务处理_记账凭证 = New Frm财务处理_记账凭证
            窗体.CellDoubleClick = True
            窗体.Sh = True
            If 窗体.ShowDialog = DialogResult.OK Then
                AddFlex()
            End If
        Catch exp As Exception
            MsgBox(exp.Message)

        End Try

    End Sub

    ' ###################销章
    Private Sub 销章_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 销章.Click
        Dim RowSel As Int16
        Try
            RowSel = C1FlexGrid1.RowSel
            Do While RowSel >= 1
                If IsDBNull(C1FlexGrid1.Rows.Item(RowSel)("日期")) = False Then
                    ' Clears the auditor and the flag in the database and in MyTable, then
                    ' recolors. A posted or voided voucher keeps its colour because those flags
                    ' rank above 审核 in AddColor.
                    Cmd = New OleDb.OleDbCommand("UPDATE 记账凭证 SET 审核人='',审核标志=False WHERE 顺序号=?", FrmLogin.SystemCon)
                    Cmd.Parameters.AddWithValue("?", MyTable.Rows.Item(RowSel - 1)("顺序号"))
                    Cmd.ExecuteNonQuery()
                    MyTable.Rows.Item(RowSel - 1)("审核") = DBNull.Value
                    MyTable.Rows.Item(RowSel - 1)("审核人") = DBNull.Value
                    AddColor(MyTable.Rows.Item(RowSel - 1)("顺序号").ToString)
                    Exit Do
                End If
                RowSel = RowSel - 1
            Loop

        Catch exp As Exception
            MsgBox(exp.Message)

        End Try

    End Sub

    ' ##################过账
    Private Sub 过账_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 过账.Click
        Dim RowSel As Int16
        Try
            RowSel = C1FlexGrid1.RowSel
            Do While RowSel >= 1
                If IsDBNull(C1FlexGrid1.Rows.Item(RowSel)("日期")) = False Then
                    ' Records the current operator as poster both in the database and in the
                    ' MyTable cells, so the grid shows it without reloading.
                    Cmd = New OleDb.OleDbCommand("UPDATE 记账凭证 SET 过账人=?,过账标志=True WHERE 顺序号=?", FrmLogin.SystemCon)
                    Cmd.Parameters.AddWithValue("?", FrmMdi.操作员.Text)
                    Cmd.Parameters.AddWithValue("?", MyTable.Rows.Item(RowSel - 1)("顺序号"))
                    Cmd.ExecuteNonQuery()
                    MyTable.Rows.Item(RowSel - 1)("过账") = "√"
                    MyTable.Rows.Item(RowSel - 1)("过账人") = FrmMdi.操作员.Text
                    AddColor(MyTable.Rows.Item(RowSel - 1)("顺序号").ToString)

                    Exit Do
                End If
                RowSel = RowSel - 1
            Loop

        Catch exp As Exception
            MsgBox(exp.Message)

        End Try

    End Sub

    ' ###################反过账
    Private Sub 反过账_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 反过账.Click
        Dim RowSel As Int16
        Try
            RowSel = C1FlexGrid1.RowSel
            Do While RowSel >= 1
                If IsDBNull(C1FlexGrid1.Rows.Item(RowSel)("日期")) = False Then
                    ' Reverses 过账 the same way, blanking 过账人 in the database and in the grid's
                    ' cells.
                    Cmd = New OleDb.OleDbCommand("UPDATE 记账凭证 SET 过账人='',过账标志=False WHERE 顺序号=?", FrmLogin.SystemCon)
                    Cmd.Parameters.AddWithValue("?", MyTable.Rows.Item(RowSel - 1)("顺序号"))
                    Cmd.ExecuteNonQuery()
                    MyTable.Rows.Item(RowSel - 1)("过账") = DBNull.Value
                    MyTable.Rows.Item(RowSel - 1)("过账人") = DBNull.Value
                    AddColor(MyTable.Rows.Item(RowSel - 1)("顺序号").ToString)
                    Exit Do
                End If
                RowSel = RowSel - 1
            Loop

        Catch exp As Exception
            MsgBox(exp.Message)

        End Try

    End Sub

    ''' <summary>
    ''' Batch-audits every voucher in the list, writing one line per voucher into the report window
    ''' Frm公共_报告. Only rows with a filled 日期 count as vouchers. The checks run in a fixed order:
    ''' maker is the current operator, already audited, already posted, voided. The first check that
    ''' hits records a failure and skips the rest.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Dim flag As Boolean = False
            ' count holds failures, count2 successes and count1 vouchers checked, so count1 =
            ' count + count2 at the end.
            Dim count1 As Int16
            Dim count As Int16
            Dim count2 As Int16
            For I As Int32 = 1 To MyTable.Rows.Count
                If IsDBNull(C1FlexGrid1.Rows.Item(I)("日期")) = False Then
                    flag = False '测试制单人与审核人是否同一人
                    ' IIF in the query returns True when 制单人 equals the operator, so this check
                    ' takes a single scalar query.
                    Cmd = New OleDb.OleDbCommand("SELECT IIF(制单人=?,TRUE,FALSE) FROM 记账凭证 WHERE 顺序号=?", FrmLogin.SystemCon)
                    Cmd.Parameters.AddWithValue("?", FrmMdi.操作员.Text)
                    Cmd.Parameters.AddWithValue("?", MyTable.Rows.Item(I - 1)("顺序号"))
                    If Cmd.ExecuteScalar = True Then
                        Frm公共_报告.RichTextBox1.Text = Frm公共_报告.RichTextBox1.Text & "凭证：" & MyTable.Rows.Item(I - 1)("期间").ToString & "期  " & MyTable.Rows.Item(I - 1)("凭证字号").ToString & "   失败(制单人与审核人不能同一人)" & vbLf
                        count = count + 1
                        flag = True
                    End If
                    If flag = False Then '是否已审核
                        Cmd = New OleDb.OleDbCommand("SELECT 审核标志 FROM 记账凭证 WHERE 顺序号=?", FrmLogin.SystemCon)
                        Cmd.Parameters.AddWithValue("?", MyTable.Rows.Item(I - 1)("顺序号"))
                        ' Each check queries the stored flag by 顺序号 rather than reading MyTable,
                        ' so the stored values decide.
                        If Cmd.ExecuteScalar = True Then
                            Frm公共_报告.RichTextBox1.Text = Frm公共_报告.RichTextBox1.Text & "凭证：" & MyTable.Rows.Item(I - 1)("期间").ToString & "期  " & MyTable.Rows.Item(I - 1)("凭证字号").ToString & "   失败(已审核)" & vbLf
                            count = count + 1
                            flag = True
                        End If
                    End If
                    If flag = False Then '是否已过账
                        Cmd = New OleDb.OleDbCommand("SELECT 过账标志 FROM 记账凭证 WHERE 顺序号=?", FrmLogin.SystemCon)
                        Cmd.Parameters.AddWithValue("?", MyTable.Rows.Item(I - 1)("顺序号"))
                        If Cmd.ExecuteScalar = True Then
                            Frm公共_报告.RichTextBox1.Text = Frm公共_报告.RichTextBox1.Text & "凭证：" & MyTable.Rows.Item(I - 1)("期间").ToString & "期  " & MyTable.Rows.Item(I - 1)("凭证字号").ToString & "   失败(已过账)" & vbLf
                            count = count + 1
                            flag = True
                        End If
                    End If

                    If flag = False Then '是否已作废
                        Cmd = New OleDb.OleDbCommand("SELECT 作废标志 FROM 记账凭证 WHERE 顺序号=?", FrmLogin.SystemCon)
                        Cmd.Parameters.AddWithValue("?", MyTable.Rows.Item(I - 1)("顺序号"))
                        If Cmd.ExecuteScalar = True Then
                            Frm公共_报告.RichTextBox1.Text = Frm公共_报告.RichTextBox1.Text & "凭证：" & MyTable.Rows.Item(I - 1)("期间").ToString & "期  " & MyTable.Rows.Item(I - 1)("凭证字号").ToString & "   失败(已作废)" & vbLf
                            count = count + 1
                            flag = True
                        End If
                    End If

                    If flag = False Then
                        ' Only a voucher that passed all four checks is updated, with the operator
                        ' as auditor. Failed vouchers are left unchanged in the database.
                        Cmd = New OleDb.OleDbCommand("UPDATE 记账凭证 SET 审核人=?,审核标志=TRUE WHERE 顺序号=?", FrmLogin.SystemCon)
                        Cmd.Parameters.AddWithValue("?", FrmMdi.操作员.Text)
                        Cmd.Parameters.AddWithValue("?", MyTable.Rows.Item(I - 1)("顺序号"))
                        Cmd.ExecuteNonQuery()

                        Frm公共_报告.RichTextBox1.Text = Frm公共_报告.RichTextBox1.Text & "凭证：" & MyTable.Rows.Item(I - 1)("期间").ToString & "期  " & MyTable.Rows.Item(I - 1)("凭证字号").ToString & "   成功" & vbLf
                        count2 = count2 + 1
                    End If
                    count1 = count1 + 1
                End If
                ' Progress is the share of rows visited. With 12 rows, I = 3 gives 25. A ratio
                ' such as 1/3*100 is stored as 33 in the Integer Value, while the label shows the
                ' full Double text.
                Frm公共_报告.ProgressBar1.Value = I / MyTable.Rows.Count * 100
                Frm公共_报告.Lbl_Pro.Text = (I / MyTable.Rows.Count * 100).ToString & "%"
            Next I
            ' The summary is appended to the same report text. Then the report's timer is stopped,
            ' its Cancel button re-enabled, and the list reloaded so audited rows show their new
            ' colour.
            Frm公共_报告.RichTextBox1.Text = Frm公共_报告.RichTextBox1.Text & "批量审核结束！" & vbLf & "共有凭证：" & count1.ToString & " 张" & vbLf & "成功：" & count2.ToString & " 张" & "   失败：" & count.ToString & " 张"
            Frm公共_报告.Timer1.Enabled = False
            Frm公共_报告.BtnCancel.Enabled = True
            Me.AddFlex()
        Catch exp As Exception
            ' Stopping the report timer here too means an exception does not leave it enabled.
            Frm公共_报告.Timer1.Enabled = False
            MsgBox(exp.Message)
        End Try

    End Sub
End Class
