Imports System.Data.OleDb

' The column layout of a grid window: one row per column of the window's 列属性 rows (所属窗体 = the
' caller's window title, given as Me.Text), with 列名, 列宽, 显示 and 数据类型; BtnUp/BtnDown (shown
' by callers whose grids follow 排序) reorder them. 人事档案 keeps its columns in 人事项目 instead,
' where its FieldSet reads them. 确定 writes the rows back and returns OK, so the caller re-reads them.
Partial Public Class Frm列属性
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    Private Cmd As OleDbCommand
    Private Myreader As OleDbDataReader
    Private 排序值 As New List(Of Object)

    Private Sub Frm列属性_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            If Me.Text = "人事档案" Then
                ' 列名 and 数据类型 here are the 人事档案 columns themselves, changed only in 人事项目.
                Cmd = New OleDbCommand("SELECT 列名,列宽,显示,数据类型,排序 FROM 人事项目 ORDER BY 排序 ASC", FrmLogin.SystemCon)
                C1FlexGrid1.Cols(0).AllowEditing = False
                C1FlexGrid1.Cols(3).AllowEditing = False
            Else
                Cmd = New OleDbCommand("SELECT 列名,列宽,显示,数据类型,排序 FROM 列属性 WHERE 所属窗体=? ORDER BY 排序 ASC", FrmLogin.SystemCon)
                Cmd.Parameters.AddWithValue("?", Me.Text)
            End If
            C1FlexGrid1.Rows.Count = 1
            排序值.Clear()
            Myreader = Cmd.ExecuteReader
            While Myreader.Read
                C1FlexGrid1.Rows.Count += 1
                Dim R As Integer = C1FlexGrid1.Rows.Count - 1
                C1FlexGrid1(R, 0) = Myreader("列名").ToString
                C1FlexGrid1(R, 1) = IIf(IsDBNull(Myreader("列宽")), 80, Myreader("列宽"))
                C1FlexGrid1(R, 2) = IIf(IsDBNull(Myreader("显示")), True, Myreader("显示"))
                C1FlexGrid1(R, 3) = Myreader("数据类型").ToString
                C1FlexGrid1(R, 4) = Myreader("排序")
                C1FlexGrid1(R, 5) = Myreader("列名").ToString
                排序值.Add(Myreader("排序"))
            End While
            Myreader.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub BtnUp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnUp.Click
        Try
            If C1FlexGrid1.Row > 1 Then
                C1FlexGrid1.Rows(C1FlexGrid1.Row).Move(C1FlexGrid1.Row - 1)
                C1FlexGrid1.Row -= 1
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub BtnDown_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnDown.Click
        Try
            If C1FlexGrid1.Row > 0 And C1FlexGrid1.Row < C1FlexGrid1.Rows.Count - 1 Then
                C1FlexGrid1.Rows(C1FlexGrid1.Row).Move(C1FlexGrid1.Row + 1)
                C1FlexGrid1.Row += 1
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub BtnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        Try
            For I As Integer = 1 To C1FlexGrid1.Rows.Count - 1
                If C1FlexGrid1(I, 0) Is Nothing OrElse C1FlexGrid1(I, 0).ToString.Trim = "" Then
                    MsgBox("列名不能为空！", MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
                If Not IsNumeric(C1FlexGrid1(I, 1)) Then
                    MsgBox("""" & C1FlexGrid1(I, 0).ToString & """的列宽必须是数字！", MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
            Next
            ' The rows keep the 排序 values they were read with, given out again in the grid's order.
            For I As Integer = 1 To C1FlexGrid1.Rows.Count - 1
                If Me.Text = "人事档案" Then
                    Cmd = New OleDbCommand("UPDATE 人事项目 SET 列宽=?,显示=?,排序=? WHERE 列名=?", FrmLogin.SystemCon)
                Else
                    Cmd = New OleDbCommand("UPDATE 列属性 SET 列名=?,列宽=?,显示=?,数据类型=?,排序=? WHERE 所属窗体=? AND 列名=?", FrmLogin.SystemCon)
                    Cmd.Parameters.AddWithValue("?", C1FlexGrid1(I, 0).ToString.Trim)
                End If
                Cmd.Parameters.AddWithValue("?", CInt(C1FlexGrid1(I, 1)))
                Cmd.Parameters.AddWithValue("?", CBool(C1FlexGrid1(I, 2)))
                If Me.Text <> "人事档案" Then Cmd.Parameters.AddWithValue("?", C1FlexGrid1(I, 3).ToString)
                Cmd.Parameters.AddWithValue("?", 排序值(I - 1))
                If Me.Text <> "人事档案" Then Cmd.Parameters.AddWithValue("?", Me.Text)
                Cmd.Parameters.AddWithValue("?", C1FlexGrid1(I, 5).ToString)
                Cmd.ExecuteNonQuery()
            Next
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
