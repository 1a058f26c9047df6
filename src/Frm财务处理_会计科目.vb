' Shows the chart of accounts as one tab per category read from 科目类别, with a single TreeView moved
' into whichever tab is selected. Each tab switch reloads that category's accounts into MyTable
' and rebuilds the tree recursively from parent codes. Add and modify open Frm财务处理_科目明细 as a
' dialog, then reload the tree and locate the saved code through Local. Delete first refuses
' accounts that have children or appear in 记账凭证. Node text holds the code padded to 15 characters
' followed by the name, and later handlers recover the code and name by slicing that text.
Option Strict On
Imports System.Data.OleDb
Public Class Frm财务处理_会计科目
    Dim Cmd As OleDbCommand
    Dim Myreader As OleDbDataReader
    Dim MyTable As DataTable
    Dim DSTree As DataSet
    Dim MyCol As DataColumn
    Dim cols As DataColumnCollection
    ''' <summary>
    ''' When False, double-clicking a leaf node ends the form with DialogResult.OK. When True, the
    ''' double-click does nothing here.
    ''' </summary>
    Friend LowItem As Boolean
    ''' <summary>
    ''' Adds every MyTable row whose 上级代码 equals ParentID, at the root when pNode is Nothing, then
    ''' recurses with the row's own code as the new parent. Top-level accounts must therefore have
    ''' an empty 上级代码 to appear. Images 1/2 mark a leaf, and a parent is switched to image 0 once it
    ''' gains a child.
    ''' </summary>
    Private Sub AddTree(ByVal ParentID As String, ByVal pNode As TreeNode)
        Try
            Dim xView As DataView
            xView = New DataView(MyTable)
            xView.RowFilter = "上级代码 ='" & ParentID & "'"

            Dim _aRow As DataRowView
            Dim _aNode As TreeNode
            For Each _aRow In xView
                If pNode Is Nothing Then
                    ' The key is the bare code so Nodes.Find can locate it. The text pads the code
                    ' to 15 characters: "1001" gets 11 spaces, so the name always starts at index
                    ' 15.
                    _aNode = TreeView1.Nodes.Add(_aRow("科目代码").ToString, _
                    _aRow("科目代码").ToString & Space(15 - Len(_aRow("科目代码").ToString)) & _aRow("科目名称").ToString, 1, 2)
                Else
                    _aNode = pNode.Nodes.Add(_aRow("科目代码").ToString, _
                    _aRow("科目代码").ToString & Space(15 - Len(_aRow("科目代码").ToString)) & _aRow("科目名称").ToString, 1, 2)
                    ' Image 0 is what BtnDel_Click reads as "has sub-accounts".
                    pNode.ImageIndex = 0
                    pNode.SelectedImageIndex = 0
                End If
                AddTree(CType(_aRow("科目代码"), String), _aNode)
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub AddTable(ByVal T As String)
        Try

            MyTable = New DataTable
            MyTable.TableName = "会计科目"

            Dim da As New OleDbDataAdapter
            ' Rows are ordered by code, and the unsorted DataView in AddTree keeps that order, so
            ' siblings appear in code order.
            da.SelectCommand = New OleDbCommand("SELECT 科目代码,科目名称,上级代码 FROM 会计科目 WHERE 类别=? ORDER BY 会计科目.科目代码 ASC", FrmLogin.SystemCon)
            da.SelectCommand.Parameters.AddWithValue("@类别", T)
            da.Fill(MyTable)
            ' An empty parent code starts the recursion at the top-level accounts.
            AddTree("", Nothing)

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub Frm会计科目_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            Cmd = New OleDbCommand("SELECT 类别 FROM 科目类别", FrmLogin.SystemCon)
            Myreader = Cmd.ExecuteReader
            While Myreader.Read
                Dim tp As TabPage = New TabPage

                ' Only the five known category names get their own image. Any other name uses
                ' image 0, which also keeps CInt from seeing non-digit text.
                If Not Myreader("类别").ToString = "资产" And Not Myreader("类别").ToString = "负债" And Not Myreader("类别").ToString = "权益" _
                        And Not Myreader("类别").ToString = "成本" And Not Myreader("类别").ToString = "损益" Then
                    tp.ImageIndex = 0
                Else
                    ' Each Replace turns the whole name into its digit, e.g. "负债" becomes "2", so
                    ' the tab image index is 2.
                    tp.ImageIndex = CInt(Myreader("类别").ToString.Replace("资产", CType(1, String)).Replace("负债", CType(2, String)).Replace("权益", CType(3, String)).Replace("成本", CType(4, String)).Replace("损益", CType(5, String)))
                End If
                ' Name is set to the category so Local can find the tab with IndexOfKey.
                tp.Name = CType(Myreader("类别"), String)
                tp.Text = CType(Myreader("类别"), String)
                TabControl1.TabPages.Add(tp)
            End While
            Myreader.Close()

            ' The first tab is filled by a direct call. The handler is attached only afterwards,
            ' so adding pages in the loop does not trigger reloads.
            TabControl1_SelectedIndexChanged(sender, e)
            AddHandler TabControl1.SelectedIndexChanged, AddressOf TabControl1_SelectedIndexChanged
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            TreeView1.Nodes.Clear()
            AddTable(TabControl1.SelectedTab.Text)
            ' The one TreeView is reparented into the current tab, and Controls.Add removes it
            ' from the previous tab.
            TabControl1.SelectedTab.Controls.Add(TreeView1)
            TreeView1.Dock = DockStyle.Fill
            ' Starts with a node selected, so delete and modify have a target.
            TreeView1.SelectedNode = TreeView1.TopNode
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


    Private Sub BtnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAdd.Click
        Try
            Dim Frm As New Frm财务处理_科目明细
            Frm.Text = "新增科目"
            Frm.SelTab = TabControl1.SelectedTab.Text
            If Frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' Rebuilds the current tab, then Local may switch to the tab of the new account's
                ' category and select it.
                TabControl1_SelectedIndexChanged(sender, e)
                Local(Frm.科目代码.Text)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub BtnDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDel.Click
        Try
            ' Image 0 is set in AddTree only on nodes that received children.
            If TreeView1.SelectedNode.ImageIndex = 0 Then
                ' The text after index 15 is the account name.
                MsgBox("""" & TreeView1.SelectedNode.Text.Substring(15, Len(TreeView1.SelectedNode.Text) - 15) & """下设明细科目，不能删除！", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            Cmd = New OleDbCommand("SELECT 科目代码 FROM 记账凭证 WHERE 科目代码=?", FrmLogin.SystemCon)
            ' The first 15 characters, trimmed of padding, give the account code.
            Cmd.Parameters.AddWithValue("@科目代码", TreeView1.SelectedNode.Text.Substring(0, 15).TrimEnd(CChar(" ")))
            ' ExecuteScalar returns Nothing when no voucher row uses the code, and only then is
            ' deletion offered.
            If Not IsNothing(Cmd.ExecuteScalar) Then
                MsgBox("科目""" & TreeView1.SelectedNode.Text.Substring(15, Len(TreeView1.SelectedNode.Text) - 15) & """已有业务发生,不能删除！", MsgBoxStyle.Information)
            Else
                If MsgBox("确定删除""" & TreeView1.SelectedNode.Text.Substring(15, Len(TreeView1.SelectedNode.Text) - 15) & """科目吗？", MsgBoxStyle.OkCancel Or MsgBoxStyle.Information) = MsgBoxResult.Ok Then
                    Cmd = New OleDbCommand("DELETE * FROM 会计科目 WHERE 科目代码=?", FrmLogin.SystemCon)
                    Cmd.Parameters.AddWithValue("@科目代码", TreeView1.SelectedNode.Text.Substring(0, 15).TrimEnd(CChar(" ")))
                    Cmd.ExecuteNonQuery()
                    TabControl1_SelectedIndexChanged(sender, e)
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Matches a code prefix or any part of a name, and acts only on the first row returned.
    ''' Setting SelectedIndex to a different tab fires the handler, which rebuilds the tree for that
    ''' category before Find runs. The node is selected only when exactly one node carries that key.
    ''' </summary>
    Private Sub Local(ByVal F As String)
        Try
            Cmd = New OleDbCommand("SELECT 科目代码,类别 FROM 会计科目 WHERE 科目代码 LIKE ? OR 科目名称 LIKE ?", FrmLogin.SystemCon)
            Cmd.Parameters.AddWithValue("@代码", F & "%")
            Cmd.Parameters.AddWithValue("@名称", "%" & F & "%")
            Myreader = Cmd.ExecuteReader
            While Myreader.Read
                TabControl1.SelectedIndex = TabControl1.TabPages.IndexOfKey(CType(Myreader("类别"), String))
                If TreeView1.Nodes.Find(CType(Myreader("科目代码"), String), True).Length = 1 Then
                    TreeView1.SelectedNode = TreeView1.Nodes.Find(CType(Myreader("科目代码"), String), True)(0)
                End If
                Exit While
            End While
            Myreader.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub BtnFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnFind.Click
        Try
            ' InputBox returns "" on cancel, so cancelling skips the search.
            Dim F As String = InputBox("请输入欲查找的科目代码或名称：")
            If Not F = "" Then
                Local(F)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub BtnModify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnModify.Click
        Try
            Dim Frm As New Frm财务处理_科目明细
            Frm.Text = "修改科目"
            ' The code is sliced from the node text the same way as in BtnDel_Click.
            Frm.OldCode = TreeView1.SelectedNode.Text.Substring(0, 15).TrimEnd(CChar(" "))
            If Frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                TabControl1_SelectedIndexChanged(sender, e)
                Local(Frm.科目代码.Text)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        ' Setting DialogResult closes the form when it is shown modally.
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
    Private Sub PrintRecursive(ByVal n As TreeNode)
        Dim aNode As TreeNode
        Try
            For Each aNode In n.Nodes
                PrintRecursive(aNode)
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub CallRecursive(ByVal aTreeView As TreeView)
        Dim n As TreeNode
        Try
            For Each n In aTreeView.Nodes
                PrintRecursive(n)
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Leaf nodes carry SelectedImageIndex 2 from AddTree, so only leaf accounts end the dialog,
    ''' and only when LowItem is False.
    ''' </summary>
    Private Sub TreeView1_NodeMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeView1.NodeMouseDoubleClick
        Try
            If LowItem = False And TreeView1.SelectedNode.SelectedImageIndex = 2 Then
                Me.DialogResult = Windows.Forms.DialogResult.OK
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
