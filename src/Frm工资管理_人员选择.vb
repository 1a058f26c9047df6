' Lets the user pick staff from 人事档案 by department. On load it builds a department tree from 部门,
' copies staff rows into an in-memory table with a leading 选中 checkbox column, and binds the grid
' to a DataView whose RowFilter follows the tree selection. Column layout comes from 列属性 rows
' keyed by the form caption, and widths the user changes are written back there. Multi, set before
' the form loads, chooses between checkbox multi-selection and double-click single selection.
Imports C1.Win.C1Ribbon
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1Input
Imports C1.C1Excel

Public Class Frm工资管理_人员选择
    ''' <summary>
    ''' Cmd and Myreader are shared by Load, FieldSet and the resize handler rather than created per
    ''' call.
    ''' </summary>
    Dim Cmd As OleDb.OleDbCommand
    Dim Myreader As OleDb.OleDbDataReader
    Dim MyTable As DataTable

    Dim DSTree As DataSet

    ''' <summary>
    ''' Load reads this, so it must be set before the form is shown. False hides the checkbox column
    ''' and both select buttons, and lets a double-click close the form with OK.
    ''' </summary>
    Friend Multi As Boolean
    ''' <summary>
    ''' Filter text built up by AfterSelect and Sub_Tree. It is reset each time a branch department
    ''' is selected.
    ''' </summary>
    Dim Sub_TreeNode As String


    ''' <summary>
    ''' The grid shows this view of MyTable. After load, only its RowFilter changes.
    ''' </summary>
    Dim Dv1 As New DataView

    ''' <summary>
    ''' Turns the selected node into a RowFilter on 部门. The node kind is read from the icons AddTree
    ''' sets: 0 for a department with children, 1/2 for a leaf, and 3 for the "全部" root.
    ''' </summary>
    Private Sub TreeView1_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs)
        Try
            If IsNothing(TreeView1.SelectedNode) Then
                ' No filter at all, so staff whose 部门 is null (none entered) are listed too.
                Dv1.RowFilter = ""
            Else
                If (TreeView1.SelectedNode.Text = "全部") Then
                    Dv1.RowFilter = ""
                Else
                    If TreeView1.SelectedNode.ImageIndex = 0 Then
                        ' The branch's own staff are listed too, and those of every department
                        ' below it.
                        Sub_TreeNode = "部门='" & TreeView1.SelectedNode.Name & "' OR "
                        For Each n As TreeNode In TreeView1.SelectedNode.Nodes
                            Sub_Tree(n)
                        Next
                        ' Each clause ends in " OR ", so the last four characters are cut. For
                        ' example, "部门='A' OR 部门='B' OR " becomes "部门='A' OR 部门='B'".
                        If Sub_TreeNode.Length > 4 Then
                            Dv1.RowFilter = Sub_TreeNode.Substring(0, Len(Sub_TreeNode) - 4)
                        End If
                    Else
                        ' A leaf department matches only its own full name.
                        If TreeView1.SelectedNode.SelectedImageIndex = 2 Then
                            Dv1.RowFilter = "部门='" & TreeView1.SelectedNode.Name & "'"
                        Else
                            ' Reached by any node that is neither the root, a branch nor a leaf
                            ' department.
                            Dv1.RowFilter = "部门 LIKE '%'"
                        End If

                    End If
                End If
            End If


            ' Clears the grid's current row so no earlier row stays highlighted after the list
            ' changes.
            Me.C1FlexGrid1.Row = -1
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Sub_Tree(ByVal n As TreeNode)
        Try
            ' Every department below the branch, leaf or not, is collected by its full name, which
            ' is what 人事档案.部门 holds.
            Sub_TreeNode = Sub_TreeNode & "部门='" & n.Name & "' OR "
            For Each n2 As TreeNode In n.Nodes
                Sub_Tree(n2)
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Recursively adds the 部门 rows whose 上级代码 equals ParentID. Name holds 项目全称, which is the value
    ''' the filters compare with 人事档案.部门, and 项目代码 is the key for the next level. For example, if
    ''' some row's 上级代码 is "01", the node for 项目代码 "01" gets a child and is switched from icons 1/2
    ''' to 0/0.
    ''' </summary>
    Private Sub AddTree(ByVal ParentID As String, ByVal pNode As TreeNode)
        Try
            Dim LTTransfer As New DataView(DSTree.Tables(0))
            LTTransfer.RowFilter = "上级代码 ='" & ParentID & "'"
            For Each r As DataRowView In LTTransfer
                Dim n As New TreeNode
                n.Name = r("项目全称")
                n.Text = r("项目名称")
                n.ImageIndex = 1
                n.SelectedImageIndex = 2
                ' Top-level departments hang under the "全部" root node created in Load.
                If (pNode Is Nothing) Then
                    TreeView1.Nodes(0).Nodes.Add(n)
                    AddTree(r("项目代码"), n)
                Else
                    pNode.Nodes.Add(n)
                    pNode.ImageIndex = 0
                    pNode.SelectedImageIndex = 0
                    AddTree(r("项目代码"), n)
                End If
                n.EnsureVisible()
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub FrmRYSZ_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim Da As OleDb.OleDbDataAdapter = New OleDb.OleDbDataAdapter

            TreeView1.Nodes.Clear()
            TreeView1.Nodes.Add(Nothing, "全部", 3, 3)
            DSTree = New DataSet

            ' DSTree must be filled before AddTree reads DSTree.Tables(0).
            Da.SelectCommand = New OleDb.OleDbCommand("SELECT * FROM 部门", FrmLogin.SystemCon)
            Da.Fill(DSTree)
            AddTree("", Nothing)  '加载树
            ' The root is selected before the AfterSelect handler is attached, so no filter runs
            ' yet.
            TreeView1.SelectedNode = TreeView1.Nodes(0)


            MyTable = New DataTable
            MyTable.TableName = "人事档案"

            Dim Col As DataColumn

            ' 选中 is added first, so it is column 0 and the copy loop below starts at 1 to skip it.
            Col = New DataColumn
            Col.ColumnName = "选中"
            Col.DataType = GetType(Boolean)
            MyTable.Columns.Add(Col)

            Cmd = New OleDb.OleDbCommand("SELECT ID,职员代码,职员姓名,部门 FROM 人事档案 ORDER BY 职员代码 ASC", FrmLogin.SystemCon)
            Myreader = Cmd.ExecuteReader
            ' The schema of the query result supplies column names and types, so MyTable mirrors
            ' ID, 职员代码, 职员姓名 and 部门.
            Dim Dt As DataTable = Myreader.GetSchemaTable

            For I As Short = 0 To Dt.Rows.Count - 1
                Col = New DataColumn
                Col.ColumnName = Dt.Rows(I).Item("ColumnName")
                Col.DataType = Dt.Rows(I).Item("DataType")
                MyTable.Columns.Add(Col)
            Next
            Dim R As DataRow
            Do While Myreader.Read = True
                R = MyTable.NewRow
                ' Every staff member starts unchecked.
                R("选中") = False
                For I As Short = 1 To MyTable.Columns.Count - 1
                    R(MyTable.Columns(I).ColumnName) = Myreader.Item(MyTable.Columns(I).ColumnName)
                Next
                MyTable.Rows.Add(R)
            Loop
            Myreader.Close()
            Dv1.Table = MyTable
            ' The grid is bound to Dv1, not MyTable, so tree filters change which rows it shows.
            Me.C1FlexGrid1.DataSource = Dv1
            FieldSet()
            If Multi = False Then
                BtnAllClear.Visible = False
                BtnAllSel.Visible = False
                Me.C1FlexGrid1.Cols("选中").Visible = False
            End If

            ' Attached last, so filtering cannot run while the tree is built or before Dv1 has its
            ' table.
            AddHandler TreeView1.AfterSelect, AddressOf TreeView1_AfterSelect
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Applies 列属性 rows to grid columns by position, starting at index 0 in 排序 order. That order
    ''' must therefore line up with the grid's columns. 数据类型 picks the alignment, type and format.
    ''' </summary>
    Private Sub FieldSet()
        Try
            Cmd = New OleDb.OleDbCommand("SELECT * FROM 列属性 WHERE 所属窗体=? ORDER BY 排序 ASC", FrmLogin.SystemCon)
            Cmd.Parameters.AddWithValue("@所属窗体", Me.Text)
            Myreader = Cmd.ExecuteReader
            Dim I As Short
            Do While Myreader.Read = True
                Me.C1FlexGrid1.Cols(I).Name = Myreader("列名")
                Me.C1FlexGrid1.Cols(I).Caption = Myreader("列名")
                Me.C1FlexGrid1.Cols(I).Width = Myreader("列宽")
                Me.C1FlexGrid1.Cols(I).Visible = Myreader("显示")
                Me.C1FlexGrid1.Cols(I).AllowEditing = False
                Me.C1FlexGrid1.Cols(I).TextAlignFixed = TextAlignEnum.CenterCenter
                Select Case Myreader("数据类型")
                    Case "日期"
                        Me.C1FlexGrid1.Cols(I).TextAlign = TextAlignEnum.CenterCenter
                        Me.C1FlexGrid1.Cols(I).DataType = GetType(Date)
                        Me.C1FlexGrid1.Cols(I).Format = "yyyy-MM-dd"
                    Case "数字"
                        Me.C1FlexGrid1.Cols(I).TextAlign = TextAlignEnum.RightCenter
                        Me.C1FlexGrid1.Cols(I).DataType = GetType(Double)
                        Me.C1FlexGrid1.Cols(I).Format = "N2"
                    Case "是/否"
                        Me.C1FlexGrid1.Cols(I).TextAlign = TextAlignEnum.CenterCenter
                        Me.C1FlexGrid1.Cols(I).DataType = GetType(Boolean)
                End Select
                I = I + 1
            Loop
            Myreader.Close()
            ' Every column configured above was locked, and this re-enables only the checkbox.
            Me.C1FlexGrid1.Cols("选中").AllowEditing = True
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Saves the new width under the form caption and the column caption, so FieldSet restores it
    ''' the next time the form loads.
    ''' </summary>
    Private Sub C1FlexGrid1_AfterResizeColumn(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles C1FlexGrid1.AfterResizeColumn
        Try
            Cmd = New OleDb.OleDbCommand("UPDATE 列属性 SET 列宽='" & Me.C1FlexGrid1.Cols(e.Col).Width.ToString & "' WHERE 所属窗体=? AND 列名=?", FrmLogin.SystemCon)
            Cmd.Parameters.AddWithValue("@所属窗体", Me.Text)
            Cmd.Parameters.AddWithValue("@列名", Me.C1FlexGrid1.Cols(e.Col).Caption)
            Cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub BtnAllSel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAllSel.Click
        Try
            ' Row 0 is the header. Only rows shown by the current department filter are marked,
            ' because the grid is bound to Dv1.
            For I As Short = 1 To Me.C1FlexGrid1.Rows.Count - 1
                Me.C1FlexGrid1.Rows(I).Item("选中") = True
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub BtnAllClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAllClear.Click
        Try
            ' Same as select-all, so rows hidden by the filter keep their state.
            For I As Short = 1 To Me.C1FlexGrid1.Rows.Count - 1
                Me.C1FlexGrid1.Rows(I).Item("选中") = False
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub C1FlexGrid1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles C1FlexGrid1.DoubleClick
        Try
            ' In multi mode a double-click does nothing, and the choice is made with the
            ' checkboxes.
            If Multi = False Then Me.DialogResult = Windows.Forms.DialogResult.OK
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
