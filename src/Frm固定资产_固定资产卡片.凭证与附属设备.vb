' Lets the user step through asset cards, open the attached-equipment dialog and start a new card.
' Navigation moves the row of the management form's grid and then reloads this card from the
' matching row of that form's Dv1. Unsaved edits are tracked in HasChange, and the user is asked
' about them before moving. The equipment dialog opens only for an asset code already stored in
' 固定资产.
Imports System.Data.OleDb
Partial Public Class Frm固定资产_固定资产卡片
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    Private Sub 凭证_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 第一张卡片.Click, 上一张卡片.Click, 下一张卡片.Click, 最后一张卡片.Click
        Try
            ' If the user answers Yes, the row moves only when the save handler has cleared
            ' HasChange.
            If HasChange And 保存.Enabled Then
                Select Case MsgBox("凭证已修改,是否保存？", MsgBoxStyle.YesNo + MsgBoxStyle.Information)
                    Case MsgBoxResult.Yes
                        保存.PerformClick()
                    Case MsgBoxResult.No
                        HasChange = False
                End Select
            Else
                HasChange = False
            End If
            If Not HasChange Then
                Select Case e.CallerLink.Command.Name
                    Case "第一张卡片"
                        Frm固定资产_固定资产管理.C1FlexGrid1.Row = 1
                    Case "上一张卡片"
                        ' Moves are clamped so the grid row stays between 1 and Rows.Count - 1.
                        If Frm固定资产_固定资产管理.C1FlexGrid1.Row > 1 Then Frm固定资产_固定资产管理.C1FlexGrid1.Row -= 1
                    Case "下一张卡片"
                        If Frm固定资产_固定资产管理.C1FlexGrid1.Row < Frm固定资产_固定资产管理.C1FlexGrid1.Rows.Count - 1 Then Frm固定资产_固定资产管理.C1FlexGrid1.Row += 1
                    Case "最后一张卡片"
                        Frm固定资产_固定资产管理.C1FlexGrid1.Row = Frm固定资产_固定资产管理.C1FlexGrid1.Rows.Count - 1
                End Select
            End If

            ' Grid row N maps to Dv1 item N - 1, so row 1 reads item 0. This runs even when the
            ' row did not move, so the current selection reloads.
            ID = Frm固定资产_固定资产管理.Dv1.Item(Frm固定资产_固定资产管理.C1FlexGrid1.RowSel - 1).Item("ID").ToString
            Frm固定资产卡片_Load(sender, e)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 附属设备_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 附属设备.Click
        Try
            ' A card that was never saved has no row here, so the lookup returns Nothing.
            Cmd = New OleDbCommand("SELECT 资产编码 FROM 固定资产 WHERE 资产编码=?", FrmLogin.SystemCon)
            Cmd.Parameters.AddWithValue("@资产编码", 资产编码.Text)
            Dim result As Object = Cmd.ExecuteScalar
            If result IsNot Nothing AndAlso Not IsDBNull(result) Then
                Dim addFrm As New Frm固定资产_附属设备
                addFrm.ZCPM = 资产编码.Text
                ' The dialog's result is not used.
                If addFrm.ShowDialog = Windows.Forms.DialogResult.OK Then
                End If
            Else
                MsgBox("资产编码" & 资产编码.Text & "不存在，请先保存后再添加！", MsgBoxStyle.Information)
                Return
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 新增_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 新增.Click
        取消.PerformClick()
        ' A card opened for 修改, 复制 or 变动 becomes a new card, so 保存 inserts it.
        Me.Text = "新增固定资产卡片"
        资产编码.Enabled = True
        ' 制单人 is set after the load, so the current operator replaces whatever the load leaves
        ' there.
        Frm固定资产卡片_Load(sender, e)
        制单人.Text = FrmMdi.操作员.Text
    End Sub
End Class
