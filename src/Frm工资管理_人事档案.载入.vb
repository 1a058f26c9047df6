' Lists employee records from 人事档案 in a grid, filtered by a department tree built from 部门, with
' column layout taken from 人事项目. On load, the tree is built first, then the table is filled and
' bound through Dv1, FieldSet arranges the columns, a saved sort is applied and AddColor greys
' rows. The event handlers are attached only after all of that. Dv1, Cmd, Myreader and
' Sub_TreeNode are form-wide fields shared by the methods. Errors in each handler are shown in a
' message box rather than passed on.
Imports C1.Win.C1FlexGrid
Imports System.Data.OleDb
Partial Public Class Frm工资管理_人事档案
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    Private Sub 列属性_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 列属性.Click
        Try
            ' The dialog gets this form's title. FieldSet then reapplies the 人事项目 settings, so any
            ' changes show in the grid without reopening the form.
            Dim FrmC As New Frm列属性
            FrmC.Text = Me.Text
            If FrmC.ShowDialog = Windows.Forms.DialogResult.OK Then
                FieldSet()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Recursively adds the 部门 rows whose 上级代码 equals ParentID. The first call passes "" and
    ''' Nothing, so rows with an empty 上级代码 become children of the 全部 root. Each node's Name holds
    ''' 项目全称, which is the value the department filters compare against.
    ''' </summary>
    Private Sub AddTree(ByVal ParentID As String, ByVal pNode As System.Windows.Forms.TreeNode)
        Try
            Dim myTreeDv As New DataView(DSTree.Tables(0))
            Dim myrowview As DataRowView
            Dim myChildNode As TreeNode
            myTreeDv.RowFilter = "上级代码 ='" & ParentID & "'"
            For Each myrowview In myTreeDv
                myChildNode = New TreeNode
                myChildNode.Name = myrowview("项目全称")
                myChildNode.Text = myrowview("项目名称")
                ' Images 1/2 mark a leaf. A node is switched to 0/0 once it gains a child, and
                ' TreeView1_AfterSelect tests these indexes to choose between a branch filter and
                ' a single-department filter.
                myChildNode.ImageIndex = 1
                myChildNode.SelectedImageIndex = 2
                If pNode Is Nothing Then
                    With TreeView1
                        .Nodes(0).Nodes.Add(myChildNode)
                        AddTree(myrowview("项目代码"), myChildNode)
                    End With

                Else
                    pNode.Nodes.Add(myChildNode)
                    pNode.ImageIndex = 0
                    pNode.SelectedImageIndex = 0
                    AddTree(myrowview("项目代码"), myChildNode)
                End If
                myChildNode.EnsureVisible()
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Sub AddColor()
        Dim i As Int16
        Try
            ' Grid row i+1 shows Dv1 row i, because row 0 is the header. This only holds while the
            ' grid is bound to Dv1 in its current sort and filter.
            For i = 0 To Dv1.Count - 1
                If Dv1.Item(i).Item("不参与工资核算") = True Then
                    C1FlexGrid1.Rows(i + 1).StyleNew.ForeColor = Color.DarkGray
                Else
                    C1FlexGrid1.Rows(i + 1).StyleNew.ForeColor = System.Drawing.SystemColors.WindowText
                End If
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub


    Private Sub FrmRSDAGL_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim cmdcombo As OleDb.OleDbDataAdapter
            cmdcombo = New OleDb.OleDbDataAdapter
            TreeView1.Nodes.Clear()
            ' The root node uses image 3 for both states and has no name. AfterSelect recognises
            ' it by its text.
            TreeView1.Nodes.Add(Nothing, "全部", 3, 3)

            DSTree = New DataSet
            cmdcombo.SelectCommand = New OleDbCommand("SELECT * FROM 部门", FrmLogin.SystemCon)
            cmdcombo.Fill(DSTree)
            AddTree("", Nothing)
            TreeView1.SelectedNode = TreeView1.Nodes(0)
            MyTable = New DataTable
            MyTable.TableName = "人事档案"

            Dv1 = New DataView
            ' AfterSelect and SelChange have no Handles clause. They are attached only at the end
            ' of this method, so selecting the root, binding and sorting run before either handler
            ' can react.
            RemoveHandler TreeView1.AfterSelect, AddressOf TreeView1_AfterSelect
            RemoveHandler C1FlexGrid1.SelChange, AddressOf C1FlexGrid1_SelChange
            Dim cmddin As OleDb.OleDbDataAdapter
            cmddin = New OleDb.OleDbDataAdapter
            Dim Str工资项目 = ""
            cmddin.SelectCommand = New OleDbCommand("SELECT * FROM [人事档案]", FrmLogin.SystemCon)
            cmddin.Fill(MyTable)
            Dv1.Table = MyTable
            C1FlexGrid1.DataSource = Dv1

            FieldSet()

            ' The sort is stored per form under the form's title. When a row exists, its text is
            ' used directly as the DataView sort expression.
            Cmd = New OleDb.OleDbCommand("SELECT 排序结果 FROM 排序 WHERE 所属窗体=?", FrmLogin.SystemCon)
            Cmd.Parameters.AddWithValue("?", Me.Text)
            If Not IsNothing(Cmd.ExecuteScalar) Then
                Dv1.Sort = Cmd.ExecuteScalar
            End If
            ' Runs after sorting so the row colours line up with the sorted order.
            AddColor()

            C1FlexGrid1.Row = -1

            ' The count leaves out the header row.
            FrmMdi.Msg.Text = "记录总数：" & C1FlexGrid1.Rows.Count - 1
            AddHandler C1FlexGrid1.SelChange, AddressOf C1FlexGrid1_SelChange
            AddHandler TreeView1.AfterSelect, AddressOf TreeView1_AfterSelect

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Columns not listed in 人事项目 keep their bound defaults. A 数据类型 outside the five cases leaves
    ''' the column's type and alignment unchanged.
    ''' </summary>
    Private Sub FieldSet()
        Try
            Dim i As Int16
            Cmd = New OleDb.OleDbCommand("SELECT 列名,列宽,显示,数据类型 FROM 人事项目 ORDER BY 排序 ASC", FrmLogin.SystemCon)
            Myreader = Cmd.ExecuteReader
            ' Column 0 is the ID column, so 人事项目 columns start at 1. The n-th row of 人事项目, in 排序
            ' order, configures grid column n: the grid column of that name is moved there first,
            ' because 人事项目 can be reordered while 人事档案 keeps its columns in creation order.
            i = 1
            While Myreader.Read
                C1FlexGrid1.Cols(Myreader.Item("列名")).Move(i)
                C1FlexGrid1.Cols(i).Name = Myreader.Item("列名")
                C1FlexGrid1.Cols(i).Caption = Myreader.Item("列名")
                C1FlexGrid1.Cols(i).Width = Myreader.Item("列宽")
                C1FlexGrid1.Cols(i).Visible = Myreader.Item("显示")
                C1FlexGrid1.Cols(i).TextAlignFixed = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
                Select Case Myreader.Item("数据类型")
                    Case "日期"
                        C1FlexGrid1.Cols(i).DataType = GetType(Date)
                        C1FlexGrid1.Cols(i).Format = "yyyy-MM-dd"
                        C1FlexGrid1.Cols(i).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
                    Case "实数"
                        C1FlexGrid1.Cols(i).DataType = GetType(Double)
                        C1FlexGrid1.Cols(i).Format = "N2"
                        C1FlexGrid1.Cols(i).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.RightCenter
                    Case "整数"
                        C1FlexGrid1.Cols(i).DataType = GetType(Int32)
                        C1FlexGrid1.Cols(i).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.RightCenter
                    Case "是/否"
                        C1FlexGrid1.Cols(i).DataType = GetType(Boolean)
                        C1FlexGrid1.Cols(i).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
                    Case "文本"
                        C1FlexGrid1.Cols(i).DataType = GetType(String)
                        C1FlexGrid1.Cols(i).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.LeftCenter
                End Select
                i = i + 1
            End While
            Myreader.Close()
            ' ID and 相片 are hidden whatever 显示 says for them.
            C1FlexGrid1.Cols("ID").Visible = False
            C1FlexGrid1.Cols("相片").Visible = False
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 新增_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 新增.Click
        Try
            Dim FrmC As New Frm工资管理_职员信息
            C1FlexGrid1.Row = -1
            FrmC.Text = "新增职员信息"
            FrmC.ShowDialog()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub C1FlexGrid1_AfterResizeColumn(ByVal sender As System.Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles C1FlexGrid1.AfterResizeColumn
        Try
            ' Caption equals 列名 after FieldSet, so the new width is saved to the matching 人事项目 row
            ' and restored on the next FieldSet.
            Cmd = New OleDb.OleDbCommand("UPDATE 人事项目 SET 列宽=? WHERE 列名=?", FrmLogin.SystemCon)
            Cmd.Parameters.AddWithValue("?", C1FlexGrid1.Cols(e.Col).Width.ToString)
            Cmd.Parameters.AddWithValue("?", C1FlexGrid1.Cols(e.Col).Caption)
            Cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub 冻结列_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 冻结列.Click
        Try
            Dim I As String
            ' The prompt shows the frozen count minus the fixed column 0, and shows 0 when nothing
            ' is frozen. For example, Frozen = 3 shows 2, and entering 2 sets Frozen back to 3.
            ' Input that is not a number fails the comparison below, and its error is shown by the
            ' Catch.
            I = InputBox("冻结列：", , CInt(CStr(C1FlexGrid1.Cols.Frozen - 1).Replace("-1", "0")))
            If I = "" Then Exit Sub
            If I >= 0 Then
                C1FlexGrid1.Cols.Frozen = I + 1
            End If


        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 关闭_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 关闭.Click
        Me.Close()
    End Sub

    Private Sub 删除_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 删除.Click
        Try
            ' Row 0 is the header; Row is -1 when no employee is selected.
            If C1FlexGrid1.Row > 0 Then
                If MsgBox("确定删除该员工及该员工所属的所有信息吗？", MsgBoxStyle.OkCancel + MsgBoxStyle.Information) = MsgBoxResult.Ok Then
                    ' Dv1 row Row-1 is the selected employee. This query only checks whether any
                    ' wage row exists, so the user can be warned before those rows are deleted.
                    Cmd = New OleDbCommand("SELECT 人事档案ID FROM 工资表 WHERE 人事档案ID=?", FrmLogin.SystemCon)
                    Cmd.Parameters.AddWithValue("?", Dv1(C1FlexGrid1.Row - 1)("ID"))
                    If Not IsNothing(Cmd.ExecuteScalar) Then
                        If MsgBox("该员工已存在工资数据,是否继续？", MsgBoxStyle.YesNo + MsgBoxStyle.Information) = MsgBoxResult.No Then Exit Sub
                    End If
                    Cmd = New OleDbCommand("DELETE * FROM 人事档案 WHERE ID=?", FrmLogin.SystemCon)
                    Cmd.Parameters.AddWithValue("?", Dv1(C1FlexGrid1.Row - 1)("ID"))
                    Cmd.ExecuteNonQuery()
                    ' The employee's wage rows go with the record, as the prompt says.
                    Cmd = New OleDbCommand("DELETE * FROM 工资表 WHERE 人事档案ID=?", FrmLogin.SystemCon)
                    Cmd.Parameters.AddWithValue("?", Dv1(C1FlexGrid1.Row - 1)("ID"))
                    Cmd.ExecuteNonQuery()
                    Cmd = New OleDbCommand("DELETE * FROM 计件工资 WHERE 人事档案ID=?", FrmLogin.SystemCon)
                    Cmd.Parameters.AddWithValue("?", Dv1(C1FlexGrid1.Row - 1)("ID"))
                    Cmd.ExecuteNonQuery()
                    ' Removes the row from the view so the grid updates without reloading the
                    ' table.
                    Dv1.Delete(C1FlexGrid1.RowSel - 1)
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub TreeView1_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs)
        Try
            ' Ist is True, so each "Ist = condition" test below passes exactly when the condition
            ' is True.
            Dim Ist = True
            ' 全部 sets no filter, so staff whose 部门 is null (none entered) are listed too.
            If Ist = IsNothing(TreeView1.SelectedNode) Then
                Dv1.RowFilter = ("")
            ElseIf Ist = (TreeView1.SelectedNode.Text = "全部") Then
                Dv1.RowFilter = ("")
            ElseIf Ist = (TreeView1.SelectedNode.ImageIndex = 0) Then
                ' The branch's own staff are listed too, and those of every department below it.
                Sub_TreeNode = "部门='" & TreeView1.SelectedNode.Name & "' OR "
                For Each Childr As TreeNode In TreeView1.SelectedNode.Nodes
                    Sub_Tree(Childr)
                Next
                ' This drops the trailing " OR " (4 characters). For example, "部门='A' OR 部门='B' OR
                ' " becomes "部门='A' OR 部门='B'".
                If Sub_TreeNode.Length > 4 Then
                    ' A branch always adds at least its own clause, so the length test passes
                    ' whenever this case runs.
                    Dv1.RowFilter = (Sub_TreeNode.Substring(0, Len(Sub_TreeNode) - 4))
                End If

            ElseIf Ist = (TreeView1.SelectedNode.SelectedImageIndex = 2) Then
                ' Reached for a leaf department, since only leaves keep SelectedImageIndex 2.
                Dv1.RowFilter = ("部门='" & TreeView1.SelectedNode.Name & "'")
            Else
                ' LIKE '%' keeps every row with a non-null 部门 and drops those with no department.
                Dv1.RowFilter = ("部门 LIKE '%'")
            End If
            ' Clears the selection so the grid does not point at a row of the previous filter.
            C1FlexGrid1.Row = -1
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    '**********************************************************************
    Private Sub Sub_Tree(ByVal N As TreeNode)
        Try
            ' Depth-first: the node's clause is appended before its children's, all onto the
            ' shared Sub_TreeNode, which AfterSelect resets before each use.
            Sub_TreeNode = Sub_TreeNode & "部门='" & N.Name & "' OR "
            For Each Childr As TreeNode In N.Nodes
                Sub_Tree(Childr)
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub 修改_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 修改.Click
        Try
            If C1FlexGrid1.RowSel > 0 Then
                ' Unlike 新增, this neither sets a title nor clears the grid selection, so the
                ' selected row is left as it is while the dialog is open.
                Dim FrmC As New Frm工资管理_职员信息
                FrmC.ShowDialog()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub FindTextBox_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' sender is typed Object, so Handle is looked up late-bound at run time. The result is an
        ' error if sender has no such member.
        FrmMdi.ChangeControlIme(sender.Handle)
    End Sub
End Class
