''' <summary>
''' Walks the user through a small wizard that records whether this machine is the server or a
''' client, and writes that choice to a settings text file under the working directory. Three panels
''' act as pages. Panel1 picks the role, and BtnNext moves to Panel2 for the server or to Panel3 for
''' the client. BtnPre returns to Panel1. Pressing BtnNext a second time validates the input,
''' rewrites the file and sets DialogResult to OK.
''' </summary>
Public Class FrmNet
    Private Sub FrmNet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' The check runs once on load, and closing here ends the form before any page is used.
            If My.Computer.Network.IsAvailable = False Then
                MsgBox("系统尚未连接网络！", MsgBoxStyle.Exclamation)
                Me.Close()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub BtnPre_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPre.Click
        Try
            ' Select Case True runs the first Case whose expression is True, so the visible panel
            ' decides the action.
            Select Case True
                ' On Panel1 nothing matches, so the button does nothing there.
                Case Panel2.Visible, Panel3.Visible
                    BtnNext.Text = "下一步"
                    BtnPre.Visible = False
                    Panel1.Visible = True
                    Panel2.Visible = False
                    Panel3.Visible = False
            End Select
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub BtnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnNext.Click
        Try
            Select Case True
                Case Panel1.Visible And RadioButton1.Checked
                    '获取本机IP
                    Me.LblIP.Text = System.Net.Dns.GetHostByName(System.Net.Dns.GetHostName).AddressList.GetValue(0).ToString
                    BtnNext.Text = "完成"
                    BtnPre.Visible = True
                    Panel1.Visible = False
                    Panel2.Visible = True
                    Panel3.Visible = False
                Case Panel1.Visible And RadioButton1.Checked = False
                    BtnNext.Text = "完成"
                    BtnPre.Visible = True
                    Panel1.Visible = False
                    Panel2.Visible = False
                    Panel3.Visible = True
                ' Reached only when Panel1 is hidden, that is, on Panel2 or Panel3.
                Case Else
                    ' Final step. The settings file is rewritten only if it already exists. If it is
                    ' missing, a message is shown and the dialog stays open.
                    If IO.File.Exists(IO.Directory.GetCurrentDirectory() + "\网络锁服务程序\网络设置.TXT") = True Then
                        Dim txt As String = My.Computer.FileSystem.ReadAllText(IO.Directory.GetCurrentDirectory() + "\网络锁服务程序\网络设置.TXT", System.Text.Encoding.Default)

                        Dim textline As String
                        If RadioButton1.Checked Then
                            textline = "服务端" + Chr(9) + Me.LblIP.Text
                        Else
                            ' An empty address or a failed ping exits before writing, so the file
                            ' is unchanged and the dialog stays open.
                            If Me.ServerIP.Text = "" Then
                                MsgBox("服务端IP地址不能为空！", MsgBoxStyle.Exclamation)
                                Exit Sub
                            End If
                            If My.Computer.Network.Ping(Me.ServerIP.Text) = False Then
                                MsgBox("检测不到服务端IP！", MsgBoxStyle.Exclamation)
                                Exit Sub
                            Else
                                textline = "客户端" + Chr(9) + Me.ServerIP.Text
                            End If
                        End If

                        ' Append is False, so the whole file is replaced by this single line.
                        My.Computer.FileSystem.WriteAllText(IO.Directory.GetCurrentDirectory() + "\网络锁服务程序\网络设置.TXT", textline, False)
                        MsgBox("设置成功！", MsgBoxStyle.Information)
                        Me.DialogResult = System.Windows.Forms.DialogResult.OK
                    Else
                        MsgBox("网络设置文件不存在！", MsgBoxStyle.Exclamation)
                        Exit Sub
                    End If
                    Me.DialogResult = System.Windows.Forms.DialogResult.OK
            End Select
        Catch ex As Exception
            ' Exceptions are only shown, and the visible page stays as it was.
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
