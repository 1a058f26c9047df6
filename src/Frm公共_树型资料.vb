' Edits a hierarchical code table whose name is the form's caption, showing each row as a tree
' node and writing the tree's shape back to the table. Load reads every row ordered by 节点位置, and
' AddTree nests each row under the row whose 项目代码 equals its 上级代码. Each node's text holds the code
' padded to ten characters, followed by the name, and every database step recovers the code from
' those first ten characters. Up, Down, Modify and drag-and-drop reshape the tree by cloning a
' node with its subtree into the new place and then removing the original. Save then walks the
' whole tree through Round, rewriting each row's sibling index, parent code and joined full name.
Imports System.Data.OleDb

Public Class Frm公共_树型资料
    ''' <summary>
    ''' Shared by Round, 删除下级 and the delete handler. Each use builds a new command and runs it
    ''' before the next assignment, so recursive calls do not overlap on it.
    ''' </summary>
    Dim Cmd As OleDbCommand
    Dim Myreader As OleDbDataReader
    Dim MyTable As DataTable
    ''' <summary>
    ''' Holds the rows read at load; only AddTree reads it, filtering its first table by parent
    ''' code.
    ''' </summary>
    Dim DSTree As DataSet

    ''' <summary>
    ''' Builds the subtree for one parent code depth-first. A DataView over the loaded rows keeps
    ''' only rows whose 上级代码 equals ParentID, and each match is added under pNode, or as a root when
    ''' pNode is Nothing, before the recursive call adds its own children. Load starts it with an
    ''' empty code, so rows with an empty 上级代码 become roots.
    ''' </summary>
    Private Sub AddTree(ByVal ParentID As String, ByVal pNode As TreeNode)
        Try
            Dim dv As New DataView(DSTree.Tables(0))
            dv.RowFilter = "上级代码 ='" & ParentID & "'"
            For Each dr As DataRowView In dv
                Dim cNode As TreeNode
                If pNode Is Nothing Then
                    ' The code is padded with spaces to ten characters and followed by the name.
                    ' For example, code 101 and name X give "101" plus seven spaces plus "X";
                    ' Substring(0, 10).TrimEnd recovers "101" and Substring(10) recovers "X".
                    ' Codes must be at most ten characters, since Space needs a non-negative
                    ' count. Image 1 and selected image 2 mark a leaf.
                    cNode = TreeView1.Nodes.Add(Nothing, dr.Item("项目代码").ToString + Space(10 - Len(dr.Item("项目代码").ToString)) + dr.Item("项目名称").ToString, 1, 2)
                    AddTree(dr.Item("项目代码"), cNode)
                Else
                    cNode = pNode.Nodes.Add(Nothing, dr.Item("项目代码").ToString + Space(10 - Len(dr.Item("项目代码").ToString)) + dr.Item("项目名称").ToString, 1, 2)
                    ' A node that receives a child switches to image 0, the image for nodes with
                    ' children.
                    pNode.ImageIndex = 0
                    pNode.SelectedImageIndex = 0
                    AddTree(dr.Item("项目代码"), cNode)
                End If
                ' EnsureVisible expands every ancestor, so the loaded tree opens fully expanded.
                cNode.EnsureVisible()
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub FrmBMGL_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim SysDA As New OleDbDataAdapter
        Try
            Me.TreeView1.Nodes.Clear()
            DSTree = New DataSet
            ' The table name comes from the form's caption, so the caller must set Text before the
            ' form loads. ORDER BY 节点位置 sets the sibling order that AddTree adds nodes in.
            SysDA.SelectCommand = New OleDbCommand("SELECT * FROM " + Me.Text + " ORDER BY 节点位置", FrmLogin.SystemCon)
            SysDA.Fill(DSTree)
            AddTree("", Nothing)
            If TreeView1.Nodes.Count > 0 Then
                ' Selecting the first root raises AfterSelect, which sets the button states. An
                ' empty tree raises no selection, so Modify and Delete are turned off here
                ' instead.
                TreeView1.SelectedNode = TreeView1.Nodes(0)
            Else
                Me.BtnDel.Enabled = False
                Me.BtnModify.Enabled = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Writes one node and then its subtree, parent before children. The node is first reset to the
    ''' leaf images, and a child's Round later sets it back to image 0, so a node whose children
    ''' were all moved away ends up shown as a leaf. Because the Try sits inside each call, a
    ''' failing node shows its message and skips its own subtree, while the caller's loop still
    ''' writes its siblings.
    ''' </summary>
    Private Sub Round(ByVal n As TreeNode)
        Try
            Dim tn As TreeNode
            n.ImageIndex = 1
            n.SelectedImageIndex = 2
            If n.Parent Is Nothing Then
                ' A root is stored with an empty 上级代码, matching the empty code AddTree starts from
                ' at load.
                Cmd = New OleDbCommand("UPDATE " + Me.Text + " SET 节点位置=?,上级代码='' WHERE 项目代码=?", FrmLogin.SystemCon)
                ' OleDb binds ? placeholders by position, not by name, so parameters must be added
                ' in placeholder order. 节点位置 is the node's index among its siblings; for example,
                ' a third child stores "2".
                Cmd.Parameters.AddWithValue("@节点位置", n.Index.ToString)
                Cmd.Parameters.AddWithValue("@项目代码", n.Text.Substring(0, 10).TrimEnd(" "))
            Else
                Cmd = New OleDbCommand("UPDATE " + Me.Text + " SET 节点位置=?,上级代码=? WHERE 项目代码=?", FrmLogin.SystemCon)
                Cmd.Parameters.AddWithValue("@节点位置", n.Index.ToString)
                Cmd.Parameters.AddWithValue("@上级代码", n.Parent.Text.Substring(0, 10).TrimEnd(" "))
                Cmd.Parameters.AddWithValue("@项目代码", n.Text.Substring(0, 10).TrimEnd(" "))
                n.Parent.ImageIndex = 0
                n.Parent.SelectedImageIndex = 0
            End If
            Cmd.ExecuteNonQuery()
            ' 项目全称 is the names along the path from the root, joined as 会计科目.科目全称 is ("一车间 - 甲班").
            Cmd = New OleDbCommand("UPDATE " + Me.Text + " SET 项目全称=? WHERE 项目代码=?", FrmLogin.SystemCon)
            Cmd.Parameters.AddWithValue("@项目全称", 全称(n))
            Cmd.Parameters.AddWithValue("@项目代码", n.Text.Substring(0, 10).TrimEnd(" "))
            Cmd.ExecuteNonQuery()
            For Each tn In n.Nodes
                Round(tn)
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Joins names from the root down by recursing to the parent first. A root returns just its
    ''' name, and three levels named X, Y and Z give "X - Y - Z".
    ''' </summary>
    Private Function 全称(ByVal n As TreeNode) As String
        If n.Parent Is Nothing Then Return n.Text.Substring(10)
        Return 全称(n.Parent) & " - " & n.Text.Substring(10)
    End Function

    ''' <summary>
    ''' Rewrites position, parent and full name for every node. Up, Down and drag moves reach the table only
    ''' through this call, so Add, Modify and Delete also persist any earlier moves.
    ''' </summary>
    Private Sub Save()
        Try
            Dim tn As TreeNode
            For Each tn In Me.TreeView1.Nodes
                Round(tn)
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub BtnModify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnModify.Click
        Try
            ' The detail dialog is prefilled with the selected node's code and name, and with a
            ' parent choice of "<无>" or its current parent code; index 1 keeps the current parent.
            Dim FrmBM As New Frm公共_树型资料_明细
            FrmBM.Text = "修改" + Me.Text + ""
            FrmBM.TextBox1.Text = TreeView1.SelectedNode.Text.Substring(0, 10).TrimEnd(" ")
            FrmBM.TextBox2.Text = TreeView1.SelectedNode.Text.Substring(10, Len(TreeView1.SelectedNode.Text) - 10)
            If TreeView1.SelectedNode.Parent Is Nothing Then
                FrmBM.ComboBox1.Items.AddRange(New Object() {"<无>"})
                FrmBM.ComboBox1.SelectedIndex = 0
            Else
                FrmBM.ComboBox1.Items.AddRange(New Object() {"<无>", TreeView1.SelectedNode.Parent.Text.Substring(0, 10).TrimEnd(" ")})
                FrmBM.ComboBox1.SelectedIndex = 1
            End If
            If FrmBM.ShowDialog = Windows.Forms.DialogResult.OK Then
                TreeView1.SelectedNode.Text = FrmBM.TextBox1.Text + Space(10 - Len(FrmBM.TextBox1.Text)) + FrmBM.TextBox2.Text
                ' Choosing "<无>" makes the node a root: a clone carrying the whole subtree is
                ' appended after the last root, the original is removed, and the clone is
                ' selected. A node that was already a root is offered only "<无>", so it is also
                ' moved to the end of the roots.
                If FrmBM.ComboBox1.SelectedIndex = 0 Then
                    TreeView1.Nodes.Insert(TreeView1.Nodes.Count, TreeView1.SelectedNode.Clone)
                    TreeView1.SelectedNode.Remove()
                    TreeView1.SelectedNode = TreeView1.Nodes(TreeView1.Nodes.Count - 1)
                End If
                Save()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub BtnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAdd.Click
        Try
            Dim FrmBM As New Frm公共_树型资料_明细
            FrmBM.Text = "增加" + Me.Text + ""
            If TreeView1.Nodes.Count > 0 Then
                ' The suggested parent is the selected node, at index 1. An empty tree offers only
                ' "<无>", so the first entry becomes a root.
                FrmBM.ComboBox1.Items.AddRange(New Object() {"<无>", TreeView1.SelectedNode.Text.Substring(0, 10).TrimEnd(" ")})
                FrmBM.ComboBox1.SelectedIndex = 1
            Else
                FrmBM.ComboBox1.Items.AddRange(New Object() {"<无>"})
                FrmBM.ComboBox1.SelectedIndex = 0
            End If
            If FrmBM.ShowDialog = Windows.Forms.DialogResult.OK Then
                If FrmBM.ComboBox1.SelectedIndex = 0 Then
                    ' A root is appended after the existing roots, and a child after the selected
                    ' node's existing children. Either way the new node is selected, and Save
                    ' writes its index, parent code and full name to the row with its code.
                    TreeView1.SelectedNode = TreeView1.Nodes.Add(FrmBM.TextBox1.Text + Space(10 - Len(FrmBM.TextBox1.Text)) + FrmBM.TextBox2.Text)
                Else
                    TreeView1.SelectedNode = TreeView1.SelectedNode.Nodes.Add(FrmBM.TextBox1.Text + Space(10 - Len(FrmBM.TextBox1.Text)) + FrmBM.TextBox2.Text)
                End If
                Save()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub BtnDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDel.Click
        Try
            ' Moves not yet saved are written first, so the rows below are found as the tree shows them.
            Save()
            Cmd = New OleDbCommand("SELECT * FROM " + Me.Text + " WHERE 上级代码=?", FrmLogin.SystemCon)
            Cmd.Parameters.AddWithValue("@上级代码", TreeView1.SelectedNode.Text.Substring(0, 10).TrimEnd(" "))
            ' ExecuteScalar returns the first column of the first row, or Nothing when no row has
            ' this code as its parent. Anything else means the node has children in the table.
            If Not IsNothing(Cmd.ExecuteScalar()) Then
                If MsgBox("" + Me.Text + """" + TreeView1.SelectedNode.Text.Substring(10, Len(TreeView1.SelectedNode.Text) - 10) + """存在下级,删除将同步删除所属下级" + Me.Text + ",确定删除吗？", MsgBoxStyle.OkCancel Or MsgBoxStyle.Information) = MsgBoxResult.Ok Then
                    '删除下级
                    For Each Child As TreeNode In TreeView1.SelectedNode.Nodes
                        删除下级(Child)
                    Next
                    ' 删除下级 has already cleared every level below the children, so this removes the
                    ' direct children and the next command removes the node itself.
                    Cmd = New OleDbCommand("DELETE * FROM " + Me.Text + " WHERE 上级代码=?", FrmLogin.SystemCon)
                    Cmd.Parameters.AddWithValue("@上级代码", TreeView1.SelectedNode.Text.Substring(0, 10).TrimEnd(" "))
                    Cmd.ExecuteNonQuery()
                    '删除当前
                    Cmd = New OleDbCommand("DELETE * FROM " + Me.Text + " WHERE 项目代码=?", FrmLogin.SystemCon)
                    Cmd.Parameters.AddWithValue("@项目代码", TreeView1.SelectedNode.Text.Substring(0, 10).TrimEnd(" "))
                    Cmd.ExecuteNonQuery()
                Else
                    ' Cancel returns before the node is taken out of the tree.
                    Exit Sub
                End If
            Else
                If MsgBox("确定删除" + Me.Text + """" + TreeView1.SelectedNode.Text.Substring(10, Len(TreeView1.SelectedNode.Text) - 10) + """吗？", MsgBoxStyle.OkCancel Or MsgBoxStyle.Information) = MsgBoxResult.Ok Then
                    Cmd = New OleDbCommand("DELETE * FROM " + Me.Text + " WHERE 项目代码=?", FrmLogin.SystemCon)
                    Cmd.Parameters.AddWithValue("@项目代码", TreeView1.SelectedNode.Text.Substring(0, 10).TrimEnd(" "))
                    Cmd.ExecuteNonQuery()
                Else
                    Exit Sub
                End If
            End If
            ' Once the rows are gone, the node and its subtree leave the tree, and Save renumbers
            ' the remaining siblings. For example, removing the middle of three siblings turns the
            ' last one's 节点位置 from 2 to 1.
            TreeView1.SelectedNode.Remove()
            Save()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Deletes every level below n (n itself goes with its parent's children), so no grandchild
    ''' is left in the table without a node.
    ''' </summary>
    Private Sub 删除下级(ByVal n As TreeNode)
        ' Recursion reaches the deepest level first, so rows are deleted bottom-up, one level of
        ' children per call.
        For Each Child As TreeNode In n.Nodes
            删除下级(Child)
        Next
        Cmd = New OleDbCommand("DELETE * FROM " + Me.Text + " WHERE 上级代码=?", FrmLogin.SystemCon)
        Cmd.Parameters.AddWithValue("@上级代码", n.Text.Substring(0, 10).TrimEnd(" "))
        Cmd.ExecuteNonQuery()
    End Sub
    ''' <summary>
    ''' Moves the selected node one step up in the displayed order by re-nesting it. With an earlier
    ''' sibling, it becomes that sibling's last child; as a first child, it moves out to its
    ''' grandparent's level, just before its old parent. The clone is placed and selected before the
    ''' original, kept in tn, is removed.
    ''' </summary>
    Private Sub BtnUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnUp.Click
        Try
            Dim tn As TreeNode = TreeView1.SelectedNode
            Select Case True
                Case TreeView1.SelectedNode.PrevNode IsNot Nothing
                    TreeView1.SelectedNode.PrevNode.Nodes.Insert(TreeView1.SelectedNode.PrevNode.Nodes.Count, TreeView1.SelectedNode.Clone)
                    TreeView1.SelectedNode = TreeView1.SelectedNode.PrevNode.LastNode
                ' Up is disabled for the first root, which keeps this branch from being reached
                ' from it.
                Case TreeView1.SelectedNode.PrevNode Is Nothing And TreeView1.SelectedNode.Parent.Parent Is Nothing
                    TreeView1.Nodes.Insert(TreeView1.SelectedNode.Parent.Index, TreeView1.SelectedNode.Clone)
                    ' Inserting the clone at the parent's index pushes the parent one place down,
                    ' so the clone sits at the parent's new index minus one. For example, a parent
                    ' at 2 moves to 3, and Nodes(2) is the clone.
                    TreeView1.SelectedNode = TreeView1.Nodes(TreeView1.SelectedNode.Parent.Index - 1)
                Case TreeView1.SelectedNode.PrevNode Is Nothing And TreeView1.SelectedNode.Parent.Parent IsNot Nothing
                    TreeView1.SelectedNode.Parent.Parent.Nodes.Insert(TreeView1.SelectedNode.Parent.Index, TreeView1.SelectedNode.Clone)
                    TreeView1.SelectedNode = TreeView1.SelectedNode.Parent.Parent.Nodes(TreeView1.SelectedNode.Parent.Index - 1)
            End Select
            TreeView1.SelectedNode.ExpandAll()
            ' tn still points at the original, because SelectedNode now names the clone.
            tn.Remove()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Mirrors the Up move. With a later sibling, the node becomes that sibling's first child; as a
    ''' last child, it moves out to just after its old parent, at the grandparent's level.
    ''' </summary>
    Private Sub BtnDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDown.Click
        Try
            Dim tn As TreeNode = TreeView1.SelectedNode
            Select Case True
                Case TreeView1.SelectedNode.NextNode IsNot Nothing
                    TreeView1.SelectedNode.NextNode.Nodes.Insert(0, TreeView1.SelectedNode.Clone)
                    TreeView1.SelectedNode = TreeView1.SelectedNode.NextNode.Nodes(0)
                ' This branch covers a last child whose parent is a root; a last root has Down
                ' disabled in AfterSelect.
                Case TreeView1.SelectedNode.NextNode Is Nothing And TreeView1.SelectedNode.Parent.Parent Is Nothing
                    TreeView1.Nodes.Insert(TreeView1.SelectedNode.Parent.Index + 1, TreeView1.SelectedNode.Clone)
                    ' Inserting after the parent leaves the parent's index unchanged, so the clone
                    ' is at the parent's index plus one. For example, a parent at 2 puts the clone
                    ' at 3.
                    TreeView1.SelectedNode = TreeView1.Nodes(TreeView1.SelectedNode.Parent.Index + 1)
                Case TreeView1.SelectedNode.NextNode Is Nothing And TreeView1.SelectedNode.Parent.Parent IsNot Nothing
                    TreeView1.SelectedNode.Parent.Parent.Nodes.Insert(TreeView1.SelectedNode.Parent.Index + 1, TreeView1.SelectedNode.Clone)
                    TreeView1.SelectedNode = TreeView1.SelectedNode.Parent.Parent.Nodes(TreeView1.SelectedNode.Parent.Index + 1)
            End Select
            TreeView1.SelectedNode.ExpandAll()
            tn.Remove()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Only the very first root cannot move up, and only the last root cannot move down. Every
    ''' other node can always move, since Up and Down re-nest it rather than stop at the edge of its
    ''' level.
    ''' </summary>
    Private Sub TreeView1_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect
        Try
            Me.BtnDown.Enabled = True
            Me.BtnUp.Enabled = True
            Me.BtnModify.Enabled = TreeView1.Nodes.Count <> 0
            Me.BtnDel.Enabled = TreeView1.Nodes.Count <> 0
            If e.Node Is TreeView1.Nodes(0) Then
                Me.BtnUp.Enabled = False
            End If
            If e.Node.NextNode Is Nothing And e.Node.Parent Is Nothing Then
                Me.BtnDown.Enabled = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub TreeView1_ItemDrag(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles TreeView1.ItemDrag
        Try
            If e.Button = Windows.Forms.MouseButtons.Left Then
                ' The dragged TreeNode itself is the drag data, which DragEnter and DragDrop look
                ' for by its type name.
                Me.DoDragDrop(e.Item, DragDropEffects.Move)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub TreeView1_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TreeView1.DragEnter
        Try
            If e.Data.GetDataPresent("System.Windows.Forms.TreeNode") Then
                e.Effect = DragDropEffects.Move
            Else
                e.Effect = DragDropEffects.None
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub TreeView1_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TreeView1.DragDrop
        Try
            If e.Data.GetDataPresent("System.Windows.Forms.TreeNode", False) Then
                Dim targetTreeView As TreeView = CType(sender, TreeView)
                ' 目标节点   
                Dim targetPoint As System.Drawing.Point = targetTreeView.PointToClient(New System.Drawing.Point(e.X, e.Y))
                ' e.X and e.Y are screen coordinates, so they are converted to the tree's client
                ' area before finding the node under the pointer.
                Dim targetNode As TreeNode = CType(sender, TreeView).GetNodeAt(targetPoint)

                Dim moveNode As TreeNode = CType(e.Data.GetData("System.Windows.Forms.TreeNode"), TreeNode)
                ' A node dropped on itself or on a node below it stays where it is, since removing
                ' it would take the clone with it.
                Dim 上级 As TreeNode = targetNode
                ' Walks from the target up through its ancestors; reaching moveNode means the
                ' target is the moved node or lies inside its subtree.
                Do Until 上级 Is Nothing OrElse 上级 Is moveNode
                    上级 = 上级.Parent
                Loop
                If 上级 Is moveNode Then Exit Sub
                ' The moved node, with its subtree, becomes the last child of the target.
                targetNode.Nodes.Add(moveNode.Clone)
                targetNode.Expand()

                moveNode.Remove()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        ' Writes the tree to the table before setting DialogResult closes the modal form.
        Save()
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    ''' <summary>
    ''' Mono's ShowDialog destroys the handle when the dialog closes, and a TreeView without a handle
    ''' answers only the node selected before its handle was made. The callers read
    ''' TreeView1.SelectedNode after the dialog has closed, so the selection is handed back to it.
    ''' </summary>
    Protected Overrides Sub DestroyHandle()
        Dim 选中 As TreeNode = TreeView1.SelectedNode
        MyBase.DestroyHandle()
        TreeView1.SelectedNode = 选中
    End Sub

End Class
