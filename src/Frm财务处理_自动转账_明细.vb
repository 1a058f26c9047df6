' Edits one automatic-transfer template, made of a header row in 自动转账 (名称 and 凭证字) and its detail
' lines in 自动转账明细, which the form shows in C1FlexGrid1. On load it fills the 凭证字 list. When the
' caption is "自动转账 - 修改", it also loads the header and lines for 序号ID. The 科目 and 取数公式 grid
' editors open picker dialogs that write back into the current cell. Saving runs in one
' transaction on FrmLogin.SystemCon: it either updates the header and deletes its old lines or
' inserts a new header, then inserts every grid row again.
Imports System.Data.OleDb
Public Class Frm财务处理_自动转账_明细

    Dim Cmd As OleDbCommand
    Dim Myreader As OleDbDataReader
    ''' <summary>
    ''' Header ID set by the caller before Load in edit mode; it is concatenated directly into the
    ''' SQL text, not passed as a parameter.
    ''' </summary>
    Friend 序号ID As String

    Private Sub Frm自动转账_明细_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Items are added in 排序 order, then "转" is preselected; if no item matches exactly,
            ' FindStringExact returns -1 and nothing is selected.
            Cmd = New OleDbCommand("SELECT 项目名称 FROM 凭证字 ORDER BY 排序 ASC", FrmLogin.SystemCon)
            Myreader = Cmd.ExecuteReader
            While Myreader.Read()
                凭证字.Items.Add(Myreader.Item("项目名称"))
            End While
            ' The reader must be closed before another command runs on the same shared connection,
            ' which is why each query below closes its reader.
            Myreader.Close()
            凭证字.SelectedIndex = 凭证字.FindStringExact("转")
            ' Cells in these columns edit through the 科目 and 取数公式 controls, whose modal buttons
            ' are handled further down.
            C1FlexGrid1.Cols("科目代码").Editor = 科目
            C1FlexGrid1.Cols("取数公式").Editor = 取数公式
            ' The mode is chosen only by the caption text; any other caption is treated as a new
            ' template.
            If Me.Text = "自动转账 - 修改" Then
                Cmd = New OleDbCommand("SELECT 名称,凭证字 FROM 自动转账 WHERE ID=" & 序号ID, FrmLogin.SystemCon)
                Myreader = Cmd.ExecuteReader
                While Myreader.Read()
                    名称.Text = Myreader.Item("名称")
                    凭证字.SelectedIndex = 凭证字.FindStringExact(Myreader.Item("凭证字").ToString)
                End While
                Myreader.Close()
                ' Row 0 is the fixed header row, so a count of 1 clears all data rows; each record
                ' read then appends one row and fills it by column name.
                C1FlexGrid1.Rows.Count = 1
                Cmd = New OleDbCommand("SELECT 摘要,科目代码,借贷,取数公式,含本期未过账凭证 FROM 自动转账明细 WHERE 序号ID=" & 序号ID, FrmLogin.SystemCon)
                Myreader = Cmd.ExecuteReader
                While Myreader.Read()
                    C1FlexGrid1.Rows.Count += 1
                    C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1)("摘要") = Myreader.Item("摘要")
                    C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1)("科目代码") = Myreader.Item("科目代码")
                    C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1)("借贷") = Myreader.Item("借贷")
                    C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1)("取数公式") = Myreader.Item("取数公式")
                    C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1)("含本期未过账凭证") = Myreader.Item("含本期未过账凭证")
                End While
                Myreader.Close()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 科目_ModalButtonClick(sender As Object, e As EventArgs) Handles 科目.ModalButtonClick
        Try
            Dim FA As New Frm财务处理_会计科目
            C1FlexGrid1.Focus()
            If FA.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' Keeps the text before the first space of the picked node, e.g. "1001 库存现金" gives
                ' "1001"; if the text has no space, IndexOf returns -1, Substring throws and the
                ' message box shows the error.
                C1FlexGrid1(C1FlexGrid1.RowSel, C1FlexGrid1.ColSel) = FA.TreeView1.SelectedNode.Text.Substring(0, FA.TreeView1.SelectedNode.Text.IndexOf(" "))
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub BtnAddRow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAddRow.Click
        Try
            C1FlexGrid1.Rows.Count += 1
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub BtnInsertRow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnInsertRow.Click
        Try
            ' RowSel is 0 on the header row and negative with no selection, so insert and delete
            ' only act on data rows; Insert places a blank row at the selected position and pushes
            ' the selected row down.
            If C1FlexGrid1.RowSel > 0 Then
                C1FlexGrid1.Rows.Insert(C1FlexGrid1.RowSel)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub BtnDelRow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDelRow.Click
        Try
            If C1FlexGrid1.RowSel > 0 Then
                C1FlexGrid1.Rows.Remove(C1FlexGrid1.RowSel)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        Dim Tran As OleDbTransaction = Nothing
        Try
            If 名称.Text = "" = True Then
                MsgBox("名称不能为空！", MsgBoxStyle.Exclamation)
                Exit Sub
            ElseIf 凭证字.Text = "" = True Then
                MsgBox("凭证字不能为空！", MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            ' Every data row is checked before the transaction starts, so an empty 摘要, 科目代码, 借贷 or
            ' 取数公式 cell aborts with no database change; column 4 (含本期未过账凭证) is not checked.
            For r As Short = 1 To C1FlexGrid1.Rows.Count - 1
                For c As Integer = 0 To 3
                    If C1FlexGrid1.GetDataDisplay(r, c) = "" Then
                        MsgBox("第" & r.ToString & "行" & {"摘要", "科目代码", "借贷", "取数公式"}(c) & "不能为空！", MsgBoxStyle.Exclamation)
                        Exit Sub
                    End If
                Next
            Next

            Tran = FrmLogin.SystemCon.BeginTransaction()
            ' Holds the edited header's ID; for a new template it is replaced by the identity read
            ' after the insert.
            Dim 表头ID As String = 序号ID
            If Me.Text = "自动转账 - 修改" Then
                Cmd = New OleDbCommand("UPDATE 自动转账 SET 名称=?,凭证字=? WHERE ID=" & 序号ID, FrmLogin.SystemCon, Tran)
                Cmd.Parameters.AddWithValue("?", 名称.Text)
                Cmd.Parameters.AddWithValue("?", 凭证字.Text)
                Cmd.ExecuteNonQuery()
                ' Lines are replaced wholesale, so after saving, their stored insert order follows
                ' the current grid order.
                Cmd = New OleDbCommand("DELETE * FROM 自动转账明细 WHERE 序号ID=" & 序号ID, FrmLogin.SystemCon, Tran)
                Cmd.ExecuteNonQuery()
            Else
                Cmd = New OleDbCommand("INSERT INTO 自动转账(名称,凭证字) VALUES (?,?)", FrmLogin.SystemCon, Tran)
                Cmd.Parameters.AddWithValue("?", 名称.Text)
                Cmd.Parameters.AddWithValue("?", 凭证字.Text)
                ' SELECT @@IDENTITY, run on the same connection and transaction right after this
                ' insert, returns the new header's ID for the lines to reference.
                Cmd.ExecuteNonQuery()
                表头ID = New OleDbCommand("SELECT @@IDENTITY", FrmLogin.SystemCon, Tran).ExecuteScalar().ToString
            End If
            For i As Short = 1 To C1FlexGrid1.Rows.Count - 1
                If C1FlexGrid1.GetDataDisplay(i, 0) = "" = True Then
                    MsgBox("第" & i.ToString & "行摘要不能为空！", MsgBoxStyle.Exclamation)
                    Exit Sub
                ElseIf C1FlexGrid1.GetDataDisplay(i, 1) = "" = True Then
                    MsgBox("第" & i.ToString & "行科目代码不能为空！", MsgBoxStyle.Exclamation)
                    Exit Sub
                ElseIf C1FlexGrid1.GetDataDisplay(i, 2) = "" = True Then
                    MsgBox("第" & i.ToString & "行借贷不能为空！", MsgBoxStyle.Exclamation)
                    Exit Sub
                ElseIf C1FlexGrid1.GetDataDisplay(i, 3) = "" = True Then
                    MsgBox("第" & i.ToString & "行取数公式不能为空！", MsgBoxStyle.Exclamation)
                    Exit Sub
                Else
                    ' The header must already be written, because each line takes its 序号ID by
                    ' looking up the header through its ID.
                    Cmd = New OleDbCommand("INSERT INTO 自动转账明细 " _
                    & "SELECT ID AS 序号ID, ? AS 摘要,? AS 科目代码,? AS 借贷,? AS 取数公式," _
                    & CInt(C1FlexGrid1.Rows(i)("含本期未过账凭证")).ToString & " AS 含本期未过账凭证 FROM 自动转账 WHERE ID=" & 表头ID, FrmLogin.SystemCon, Tran)
                    ' OLE DB parameters are positional, so they must be added in the order of the
                    ' question marks: 摘要, 科目代码, 借贷, then 取数公式.
                    Cmd.Parameters.AddWithValue("?", C1FlexGrid1.Rows(i)("摘要").ToString)
                    Cmd.Parameters.AddWithValue("?", C1FlexGrid1.Rows(i)("科目代码").ToString)
                    Cmd.Parameters.AddWithValue("?", C1FlexGrid1.Rows(i)("借贷").ToString)
                    Cmd.Parameters.AddWithValue("?", C1FlexGrid1.Rows(i)("取数公式").ToString)
                    Cmd.ExecuteNonQuery()
                End If
            Next
            ' The commit comes only after every line is inserted; setting DialogResult to OK
            ' closes this modal form and tells the caller the save succeeded.
            Tran.Commit()
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Catch ex As Exception
            ' Rollback runs only if the transaction was started and is still bound to a
            ' connection; after a commit or an earlier rollback Connection is Nothing, which
            ' avoids a second exception here.
            If Tran IsNot Nothing AndAlso Tran.Connection IsNot Nothing Then
                Tran.Rollback()
            End If
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub C1FlexGrid1_SelChange(sender As Object, e As EventArgs) Handles C1FlexGrid1.SelChange
        Try
            上移.Enabled = True
            下移.Enabled = True
            ' Row 1 is the first data row, so it cannot move up, and the last row cannot move
            ' down; with a single data row both buttons end up disabled, and a negative RowSel (no
            ' selection) disables both as well.
            If C1FlexGrid1.RowSel = 1 Then
                上移.Enabled = False
            End If
            If C1FlexGrid1.RowSel = C1FlexGrid1.Rows.Count - 1 Then
                下移.Enabled = False
            End If
            If C1FlexGrid1.RowSel < 0 Then
                上移.Enabled = False
                下移.Enabled = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 上移_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 上移.Click
        Try
            ' Relies on SelChange disabling 上移 on row 1, so a row is never moved into header row
            ' 0.
            C1FlexGrid1.Rows(C1FlexGrid1.RowSel).Move(C1FlexGrid1.RowSel - 1)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 下移_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 下移.Click
        Try
            C1FlexGrid1.Rows(C1FlexGrid1.RowSel).Move(C1FlexGrid1.RowSel + 1)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 取数公式_ModalButtonClick(sender As Object, e As EventArgs) Handles 取数公式.ModalButtonClick
        Dim F As New Frm报表_公式
        ' The current cell's formula is preloaded into the dialog unless it is DBNull; the cell
        ' value changes only if the dialog returns OK.
        If IsDBNull(取数公式.Value) = False Then
            F.RichTextBox1.Text = CStr(取数公式.Value)
        End If
        If F.ShowDialog = Windows.Forms.DialogResult.OK Then
            取数公式.Value = F.RichTextBox1.Text
        End If
    End Sub

    Private Sub 名称_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles 名称.Enter, C1FlexGrid1.EnterCell
        ' Runs when the name box is entered or the grid enters a cell; sender is typed Object, so
        ' Handle is resolved late-bound at run time.
        FrmMdi.ChangeControlIme(sender.Handle)
    End Sub
End Class
