' Edits one asset category row: on load, when ID is set, it reads the row with both account
' columns expanded to "code name" text and fills the controls. The picker handlers open a lookup
' form and write the chosen entry back to the clicked control's Text and value, and OK returns
' only after the name check passes. Cmd and Myreader are shared by the load and account-picker
' handlers, and both run on the FrmLogin.SystemCon connection.
Imports System.Data.OleDb

Public Class Frm固定资产_资产类别
    Private Cmd As OleDbCommand
    Private Myreader As OleDbDataReader

    ''' <summary>
    ''' Key of the category to edit, as text; when it is empty the load step is skipped, otherwise
    ''' it must convert with CLng.
    ''' </summary>
    Friend ID As String

    Private Sub 基础资料_ModalButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 计量单位.ModalButtonClick, 折旧方法.ModalButtonClick
        Try
            Dim Fmbase As New Frm公共_基础资料
            ' The dialog's caption is taken from the clicked control's name, so one handler serves
            ' both the unit and the depreciation-method pickers.
            Fmbase.Text = sender.name
            If Fmbase.ShowDialog = Windows.Forms.DialogResult.OK Then
                sender.Text = Fmbase.ListBox1.GetItemText(Fmbase.ListBox1.SelectedItem)
                sender.value = Fmbase.ListBox1.GetItemText(Fmbase.ListBox1.SelectedItem)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 科目_ModalButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles 累计折旧科目.ModalButtonClick, 固定资产科目.ModalButtonClick
        Try
            Dim FmKm As New Frm财务处理_会计科目
            FmKm.LowItem = True
            If FmKm.ShowDialog = Windows.Forms.DialogResult.OK Then
                Cmd = New OleDbCommand("SELECT 科目代码,科目全称 FROM 会计科目 WHERE 科目代码=?", FrmLogin.SystemCon)
                ' Node text is expected as "code name", e.g. "1601 Fixed assets" gives "1601";
                ' with no space, IndexOf returns -1 and Substring throws, which the Catch reports.
                Cmd.Parameters.AddWithValue("@科目代码", FmKm.TreeView1.SelectedNode.Text.Substring(0, FmKm.TreeView1.SelectedNode.Text.IndexOf(" ")))
                Myreader = Cmd.ExecuteReader
                While Myreader.Read
                    sender.Text = Myreader("科目代码") + " " + Myreader("科目全称")
                    sender.value = Myreader("科目代码")
                End While
                Myreader.Close()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        Try
            Select Case True
                Case 项目名称.Text = ""
                    MsgBox("类别名称不能为空！", MsgBoxStyle.Exclamation)
                Case Else
                    ' Setting DialogResult closes the modal form with OK, so the form can only
                    ' return OK once the category name is filled in.
                    Me.DialogResult = Windows.Forms.DialogResult.OK
            End Select
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Frm固定资产_资产类别_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            If ID <> "" Then
                ' IIF gives an empty string for an empty account code; otherwise the subquery
                ' builds "code name" text for display while the raw code goes to Value.
                Cmd = New OleDbCommand("SELECT 项目名称,计量单位,预计使用期数,固定资产科目,IIF(固定资产科目='','',(SELECT 科目代码+' '+科目全称 FROM 会计科目 WHERE 科目代码=固定资产科目)) AS 固定资产科目全称,累计折旧科目,IIF(累计折旧科目='','',(SELECT 科目代码+' '+科目全称 FROM 会计科目 WHERE 科目代码=累计折旧科目)) AS 累计折旧科目全称,折旧方法,卡片编码前缀,卡片编码位数 FROM 资产类别 WHERE ID=?", FrmLogin.SystemCon)
                Cmd.Parameters.AddWithValue("@ID", CLng(ID))
                Myreader = Cmd.ExecuteReader
                While Myreader.Read
                    项目名称.Text = Myreader("项目名称")
                    计量单位.Text = Myreader("计量单位")
                    预计使用期数.Text = Myreader("预计使用期数")
                    固定资产科目.Value = Myreader("固定资产科目")
                    固定资产科目.Text = Myreader("固定资产科目全称")
                    累计折旧科目.Value = Myreader("累计折旧科目")
                    累计折旧科目.Text = Myreader("累计折旧科目全称")
                    折旧方法.Text = Myreader("折旧方法")
                    卡片编码前缀.Text = Myreader("卡片编码前缀")
                    卡片编码位数.Text = Myreader("卡片编码位数")

                End While
                Myreader.Close()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' Closes the reader when an exception skipped the Close inside the Try.
            If Myreader IsNot Nothing AndAlso Not Myreader.IsClosed Then Myreader.Close()
        End Try
    End Sub

    Private Sub 卡片编码前缀_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 卡片编码前缀.ValueChanged, 卡片编码位数.ValueChanged
        Try
            ' With prefix "GD" and 6 digits the sample is "GD0000"; when the digit count is not
            ' greater than the prefix length the sample is cleared.
            If 卡片编码位数.Value - Len(卡片编码前缀.Text) > 0 Then
                卡片编码示例.Text = 卡片编码前缀.Text & StrDup(CInt(卡片编码位数.Value) - Len(卡片编码前缀.Text), "0")
            Else
                卡片编码示例.Text = ""
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
