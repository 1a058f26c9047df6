Imports System.Data.OleDb
Imports C1.Win.C1FlexGrid
''' <summary>
''' 工作量管理：列出按工作量法计提折旧的固定资产（各资产的最新卡片，已清理的除外），录入当前期间的本期工作量，
''' 保存到 工作量(会计期间, 资产编码, 本期工作量)，供计提折旧和工作总量查询读取。
''' </summary>
Public Class Frm固定资产_工作量管理
    ''' <summary>
    ''' Cmd is reused by 保存 for each delete and insert, and MyTable is the table AddFlex fills and
    ''' binds to the grid, from which 保存 reads the edited values back.
    ''' </summary>
    Dim Cmd As OleDbCommand
    Dim MyTable As DataTable

    Private Sub Frm固定资产_工作量管理_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            AddFlex()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    '读取当前期间的工作量
    Private Sub AddFlex()
        Me.Text = "工作量管理 - " & FrmMdi.当前期间.Text
        MyTable = New DataTable("工作量")
        Dim Adp As New OleDbDataAdapter
        ' Subquery D picks, for each distinct 资产编码, the ID of its card with the latest 变动日期, so C
        ' yields one current card per asset; the WHERE then keeps 工作量法 cards whose 备注 is not 清理.
        ' The correlated subquery gives Null when the period has no 工作量 row for that asset.
        Adp.SelectCommand = New OleDbCommand("SELECT C.资产编码 AS 资产编码,C.资产名称 AS 资产名称,C.工作量单位 AS 工作量单位,C.预计使用期数 AS 预计工作总量,C.已使用期间数 AS 已使用工作量," & _
            "(SELECT 本期工作量 FROM 工作量 WHERE 工作量.资产编码=C.资产编码 AND 工作量.会计期间=?) AS 本期工作量 " & _
            "FROM 固定资产 AS C INNER JOIN (SELECT (SELECT TOP 1 ID FROM 固定资产 AS B WHERE B.资产编码=A.资产编码 ORDER BY 变动日期 DESC) AS ID FROM (SELECT DISTINCT 资产编码 FROM 固定资产) AS A) AS D ON C.ID=D.ID " & _
            "WHERE C.折旧方法='工作量法' AND C.备注<>'清理' ORDER BY C.资产编码", FrmLogin.SystemCon)
        ' Period text of the form yyyy年MM月 becomes the number yyyy.MM, the same key 保存 writes to
        ' 会计期间; month 01 gives yyyy.01 and month 10 gives yyyy.1.
        Adp.SelectCommand.Parameters.AddWithValue("@会计期间", Val(FrmMdi.当前期间.Text.Replace("年", ".").Replace("月", "")))
        Adp.Fill(MyTable)
        ' Missing workloads show as 0, and AcceptChanges right after keeps these filled zeros from
        ' counting as edits.
        For Each Row As DataRow In MyTable.Rows
            If IsDBNull(Row("本期工作量")) Then Row("本期工作量") = 0
        Next
        MyTable.AcceptChanges()
        C1FlexGrid1.DataSource = MyTable
        ' Only the 本期工作量 column can be edited; the other columns are read-only context.
        For I As Integer = 0 To C1FlexGrid1.Cols.Count - 1
            C1FlexGrid1.Cols(I).AllowEditing = (C1FlexGrid1.Cols(I).Name = "本期工作量")
            C1FlexGrid1.Cols(I).TextAlignFixed = TextAlignEnum.CenterCenter
            C1FlexGrid1.Cols(I).Width = 100
        Next
        C1FlexGrid1.Cols("资产名称").Width = 160
        For Each Name As String In New String() {"预计工作总量", "已使用工作量", "本期工作量"}
            C1FlexGrid1.Cols(Name).Format = "N2"
            C1FlexGrid1.Cols(Name).TextAlign = TextAlignEnum.RightCenter
        Next
    End Sub

    Private Sub 保存_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 保存.Click
        Try
            C1FlexGrid1.EndInit()
            ' Every row is checked before any write, so one non-numeric cell stops the save with
            ' nothing changed.
            For Each Row As DataRow In MyTable.Rows
                If Not IsNumeric(Row("本期工作量")) Then
                    MsgBox("资产""" & Row("资产编码").ToString & """的本期工作量必须是数字！", MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
            Next
            ' Each asset's row for the period is deleted and then inserted, so saving again
            ' replaces the value instead of adding a duplicate; zero workloads are written too.
            For Each Row As DataRow In MyTable.Rows
                Cmd = New OleDbCommand("DELETE * FROM 工作量 WHERE 会计期间=? AND 资产编码=?", FrmLogin.SystemCon)
                Cmd.Parameters.AddWithValue("@会计期间", Val(FrmMdi.当前期间.Text.Replace("年", ".").Replace("月", "")))
                Cmd.Parameters.AddWithValue("@资产编码", Row("资产编码").ToString)
                Cmd.ExecuteNonQuery()
                Cmd = New OleDbCommand("INSERT INTO 工作量(会计期间,资产编码,本期工作量) VALUES (?,?,?)", FrmLogin.SystemCon)
                Cmd.Parameters.AddWithValue("@会计期间", Val(FrmMdi.当前期间.Text.Replace("年", ".").Replace("月", "")))
                Cmd.Parameters.AddWithValue("@资产编码", Row("资产编码").ToString)
                Cmd.Parameters.AddWithValue("@本期工作量", CDbl(Row("本期工作量")))
                Cmd.ExecuteNonQuery()
            Next
            MyTable.AcceptChanges()
            MsgBox("保存成功！", MsgBoxStyle.Information)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 刷新_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 刷新.Click
        Try
            AddFlex()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 关闭_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 关闭.Click
        Me.Close()
    End Sub

    Private Sub C1FlexGrid1_EnterCell(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C1FlexGrid1.EnterCell
        FrmMdi.ChangeControlIme(sender.Handle)
    End Sub
End Class
