Imports System.Data.OleDb
''' <summary>
''' 排序：调用者把可排序的列标题逐行填入第 0 列并把 Text 设为所属窗体；确定时按行序把选了升序/降序的列
''' 写成 DataView.Sort 串（如 "[资产编码] ASC,[原值] DESC"）存入 排序.排序结果。
''' </summary>
Public Class Frm公共_排序
    ''' <summary>
    ''' Load reads and BtnOK_Click writes the saved sort of the form named by Me.Text.
    ''' </summary>
    Dim Cmd As OleDbCommand

    '载入已保存的排序：排过序的列按先后移到最前并标明方式
    Private Sub Frm公共_排序_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            Cmd = New OleDbCommand("SELECT 排序结果 FROM 排序 WHERE 所属窗体=?", FrmLogin.SystemCon)
            Cmd.Parameters.AddWithValue("@所属窗体", Me.Text)
            Dim Result As Object = Cmd.ExecuteScalar
            ' With no saved row or a null value, the grid keeps the caller's order and no
            ' direction is set.
            If IsNothing(Result) OrElse IsDBNull(Result) Then Exit Sub
            Dim K As Integer = 1
            ' Each item looks like "[原值] DESC". An item with no space carries no direction and is
            ' skipped.
            For Each Item As String In CStr(Result).Split(","c)
                Item = Item.Trim
                If Item.IndexOf(" ") < 0 Then Continue For
                ' This takes the text before the last space and strips the brackets, so "[资产编码]
                ' ASC" gives 资产编码.
                Dim Name As String = Item.Substring(0, Item.LastIndexOf(" ")).Trim.TrimStart("["c).TrimEnd("]"c)
                ' The search starts at K, past the rows already moved up, so each saved column
                ' moves once. With "[B] ASC,[A] DESC", B goes to row 1 and A to row 2. A name not
                ' in the grid is skipped and K stays the same.
                For I As Integer = K To C1FlexGrid1.Rows.Count - 1
                    If CStr(C1FlexGrid1(I, 0)) = Name Then
                        C1FlexGrid1(I, 1) = IIf(Item.EndsWith(" DESC"), "降序", "升序")
                        C1FlexGrid1.Rows(I).Move(K)
                        K += 1
                        Exit For
                    End If
                Next
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 排序方式_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn升序.Click, Btn降序.Click, Btn不排序.Click
        Try
            ' The button's own text becomes the direction, so Btn升序 and Btn降序 must read exactly 升序
            ' and 降序, which BtnOK_Click matches. Row 0 is the header and is never changed.
            If C1FlexGrid1.RowSel > 0 Then C1FlexGrid1(C1FlexGrid1.RowSel, 1) = IIf(sender Is Btn不排序, "", sender.Text)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    '上移、下移改变排序的先后
    Private Sub BtnUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnUp.Click
        Try
            Dim I As Integer = C1FlexGrid1.RowSel
            ' Row 1 is the first data row and cannot move up. Setting Row keeps the selection on
            ' the moved row.
            If I > 1 Then
                C1FlexGrid1.Rows(I).Move(I - 1)
                C1FlexGrid1.Row = I - 1
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub BtnDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDown.Click
        Try
            Dim I As Integer = C1FlexGrid1.RowSel
            ' Row 0 is the header and the last row cannot move down, so both are excluded.
            If I > 0 And I < C1FlexGrid1.Rows.Count - 1 Then
                C1FlexGrid1.Rows(I).Move(I + 1)
                C1FlexGrid1.Row = I + 1
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub C1FlexGrid1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles C1FlexGrid1.DoubleClick
        Try
            '双击依次切换：升序→降序→不排序
            If C1FlexGrid1.RowSel > 0 Then
                ' Any other value, including empty, becomes 升序.
                Select Case CStr(C1FlexGrid1(C1FlexGrid1.RowSel, 1))
                    Case "升序" : C1FlexGrid1(C1FlexGrid1.RowSel, 1) = "降序"
                    Case "降序" : C1FlexGrid1(C1FlexGrid1.RowSel, 1) = ""
                    Case Else : C1FlexGrid1(C1FlexGrid1.RowSel, 1) = "升序"
                End Select
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        Try
            Dim Result As String = ""
            ' Row order is sort priority, so the first row with a direction is the main key. Rows
            ' without a direction are left out, and no directions at all saves an empty string.
            For I As Integer = 1 To C1FlexGrid1.Rows.Count - 1
                Select Case CStr(C1FlexGrid1(I, 1))
                    Case "升序" : Result += ",[" & CStr(C1FlexGrid1(I, 0)) & "] ASC"
                    Case "降序" : Result += ",[" & CStr(C1FlexGrid1(I, 0)) & "] DESC"
                End Select
            Next
            ' Only an UPDATE runs, so the 排序 row for this form must already exist. If none
            ' matches, nothing is saved, yet OK is still returned.
            Cmd = New OleDbCommand("UPDATE 排序 SET 排序结果=? WHERE 所属窗体=?", FrmLogin.SystemCon)
            Cmd.Parameters.AddWithValue("@排序结果", Result.TrimStart(","c))
            Cmd.Parameters.AddWithValue("@所属窗体", Me.Text)
            Cmd.ExecuteNonQuery()
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
