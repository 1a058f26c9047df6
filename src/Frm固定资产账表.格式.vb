' Saves and restores each grid column's layout in the 列属性 table, with rows keyed by the window
' caption and the column name, and shades summary rows. FieldSet reads every column setting for
' the window in 排序 order and applies name, caption, width, visibility, data type, format and
' alignment. When the user resizes a column, its new width is written back to the same table.
' BackColorRow colours subtotal and total rows. Both database methods share the Cmd and Myreader
' fields and the FrmLogin.SystemCon connection.
Imports C1.Win.C1FlexGrid
Imports System.Data.OleDb
Partial Public Class Frm固定资产账表
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    Private Sub C1FlexGrid1_AfterResizeColumn(ByVal sender As Object, ByVal e As RowColEventArgs) Handles C1FlexGrid1.AfterResizeColumn
        Try
            ' OleDb binds ? placeholders by position, so the three values must be added in the
            ' order width, window, column name; the names passed to AddWithValue play no part in
            ' the match.
            Cmd = New OleDbCommand("UPDATE 列属性 SET 列宽=? WHERE 所属窗体=? AND 列名=?", FrmLogin.SystemCon)
            Cmd.Parameters.AddWithValue("@列宽", C1FlexGrid1.Cols(e.Col).Width.ToString)
            ' The window caption is the same key FieldSet reads with, so a changed caption would
            ' no longer match any saved row.
            Cmd.Parameters.AddWithValue("@所属窗体", Me.Text)
            Cmd.Parameters.AddWithValue("@列名", C1FlexGrid1.Cols(e.Col).Name)
            Cmd.ExecuteNonQuery()
        Catch ex As Exception
            ' On failure the grid keeps the new width, but it is not saved.
            MsgBox(ex.Message)
        End Try
        '添加修改窗体布局代码---------2016.09.09

    End Sub

    Private Sub BackColorRow(ByVal s As String)
        Try
            ' Starts after the header rows (one or two). Any exception, such as an empty cell, ends
            ' shading for the remaining rows.
            For I As Short = C1FlexGrid1.Rows.Fixed To C1FlexGrid1.Rows.Count - 1
                ' s names the column whose text marks the summary rows: "本期合计" gets a light tan,
                ' "本年累计" a light yellow. The subtotal text must match exactly, including the two
                ' spaces in "小  计".
                Select Case C1FlexGrid1.Rows(I)(s).ToString
                    Case "小  计", "本期合计"
                        C1FlexGrid1.Rows(I).StyleNew.BackColor = Color.FromArgb(250, 244, 239)
                    Case "本年累计"
                        C1FlexGrid1.Rows(I).StyleNew.BackColor = Color.FromArgb(255, 255, 218)
                End Select
                ' Column 0 is checked for the grand total whatever s is. A row that matches both
                ' checks ends up yellow because this assignment comes last.
                If C1FlexGrid1.Rows(I)(0).ToString = "合  计" Then
                    C1FlexGrid1.Rows(I).StyleNew.BackColor = Color.FromArgb(255, 255, 218)
                End If
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub



    Private Sub FieldSet()
        ' All the window's columns are returned, in stored order, and they fill grid columns 0, 1, 2
        ' and so on; a column not shown is hidden in place. The grid needs at least that many columns.
        Cmd = New OleDbCommand("SELECT 列名,列宽,显示,数据类型 FROM 列属性 WHERE 所属窗体=? ORDER BY 排序 ASC", FrmLogin.SystemCon)
        Cmd.Parameters.AddWithValue("@所属窗体", Me.Text)
        Myreader = Cmd.ExecuteReader
        Dim I As Short = 0
        Do While Myreader.Read()
            C1FlexGrid1.Cols(I).Name = Myreader("列名")
            C1FlexGrid1.Cols(I).Caption = Myreader("列名")
            C1FlexGrid1.Cols(I).Width = Myreader("列宽")
            C1FlexGrid1.Cols(I).Visible = Myreader("显示")
            C1FlexGrid1.Cols(I).TextAlignFixed = TextAlignEnum.CenterCenter

            ' A type text not listed here leaves that column's data type and cell alignment
            ' unchanged.
            Select Case Myreader("数据类型")
                Case "日期"
                    C1FlexGrid1.Cols(I).DataType = GetType(DateTime)
                    C1FlexGrid1.Cols(I).Format = "yyyy-MM-dd"
                    C1FlexGrid1.Cols(I).TextAlign = TextAlignEnum.CenterCenter
                Case "实数"
                    C1FlexGrid1.Cols(I).DataType = GetType(Double)
                    ' With N2, 1234.5 shows as 1,234.50; with the percentage format below, 0.125
                    ' shows as 12.50%.
                    C1FlexGrid1.Cols(I).Format = "N2"
                    C1FlexGrid1.Cols(I).TextAlign = TextAlignEnum.RightCenter
                Case "百分比"
                    C1FlexGrid1.Cols(I).DataType = GetType(Double)
                    C1FlexGrid1.Cols(I).Format = "0.00%"
                    C1FlexGrid1.Cols(I).TextAlign = TextAlignEnum.RightCenter
                Case "整数"
                    C1FlexGrid1.Cols(I).DataType = GetType(Integer)
                    C1FlexGrid1.Cols(I).TextAlign = TextAlignEnum.RightCenter
                Case "是/否"
                    C1FlexGrid1.Cols(I).DataType = GetType(Boolean)
                    C1FlexGrid1.Cols(I).TextAlign = TextAlignEnum.CenterCenter
                Case "文本"
                    C1FlexGrid1.Cols(I).DataType = GetType(String)
                    C1FlexGrid1.Cols(I).TextAlign = TextAlignEnum.LeftCenter
            End Select
            I += 1
        Loop
        Myreader.Close()
    End Sub
   
End Class
