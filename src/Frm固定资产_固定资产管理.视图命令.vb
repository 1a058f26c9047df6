' Ribbon command handlers for the fixed-asset grid form: card page setup and printing, sorting,
' filtering, frozen columns, and reloading when the title changes. The form title (Me.Text) is the
' shared key: the sort table row, the filter dialog and the period tinting all depend on it.
' Sorting and filtering run modal dialogs and then apply their result to the view Dv1 behind
' C1FlexGrid1.
Imports System.Data.OleDb
Partial Public Class Frm固定资产_固定资产管理
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    Private Sub 卡片页面设置_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 卡片页面设置.Click
        Call New 固定资产卡片打印(Me, C1FlexGrid1, Frm卡片).页面设置()
    End Sub

    Private Sub 卡片预览_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 卡片预览.Click, 卡片打印.Click
        ' One handler serves both preview and print, so the clicked command's name tells the
        ' printer which one to do.
        Call New 固定资产卡片打印(Me, C1FlexGrid1, Frm卡片).打印(e.CallerLink.Command.Name)
    End Sub

    Private Sub 排序_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 排序.Click
        Try
            Dim Frm As New Frm公共_排序
            Frm.Text = Me.Text
            Cmd = New OleDbCommand("SELECT 排序结果 FROM 排序 WHERE 所属窗体=?", FrmLogin.SystemCon)
            Cmd.Parameters.AddWithValue("@所属窗体", Me.Text)
            ' ExecuteScalar returns Nothing only when no row matches, so a row keyed by this title
            ' is inserted just once, before the dialog opens.
            If IsNothing(Cmd.ExecuteScalar) = True Then
                Cmd = New OleDbCommand("INSERT INTO 排序(所属窗体) VALUES (?)", FrmLogin.SystemCon)
                Cmd.Parameters.AddWithValue("@所属窗体", Me.Text)
                Cmd.ExecuteNonQuery()
            End If
            ' The dialog lists one row per visible column of positive width, with its caption in
            ' column 0.
            For I As Int16 = 0 To C1FlexGrid1.Cols.Count - 1
                If C1FlexGrid1.Cols(I).Visible = True And C1FlexGrid1.Cols(I).Width > 0 Then
                    Frm.C1FlexGrid1.Rows.Count += 1
                    Frm.C1FlexGrid1(Frm.C1FlexGrid1.Rows.Count - 1, 0) = C1FlexGrid1.Cols(I).Caption
                End If
            Next
            If Frm.ShowDialog = DialogResult.OK Then
                Cmd = New OleDbCommand("SELECT 排序结果 FROM 排序 WHERE 所属窗体=?", FrmLogin.SystemCon)
                Cmd.Parameters.AddWithValue("@所属窗体", Me.Text)
                ' The sort string is read back from the table after OK, so Dv1 gets whatever the
                ' dialog stored for this title.
                If IsNothing(Cmd.ExecuteScalar) = False Then Dv1.Sort = Cmd.ExecuteScalar
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 过滤_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 过滤.Click
        Try
            C1FlexGrid1.Focus()
            Frm过滤.FilterTable = MyTable
            Frm过滤.Text = Me.Text
            If Frm过滤.ShowDialog = DialogResult.OK Then
                ' After the filter changes, in 固定资产变动 the rows of earlier periods are tinted
                ' pale yellow, as Shown does.
                Dv1.RowFilter = Frm过滤.SQLresult
                For I As Int16 = 1 To C1FlexGrid1.Rows.Count - 1
                    ' The period text has its 年 turned into a dot and its 月 removed, so Val gives
                    ' year.month as one number to compare with each row's 会计期间.
                    If Me.Text <> "固定资产增加" AndAlso C1FlexGrid1.Rows(I)("会计期间") < Val(FrmMdi.当前期间.Text.Replace("年", ".").Replace("月", "")) Then
                        C1FlexGrid1.Rows(I).StyleNew.BackColor = Color.FromArgb(255, 255, 218)
                    End If
                Next
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    '页面设置：列表打印和预览所用的页面设置，按窗体标题保存，预览时读出
    Private Sub 页面设置_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 页面设置.Click
        窗口打印.页面设置(Me.Text)
    End Sub

    Private Sub 冻结列_Click(ByVal sender As Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 冻结列.Click
        Try
            Dim x As String
            ' The current frozen count is the default; an empty answer or a negative number leaves
            ' it unchanged, and non-numeric input throws and is shown.
            x = InputBox("冻结列：", , C1FlexGrid1.Cols.Frozen)
            If x = "" Then Exit Sub
            If CDbl(x) < 0 Then Exit Sub
            C1FlexGrid1.Cols.Frozen = CInt(x)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' FrmMain retitles this one default window for 固定资产增加 and 固定资产变动, but Shown runs only
    ''' once, so a retitle of the open window reloads it in the new mode.
    ''' </summary>
    Private Sub Frm固定资产管理_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.TextChanged
        Try
            ' The reload runs only once the form is visible, so a title set before showing does
            ' not trigger it.
            If Me.Visible Then
                新增.Visible = True : 复制.Visible = True : 变动.Visible = True : 清理.Visible = True
                ' Detaching the grid lets Shown bind it again from scratch for the new title.
                C1FlexGrid1.DataSource = Nothing
                Frm固定资产管理_Shown(sender, e)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
