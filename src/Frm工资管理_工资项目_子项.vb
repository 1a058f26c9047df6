''' <summary>
''' 工资项目的新增/修改对话框：只收集列名和数据类型，工资表 的 ALTER TABLE 和 工资项目 的写入由调用者
''' Frm工资管理_工资项目 完成。类型“人事项目”取 人事档案 中同名列的值，所以名称从 人事项目 中选。
''' M = True 为修改：类型不能改。
''' </summary>
Public Class Frm工资管理_工资项目_子项
    Dim Cmd As OleDb.OleDbCommand
    Dim Myreader As OleDb.OleDbDataReader
    ''' <summary>
    ''' True when editing an existing item; the type combo is then locked.
    ''' </summary>
    Friend M As Boolean

    Private Sub Frm工资项目_子项_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' A new item defaults to 实数.
            If CmbLx.Text = "" Then CmbLx.Text = "实数"
            If M Then CmbLx.Enabled = False
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub CmbLx_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbLx.SelectedIndexChanged
        Try
            ' The typed name is saved and restored after the list is cleared. The list is filled
            ' only for 人事项目, whose names must come from the 人事项目 columns.
            Dim Name As String = CmbName.Text
            CmbName.Items.Clear()
            If CmbLx.Text = "人事项目" Then
                Cmd = New OleDb.OleDbCommand("SELECT 列名 FROM 人事项目 ORDER BY 排序", FrmLogin.SystemCon)
                Myreader = Cmd.ExecuteReader
                While Myreader.Read
                    CmbName.Items.Add(Myreader("列名"))
                End While
                Myreader.Close()
            End If
            CmbName.Text = Name
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        Try
            CmbName.Text = CmbName.Text.Trim
            If CmbName.Text = "" Then
                MsgBox("项目名称不能为空！", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            ' An HR item name must match a listed 人事项目 column exactly; other types accept any
            ' non-empty name.
            If CmbLx.Text = "人事项目" And CmbName.FindStringExact(CmbName.Text) = -1 Then
                MsgBox("人事项目""" & CmbName.Text & """不存在！", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            ' Setting DialogResult closes the modal dialog; the caller reads the two combos
            ' afterwards.
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub CmbName_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbName.Enter
        Try
            FrmMdi.ChangeControlIme(sender.Handle)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
