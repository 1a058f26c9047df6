''' <summary>
''' Loads one user's permission flags from 系统登录表 into a tree whose node Names match its columns,
''' shows each flag as a node image, lets clicks toggle them, and writes the leaf flags back. Image
''' 0 is unmarked, 1 is marked and 2 is half marked. Only leaves carry stored values, and parents
''' are derived from their children: by AddTree on load, and by CheckAllChildNodes and CheckNodes
''' after each click. HasChange records unsaved clicks so that closing the form asks whether to
''' save, and btnok_Click assembles Result through SaveTree and runs the UPDATE. In both queries the
''' user name is the form caption after its seventh character.
''' </summary>
Public Class Frm系统管理_用户权限
    Dim cmd As OleDb.OleDbCommand
    Dim Myreader As OleDb.OleDbDataReader
    Dim MyTable As DataTable
    Dim HasChange As Boolean    '有没有更改方案
    Dim Result As String
    Private Sub frmlimit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        Try
            MyTable = New DataTable
            MyTable.TableName = "会计科目"
            Dim da4 As New OleDb.OleDbDataAdapter
            da4.SelectCommand = New OleDb.OleDbCommand("SELECT * FROM 系统登录表 WHERE 用户名称=?", FrmLogin.SystemCon)
            ' A 10-character caption yields its last 3 characters; a caption shorter than 7
            ' throws, and the Catch shows the message.
            da4.SelectCommand.Parameters.AddWithValue("@用户名称", Me.Text.Substring(7, Len(Me.Text) - 7))
            da4.Fill(MyTable)
            ' AddTree reads Rows(0), so if no row matches the user it throws at the first leaf and
            ' the remaining nodes keep their designer images.
            AddTree(TreeView1.Nodes(0))
            TreeView1.Nodes(0).Expand()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    '检查某节点或所有父节点是否全选
    Private Sub AddTree(ByVal PNode As TreeNode)
        Try
            For Each MyNode As TreeNode In PNode.Nodes
                If MyNode.GetNodeCount(True) > 0 Then
                    ' A parent still at -1 starts at 0 before its children are visited, so the
                    ' leaf logic below can raise it to 1 or 2.
                    If MyNode.ImageIndex = -1 Then
                        MyNode.ImageIndex = 0
                    End If
                    AddTree(MyNode)
                Else
                    ' Reads the column named after the leaf. CInt(True) is -1 in VB, and Abs turns
                    ' that into 1, so a stored True shows as marked.
                    MyNode.ImageIndex = Math.Abs(CInt(MyTable.Rows(0)(MyNode.Name)))
                    MyNode.SelectedImageIndex = Math.Abs(CInt(MyTable.Rows(0)(MyNode.Name)))

                    Select Case MyNode.ImageIndex
                        Case 1                          '添加对勾选择某节点时，设置所有父节点
                            Dim p As TreeNode = MyNode
                            ' Runs Level times, moving p up one ancestor per pass. For example,
                            ' children [1,1] give parent 1, and [0,1] give 2 because the second
                            ' child has Index 1 while the parent is still 0.
                            For i As Int16 = MyNode.Level - 1 To 0 Step -1
                                ' A parent still unmarked (0, or -1 for the root) after an earlier child
                                ' was loaded holds only unmarked ones, so with this one it is half; so
                                ' is a parent of a half-marked p.
                                If p.Parent.ImageIndex <= 0 And (p.Index > 0 Or p.ImageIndex = 2) Then
                                    p.Parent.ImageIndex = 2
                                    p.Parent.SelectedImageIndex = 2
                                ElseIf p.Parent.ImageIndex <> 2 Then
                                    p.Parent.ImageIndex = 1
                                    p.Parent.SelectedImageIndex = 1
                                End If
                                p = p.Parent
                            Next
                        Case 0          '添加对勾时所有父节点改半勾
                            Dim p As TreeNode = MyNode
                            For i As Int16 = MyNode.Level - 1 To 0 Step -1
                                ' For children [1,0], the first child set the parent to 1 and this
                                ' unmarked one turns it to 2; an ancestor at 0 stays 0.
                                If p.Parent.ImageIndex > 0 Then
                                    p.Parent.ImageIndex = 2
                                    p.Parent.SelectedImageIndex = 2
                                End If
                                p = p.Parent
                            Next
                    End Select
                End If
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    '选取后，设置所有子节点为选定，从用户点击那一节点
    Private Sub CheckAllChildNodes(ByVal PNode As TreeNode, ByVal NodeImage As Int16)
        Try
            For Each MyNode As TreeNode In PNode.Nodes
                ' Every descendant takes the clicked node's new image, so clicking a parent marks
                ' or clears its whole subtree; HasChange is set for each child visited.
                MyNode.ImageIndex = NodeImage
                MyNode.SelectedImageIndex = NodeImage
                If MyNode.GetNodeCount(True) > 0 Then
                    CheckAllChildNodes(MyNode, NodeImage)
                End If
                HasChange = True    '有更改;方案
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    '取消授权不保存
    Private Sub btncancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancel.Click
        ' With the flag cleared, the closing handler skips its prompt and the clicks are
        ' discarded.
        HasChange = False
    End Sub
    Private Sub frmlimit_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim answer As MsgBoxResult

        Try
            If HasChange = True Then
                ' Exclamation Or AbortRetryIgnore (2) Or OkCancel (1) gives button style 3, a
                ' Yes/No/Cancel box.
                answer = MsgBox("是否保存对""" & Me.Text & """的更改?", MsgBoxStyle.Exclamation Or MsgBoxStyle.AbortRetryIgnore Or MsgBoxStyle.OkCancel)
                ' The results Yes 6, No 7 and Cancel 2 become 4, 5 and 0.
                answer = answer - 2
                Select Case answer
                    Case 4  '是
                        btnok_Click(sender, e)
                        ' Cleared before Close so the FormClosing raised again does not prompt a
                        ' second time.
                        HasChange = False

                        Me.Close()
                    Case 5  '否
                        HasChange = False
                        Me.Close()
                    Case 0  '取消
                        ' Setting e.Cancel keeps the form open with its unsaved changes.
                        e.Cancel = True
                End Select
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    '保存TREE STATUS
    Private Sub SaveTree(ByVal PNode As TreeNode)
        Try
            For Each MyNode As TreeNode In PNode.Nodes
                ' Only leaves are written, since parent images are derived. Each leaf appends
                ' "Name=index,", giving for example "A=1,B=0,".
                If MyNode.GetNodeCount(True) > 0 Then
                    SaveTree(MyNode)
                Else
                    Result &= MyNode.Name & "=" & MyNode.ImageIndex.ToString & ","
                End If
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


    Private Sub btnok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        Try
            Result = ""
            SaveTree(TreeView1.Nodes(0))
            If Result <> "" Then
                ' Result becomes the SET list with its trailing comma trimmed, and the node names
                ' go in directly as column names; only the user name is a parameter.
                cmd = New OleDb.OleDbCommand("UPDATE 系统登录表 SET " & Result.TrimEnd(",") & " WHERE 用户名称=?", FrmLogin.SystemCon)
                cmd.Parameters.AddWithValue("@用户名称", Me.Text.Substring(7, Len(Me.Text) - 7))
                cmd.ExecuteNonQuery()
                HasChange = False
            End If
            ' On a form shown with ShowDialog, setting DialogResult closes it.
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    '检查用户点击后，所有相关父节点和子节点是否全选
    Private Sub CheckNodes(ByVal PNode As TreeNode)
        Try
            ' Each flag records whether a sibling with image 0, 1 or 2 was seen. The flags are not
            ' reset between levels, so a higher ancestor is judged with the marks seen at lower
            ' levels as well.
            Dim WhetherHasSolid As Boolean
            Dim WhetherHasHalf As Boolean
            Dim WhetherHasSpace As Boolean

            ' Walks from the clicked node up through its Level ancestors; a top-level node (Level
            ' 0) has nothing to update.
            For i As Int16 = PNode.Level - 1 To 0 Step -1
                For Each MyNode As TreeNode In PNode.Parent.Nodes
                    If MyNode.ImageIndex = 0 Then
                        WhetherHasSolid = True
                        Exit For
                    End If
                Next

                For Each MyNode As TreeNode In PNode.Parent.Nodes
                    If MyNode.ImageIndex = 1 Then
                        WhetherHasHalf = True
                        Exit For
                    End If
                Next

                For Each MyNode As TreeNode In PNode.Parent.Nodes
                    If MyNode.ImageIndex = 2 Then
                        WhetherHasSpace = True
                        Exit For
                    End If
                Next
                ' Children [0,1] give parent 2, all 0 gives 0 and all 1 gives 1. If only 2 was
                ' seen, no case matches and the parent keeps its image.
                Select Case True
                    Case WhetherHasSolid And WhetherHasHalf
                        PNode.Parent.ImageIndex = 2     '"正有半有"父节点"半"
                        PNode.Parent.SelectedImageIndex = 2
                    Case WhetherHasSolid And Not WhetherHasHalf And WhetherHasSpace
                        PNode.Parent.ImageIndex = 2     '"正无半有空"父节点"半"
                        PNode.Parent.SelectedImageIndex = 2
                    Case WhetherHasSolid And Not WhetherHasHalf And Not WhetherHasSpace
                        PNode.Parent.ImageIndex = 0     '"正无半无空"父节点"正"
                        PNode.Parent.SelectedImageIndex = 0
                    Case Not WhetherHasSolid And WhetherHasHalf And WhetherHasSpace
                        PNode.Parent.ImageIndex = 2     '"无正有半有空"父节点"半"
                        PNode.Parent.SelectedImageIndex = 2
                    Case Not WhetherHasSolid And WhetherHasHalf And Not WhetherHasSpace
                        PNode.Parent.ImageIndex = 1     '"无正有半无空"父节点"正"
                        PNode.Parent.SelectedImageIndex = 1
                End Select

                PNode = PNode.Parent    '实现循环中父节点的变更
            Next

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub TreeView1_NodeMouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeView1.NodeMouseClick

        Try
            If e.Node.GetNodeCount(True) > 0 Then
                ' A parent node reacts only to clicks right of 15 + 19 × Level pixels, e.g. beyond
                ' 53 for Level 2.
                If e.X > 15 + 19 * e.Node.Level Then
                    Select Case e.Node.ImageIndex
                        ' A half-marked parent becomes 1, so its whole subtree gets marked.
                        Case 0, 2   '去对从三改两不可能
                            e.Node.ImageIndex = 1
                            e.Node.SelectedImageIndex = 1
                        Case 1
                            e.Node.ImageIndex = 0
                            e.Node.SelectedImageIndex = 0
                    End Select
                    CheckAllChildNodes(e.Node, e.Node.ImageIndex) '从e.Node节点开始选中-------
                    CheckNodes(e.Node) '检查所有父节点
                End If
            Else
                ' Leaves toggle between 0 and 1, and any other image is left unchanged, though
                ' HasChange is still set.
                Select Case e.Node.ImageIndex
                    Case 0
                        e.Node.ImageIndex = 1
                        e.Node.SelectedImageIndex = 1
                    Case 1
                        e.Node.ImageIndex = 0
                        e.Node.SelectedImageIndex = 0
                End Select
                HasChange = True
                CheckNodes(e.Node) '检查所有父节点
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
