Imports System.Data.OleDb
''' <summary>
''' 初始数据录入：按明细科目录入期初余额（按科目的借贷方向）、本年累计借方、累计贷方和期初数量余额，
''' 保存到会计科目；下方显示启用账套要核对的试算合计。
''' </summary>
Public Class Frm初始化_初始数据
    Dim Cmd As OleDbCommand
    Dim Myreader As OleDbDataReader
    ''' <summary>
    ''' Filled by AddTable and bound to the grid; BtnSave reads the entered amounts from its rows,
    ''' not from the grid cells.
    ''' </summary>
    Dim MyTable As DataTable

    Private Sub Frm初始数据_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            AddTable()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ' 只列明细科目（上级科目的数由下级汇总，账簿按科目代码前缀汇总）；已有初始数据的上级科目也列出，以便改正。
    Private Sub AddTable()
        Try
            MyTable = New DataTable
            MyTable.TableName = "会计科目"
            Dim da As New OleDbDataAdapter
            ' A code that appears as any account's 上级代码 is left out; IS NOT NULL keeps nulls out
            ' of the NOT IN list, which would otherwise make NOT IN true for no row.
            da.SelectCommand = New OleDbCommand("SELECT 科目代码,科目全称,借贷方向,期初余额,累计借方,累计贷方,期初数量余额 FROM 会计科目 WHERE 科目代码 NOT IN (SELECT 上级代码 FROM 会计科目 WHERE 上级代码 IS NOT NULL) OR 期初余额<>0 OR 累计借方<>0 OR 累计贷方<>0 OR 期初数量余额<>0 ORDER BY 科目代码", FrmLogin.SystemCon)
            da.Fill(MyTable)
            C1FlexGrid1.DataSource = MyTable
            For Each Col As String In New String() {"科目代码", "科目全称", "借贷方向"}
                C1FlexGrid1.Cols(Col).AllowEditing = False
            Next
            For Each Col As String In New String() {"期初余额", "累计借方", "累计贷方", "期初数量余额"}
                C1FlexGrid1.Cols(Col).Format = "N2"
            Next
            C1FlexGrid1.Cols("科目全称").Width = 240
            ShowTotal()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ' 与启用账套相同的试算
    Private Sub ShowTotal()
        Try
            ' 期初余额 is split by 借贷方向: a 借 account with 100 adds 100 to 期初借方合计 only, and a row with
            ' any other direction is in neither total.
            Cmd = New OleDbCommand("SELECT SUM(累计借方) AS 累计借方合计,SUM(累计贷方) AS 累计贷方合计,SUM(IIF(借贷方向='借',期初余额,0)) AS 期初借方合计,SUM(IIF(借贷方向='贷',期初余额,0)) AS 期初贷方合计 FROM 会计科目", FrmLogin.SystemCon)
            Myreader = Cmd.ExecuteReader
            ' The aggregate gives one row, so the label is set once.
            While Myreader.Read
                试算结果.Text = "期初借方合计：" & Format(Val(Myreader("期初借方合计").ToString), "#,##0.00") & _
                    "    期初贷方合计：" & Format(Val(Myreader("期初贷方合计").ToString), "#,##0.00") & _
                    "    累计借方合计：" & Format(Val(Myreader("累计借方合计").ToString), "#,##0.00") & _
                    "    累计贷方合计：" & Format(Val(Myreader("累计贷方合计").ToString), "#,##0.00")
            End While
            Myreader.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub BtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSave.Click
        Try
            ' 正在编辑的单元格先结束编辑，录入的数才进到表里
            C1FlexGrid1.FinishEditing(False)
            ' Every listed row is written back, edited or not, with one UPDATE each.
            For Each Row As DataRow In MyTable.Rows
                Cmd = New OleDbCommand("UPDATE 会计科目 SET 期初余额=?,累计借方=?,累计贷方=?,期初数量余额=? WHERE 科目代码=?", FrmLogin.SystemCon)
                For Each Col As String In New String() {"期初余额", "累计借方", "累计贷方", "期初数量余额"}
                    ' OleDb binds by position, so the values must be added in the order of the ?
                    ' marks; a cleared cell is saved as 0.
                    Cmd.Parameters.AddWithValue("@" & Col, IIf(IsDBNull(Row(Col)), 0, Row(Col)))
                Next
                Cmd.Parameters.AddWithValue("@科目代码", Row("科目代码"))
                Cmd.ExecuteNonQuery()
            Next
            ' Totals are re-read from the database, but the grid is not reloaded, so its row list
            ' stays as it was loaded.
            ShowTotal()
            MsgBox("初始数据保存成功！", MsgBoxStyle.Information)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub BtnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnClose.Click
        Me.Close()
    End Sub
End Class
