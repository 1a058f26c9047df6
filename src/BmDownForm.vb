' Shows a tree of items from the table named by the form's Text and lets the user pick a leaf.
' Load fills DSTree once, and AddTree then recursively nests each row under the row whose 项目代码
' equals its 上级代码. AfterSelect reacts only to leaves, writing the node's key to OwnerControl.Value
' and setting DialogResult to OK.
Imports System.Data.OleDb

Public Class BmDownForm
    Dim Cmd As OleDbCommand
    Dim Myreader As OleDbDataReader
    Dim MyTable As DataTable
    Dim DSTree As DataSet
    ''' <summary>
    ''' New nodes get image pair 1/2, and a node that receives a child is switched to 0/0, so only
    ''' leaves keep SelectedImageIndex 2.
    ''' </summary>
    Private Sub AddTree(ByVal ParentID As String, ByVal pNode As TreeNode)
        Try
            Dim dv1 As New DataView(DSTree.Tables(0))
            Dim nNode As TreeNode
            Dim drv1 As DataRowView
            dv1.RowFilter = "上级代码 ='" & ParentID & "'"
            For Each drv1 In dv1
                If pNode Is Nothing Then
                    nNode = TreeView1.Nodes.Add(drv1("项目全称").ToString, drv1("项目名称").ToString, 1, 2)
                Else
                    nNode = pNode.Nodes.Add(drv1("项目全称").ToString, drv1("项目名称").ToString, 1, 2)
                    pNode.ImageIndex = 0
                    pNode.SelectedImageIndex = 0
                End If
                ' Each call handles one level, and an exception at that level is shown and ends
                ' only that level's loop.
                Call AddTree(drv1("项目代码"), nNode)
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub TreeView1_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect
        Try
            ' Name holds 项目全称, the key given when the node was added.
            If TreeView1.SelectedNode.SelectedImageIndex = 2 Then
                OwnerControl.Value = TreeView1.SelectedNode.Name
                Me.DialogResult = Windows.Forms.DialogResult.OK
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub DropDownForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim myAdpter As New OleDbDataAdapter
            TreeView1.Nodes.Clear()
            DSTree = New DataSet
            myAdpter.SelectCommand = New OleDbCommand("SELECT 项目代码,上级代码,项目名称,项目全称 FROM " & Me.Text & " ORDER BY 节点位置", FrmLogin.SystemCon)
            myAdpter.Fill(DSTree)
            AddTree("", Nothing)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
