' Lets the user edit a table of piece rates, each row a product, a process, a rate and a
' scrap-deduction rate, and saves it to the 工价 table. Load fills the grid from 工价 in 排序 order.
' Add, move up and move down change only the grid until Save is clicked. Delete removes a saved
' row from the database straight away. Save writes every row back, inserting rows without an ID
' and updating the others, and stores each row's grid position as its 排序.
Imports System.Data.OleDb
Imports C1.Win.C1Input

Public Class Frm工资管理_工价设置
    Dim HasChange As Boolean
    ''' <summary>
    ''' Shared by every handler; each one builds a new command on FrmLogin.SystemCon before running
    ''' it.
    ''' </summary>
    Dim Cmd As OleDbCommand
    Dim Myreader As OleDbDataReader
    Private Sub BtnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAddRow.Click
        Try
            ' The new row goes at the bottom with no ID, so Save will insert it rather than update
            ' it.
            C1FlexGrid1.Rows.Count += 1
            ' Zero defaults matter because Save calls ToString on these two cells, and a cell
            ' holding Nothing would throw there.
            C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1).Item("工价") = 0
            C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1).Item("废扣工价") = 0
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub BtnDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDelRow.Click
        Try
            ' Row 0 is the header, so a RowSel of 0 deletes nothing.
            If C1FlexGrid1.RowSel > 0 Then
                ' A saved rate is deleted from 工价 as well, or it would come back on the next load.
                If Not IsNothing(C1FlexGrid1.Rows(C1FlexGrid1.RowSel).Item("ID")) Then
                    Cmd = New OleDbCommand("DELETE * FROM 工价 WHERE ID=?", FrmLogin.SystemCon)
                    Cmd.Parameters.AddWithValue("?", C1FlexGrid1.Rows(C1FlexGrid1.RowSel).Item("ID"))
                    Cmd.ExecuteNonQuery()
                End If
                C1FlexGrid1.RemoveItem(C1FlexGrid1.RowSel)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub BtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        Try
            ' Data rows start at 1 because row 0 is the header. The position i is saved as 排序, so
            ' if the third row is moved up to second place, it is saved with 排序 2 and Load shows
            ' it second next time.
            For i As Int16 = 1 To C1FlexGrid1.Rows.Count - 1 '顺序编号
                ' A row with no ID was added in this session; rows with an ID came from Load or
                ' from an earlier Save.
                If IsNothing(C1FlexGrid1.Rows(i).Item("ID")) Then
                    Cmd = New OleDbCommand("INSERT INTO 工价(产品,工序,工价,废扣工价,排序) VALUES (?,?,?,?,?)", FrmLogin.SystemCon)
                    Cmd.Parameters.AddWithValue("?", C1FlexGrid1.Rows(i).Item("产品") & "")
                    Cmd.Parameters.AddWithValue("?", C1FlexGrid1.Rows(i).Item("工序") & "")
                    Cmd.Parameters.AddWithValue("?", C1FlexGrid1.Rows(i).Item("工价").ToString)
                    Cmd.Parameters.AddWithValue("?", C1FlexGrid1.Rows(i).Item("废扣工价").ToString())
                    Cmd.Parameters.AddWithValue("?", i.ToString)
                Else
                    Cmd = New OleDbCommand("UPDATE 工价 SET 产品=?,工序=?,工价=?,废扣工价=?,排序=? WHERE ID=?", FrmLogin.SystemCon)
                    Cmd.Parameters.AddWithValue("?", C1FlexGrid1.Rows(i).Item("产品") & "")
                    Cmd.Parameters.AddWithValue("?", C1FlexGrid1.Rows(i).Item("工序") & "")
                    Cmd.Parameters.AddWithValue("?", C1FlexGrid1.Rows(i).Item("工价").ToString)
                    Cmd.Parameters.AddWithValue("?", C1FlexGrid1.Rows(i).Item("废扣工价").ToString())
                    Cmd.Parameters.AddWithValue("?", i.ToString)
                    Cmd.Parameters.AddWithValue("?", C1FlexGrid1.Rows(i).Item("ID").ToString)
                End If
                ' An error on any row jumps to Catch, so rows before it stay written and the
                ' success message is not shown.
                Cmd.ExecuteNonQuery()
                ' An inserted row takes its new ID, so saving again updates it instead of inserting it twice.
                If IsNothing(C1FlexGrid1.Rows(i).Item("ID")) Then
                    Cmd = New OleDbCommand("SELECT MAX(ID) FROM 工价", FrmLogin.SystemCon)
                    C1FlexGrid1.Rows(i).Item("ID") = Cmd.ExecuteScalar
                End If
            Next
            MsgBox("保存成功！", vbInformation Or vbOKOnly)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub Frm工价设置_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' The product and process columns are edited through drop-down forms of this
            ' application's BmDownForm class, each titled with its column name.
            CmbGx.DropDownFormClassName = Application.ProductName + ".BmDownForm"
            CmbGx.DropDownForm.Text = "工序"
            C1FlexGrid1.Cols("工序").Editor = CmbGx
            CmbCp.DropDownFormClassName = Application.ProductName + ".BmDownForm"
            CmbCp.DropDownForm.Text = "产品"
            C1FlexGrid1.Cols("产品").Editor = CmbCp
            ' ORDER BY 排序 brings the rows back in the order Save last wrote them.
            Cmd = New OleDbCommand("SELECT ID,产品,工序,工价,废扣工价 FROM 工价 ORDER BY 排序 ASC", FrmLogin.SystemCon)
            Myreader = Cmd.ExecuteReader()
            While (Myreader.Read = True)
                C1FlexGrid1.Rows.Count += 1
                C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1).Item("ID") = Myreader.Item("ID")
                C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1).Item("产品") = Myreader.Item("产品")
                C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1).Item("工序") = Myreader.Item("工序")
                C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1).Item("工价") = Myreader.Item("工价")
                C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1).Item("废扣工价") = Myreader.Item("废扣工价")
            End While
            ' Closing the reader frees the shared connection for the commands the other handlers
            ' run later.
            Myreader.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub btnup_Click(sender As System.Object, e As System.EventArgs) Handles BtnUp.Click
        Try
            ' SelChange turns Up off on row 1 and Down off on the last row, so a row cannot move
            ' into the header or past the end. The new order is stored only when Save runs.
            C1FlexGrid1.Rows(C1FlexGrid1.RowSel).Move(C1FlexGrid1.RowSel - 1)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try


    End Sub

    Private Sub btndown_Click(sender As System.Object, e As System.EventArgs) Handles BtnDown.Click
        Try
            C1FlexGrid1.Rows(C1FlexGrid1.RowSel).Move(C1FlexGrid1.RowSel + 1)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try


    End Sub

    Private Sub C1FlexGrid1_EnterCell(ByVal sender As Object, ByVal e As System.EventArgs) Handles C1FlexGrid1.EnterCell
        FrmMdi.ChangeControlIme(sender.Handle)
    End Sub

    Private Sub C1FlexGrid1_SelChange(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C1FlexGrid1.SelChange
        Try
            ' Up, Down and Delete are enabled only while a data row is selected. Up is turned off
            ' on the first row and Down on the last.
            If C1FlexGrid1.RowSel > 0 Then
                BtnUp.Enabled = True
                BtnDown.Enabled = True
                BtnDelRow.Enabled = True
                If C1FlexGrid1.RowSel = 1 Then
                    BtnUp.Enabled = False
                End If
                If C1FlexGrid1.RowSel = C1FlexGrid1.Rows.Count - 1 Then
                    BtnDown.Enabled = False
                End If
            Else
                BtnUp.Enabled = False
                BtnDown.Enabled = False
                BtnDelRow.Enabled = False
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub
End Class
