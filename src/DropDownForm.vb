' Lets the user pick an account from 会计科目 and filters it by what is in the form's Text. Numeric
' text filters by code prefix and rebuilds a hierarchy through AddTree, while any other text lists
' matching 助记码 entries flat. Load fills DSTree and Dv1 once, and each text change refilters Dv1
' and rebuilds TreeView1. Picking a leaf writes the code to OwnerControl.Value and sets
' DialogResult to OK.
Imports System.Data.OleDb

Public Class DropDownForm
    Dim Cmd As OleDbCommand
    Dim Myreader As OleDbDataReader
    Dim DSTree As DataSet
    Dim MyTable As DataTable
    Dim Dv1 As DataView
    Private Sub AddTree(ByVal ParentID As String, ByVal pNode As TreeNode)
        Try
            Dim dv2 As New DataView(MyTable)
            Dim nNode As TreeNode
            Dim drv1 As DataRowView
            dv2.RowFilter = "上级代码 ='" & ParentID & "'"
            For Each drv1 In dv2
                If pNode Is Nothing Then
                    ' The code is padded to 15 characters before the name, and AfterSelect relies
                    ' on this: code 1001 becomes 1001 plus 11 spaces, so Substring(0, 15).TrimEnd
                    ' returns 1001.
                    nNode = TreeView1.Nodes.Add(drv1("科目代码").ToString, drv1("科目代码").ToString & Space(15 - Len(drv1("科目代码").ToString)) & drv1("科目名称").ToString, 1, 2)
                Else
                    nNode = pNode.Nodes.Add(drv1("科目代码").ToString, drv1("科目代码").ToString & Space(15 - Len(drv1("科目代码").ToString)) & drv1("科目名称").ToString, 1, 2)
                    ' Parents lose image 2, so AfterSelect accepts only leaves.
                    pNode.ImageIndex = 0
                    pNode.SelectedImageIndex = 0
                End If
                Call AddTree(drv1("科目代码"), nNode)
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub TreeView1_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect
        Try
            If TreeView1.SelectedNode.SelectedImageIndex = 2 Then
                OwnerControl.Value = TreeView1.SelectedNode.Text.Substring(0, 15).TrimEnd(" "c)
                Me.DialogResult = Windows.Forms.DialogResult.OK
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub DropDownForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim Myadpter As New OleDbDataAdapter
            Dv1 = New DataView()
            DSTree = New DataSet
            Myadpter.SelectCommand = New OleDbCommand("SELECT 科目代码,上级代码,科目名称,科目全称,助记码 FROM 会计科目 ORDER BY 科目代码 ASC", FrmLogin.SystemCon)
            Myadpter.Fill(DSTree)
            Dv1.Table = DSTree.Tables(0)
            ' Runs the filter once for the initial Text, then subscribes so that later edits
            ' refilter. The handler is attached only after Dv1 is set.
            DropDownForm_TextChanged(sender, e)
            AddHandler TextChanged, AddressOf DropDownForm_TextChanged
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub DropDownForm_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            TreeView1.Nodes.Clear()
            MyTable = New DataTable
            If IsNumeric(Me.Text) Then
                Cmd = New OleDbCommand("SELECT 科目长度  FROM 科目级别 WHERE 科目级别=1", FrmLogin.SystemCon)
                ' TotalLength is the code length of level-1 accounts, and it caps the prefix.
                Dim TotalLength As Short = Cmd.ExecuteScalar
                If TotalLength >= Me.Text.Length Then
                    Dv1.RowFilter = "科目代码 Like '" & Me.Text & "%'"
                Else
                    ' With TotalLength 4 and Text 100201, the filter becomes 1002%, so the whole
                    ' top-level branch is shown and then expanded.
                    Dv1.RowFilter = "科目代码 Like '" & Me.Text.Substring(0, TotalLength) & "%'"
                End If

                If Dv1.Count = 0 Then
                    ' When nothing matches, the dialog returns OK without a choice.
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                End If
                ' AddTree reads MyTable, so it must hold the filtered copy before the tree is
                ' built.
                MyTable = Dv1.ToTable
                AddTree("", Nothing)

                If TreeView1.Nodes.Find(Me.Text, True).Length = 1 Then
                    ' Setting SelectedNode raises AfterSelect, so an exact match on a leaf code
                    ' completes the pick at once.
                    TreeView1.SelectedNode = TreeView1.Nodes.Find(Me.Text, True)(0)
                    If Not (IsNothing(TreeView1.SelectedNode)) Then
                        TreeView1.SelectedNode.Expand()
                    End If
                Else
                    If TotalLength < Me.Text.Length Then
                        TreeView1.ExpandAll()
                    End If
                End If
            Else
                ' Non-numeric input matches the start of 助记码, and the matches are listed flat in
                ' 助记码 order.
                Dv1.RowFilter = "助记码 Like '" & Me.Text & "%'"
                Dv1.Sort = "助记码 ASC"
                For i As Short = 0 To Dv1.Count - 1
                    TreeView1.Nodes.Add(Dv1(i)("助记码").ToString, Dv1(i)("助记码").ToString & Space(15 - Len(Dv1(i)("助记码").ToString)) & Dv1(i)("科目全称").ToString, 1, 2)
                Next
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub
End Class
