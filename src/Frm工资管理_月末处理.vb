' Closes the payroll month: it moves the current payroll period forward one month and can copy
' chosen salary items into the new month, or it steps the period back one month. Load fills a
' checked list with payroll columns and their saved copy flags. BtnNext works as a two-step
' wizard: the first press swaps Panel1 for Panel2, and the second closes the month. BtnPre swaps
' the panels back. Checking 反结账 makes BtnNext reverse the month at once. Every handler uses the
' shared connection FrmLogin.SystemCon and keeps FrmMdi.当前期间 in step with 账套设置.
Imports System.Data.OleDb

Public Class Frm工资管理_月末处理
    Dim HasChange As Boolean
    Dim Cmd As OleDbCommand
    Dim Myreader As OleDbDataReader

    Private Sub Frm月末结账_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Try
            ' Items whose 数据类型 is 人事项目 are left out, so only payroll columns can be chosen for
            ' copying, listed in 排序 order.
            Cmd = New OleDbCommand("SELECT 列名,是否复制至下期 FROM 工资项目 WHERE 数据类型<>'人事项目' ORDER BY 排序 ASC", FrmLogin.SystemCon)
            Myreader = Cmd.ExecuteReader

            Do While Myreader.Read
                ' The second argument sets each item's check state from its stored flag, so the
                ' choices saved at the last closing reappear.
                CheckedListBox1.Items.Add(Myreader.Item("列名"), Myreader.Item("是否复制至下期"))
            Loop
            Myreader.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub BtnNext_Click(sender As System.Object, e As System.EventArgs) Handles BtnNext.Click
        Try
            Cmd = New OleDbCommand("SELECT 工资管理当前期间 FROM 账套设置", FrmLogin.SystemCon)
            ' The period is stored as text in the form yyyy年MM月 and is converted to a Date on
            ' assignment.
            Dim Date当前期间 As Date = Cmd.ExecuteScalar()

            ' Select Case True runs only the first branch whose condition is True, so a checked
            ' 反结账 takes precedence over the wizard panels.
            Select Case True

                Case 反结账.Checked

                    Cmd = New OleDbCommand("SELECT 启用期间 FROM 账套设置", FrmLogin.SystemCon)
                    ' The target period is the month before the current one; when the current
                    ' period equals the start period, that month is earlier and reversal is
                    ' refused.
                    If Date当前期间.AddMonths(-1) < CDate(Cmd.ExecuteScalar()) Then
                        MsgBox("工资管理当前期间不能小于启用期间！", MsgBoxStyle.Exclamation)
                        Exit Sub
                    End If

                    ' The ledger setting 不允许跨年度反结账 forbids going back from January into the previous year.
                    Cmd = New OleDbCommand("SELECT 不允许跨年度反结账 FROM 账套设置", FrmLogin.SystemCon)
                    If Cmd.ExecuteScalar() = True And Date当前期间.Month = 1 Then
                        MsgBox("不允许跨年度反结账！", MsgBoxStyle.Exclamation)
                        Exit Sub
                    End If

                    ' Only the period in 账套设置 moves back; rows in 工资表 are left as they are.
                    Cmd = New OleDbCommand("UPDATE 账套设置 SET 工资管理当前期间='" & Format(Date当前期间.AddMonths(-1), "yyyy年MM月") & "'", FrmLogin.SystemCon)
                    Cmd.ExecuteNonQuery()

                    FrmMdi.当前期间.Text = Format(Date当前期间.AddMonths(-1), "yyyy年MM月")
                    MsgBox("反结账成功！", MsgBoxStyle.Information)

                ' On the first press, this branch only switches to the confirmation panel and
                ' exits before DialogResult is set, so the form stays open.
                Case Panel1.Visible

                    BtnNext.Text = "确定"
                    BtnPre.Visible = True

                    Panel1.Visible = False
                    Panel2.Visible = True
                    Exit Sub

                Case Panel2.Visible And 结账.Checked

                    Cmd = New OleDbCommand("SELECT 结账前备份 FROM 账套设置", FrmLogin.SystemCon)
                    ' The backup runs before any flag or payroll row is changed, and only when the
                    ' ledger's 结账前备份 setting is True.
                    If Cmd.ExecuteScalar() = True Then FrmMain.BackUpAcc()

                    For X As Int16 = 0 To CheckedListBox1.Items.Count - 1

                        ' In VB, CInt(True) is -1, so each flag is stored as the text -1 or 0.
                        Cmd = New OleDbCommand("UPDATE 工资项目 SET 是否复制至下期='" & CInt(CheckedListBox1.GetItemChecked(X)).ToString & "' WHERE 列名=?", FrmLogin.SystemCon)
                        Cmd.Parameters.AddWithValue("@列名", Me.CheckedListBox1.GetItemText(Me.CheckedListBox1.Items(X)))
                        Cmd.ExecuteNonQuery()

                    Next

                    If FrmMdi.授权状态.Text <> "软件已授权" Then
                        Cmd = New OleDbCommand("SELECT 启用期间,工资管理当前期间 FROM 账套设置", FrmLogin.SystemCon)
                        Myreader = Cmd.ExecuteReader()

                        Do While Myreader.Read()
                            ' For example, with a start period of month M, closing is blocked once
                            ' the current period reaches M+2, the third period.
                            If CDate(Myreader("工资管理当前期间")) >= CDate(Myreader("启用期间")).AddMonths(2) Then
                                MsgBox("软件处于试用状态，不能超过三期！", MsgBoxStyle.Information)
                                ' Exit Select skips the copy but still reaches the OK result
                                ' below; the reader is closed first so the connection is free.
                                Myreader.Close()
                                Exit Select
                            End If
                        Loop
                        Myreader.Close()
                    End If

                    Dim List列名 As String = ""

                    For X As Int32 = 0 To CheckedListBox1.Items.Count - 1
                        If CheckedListBox1.GetItemChecked(X) = True Then
                            ' The trailing comma lets the INSERT below append 人事档案ID directly;
                            ' with nothing checked, only the employee id is copied.
                            List列名 &= CheckedListBox1.GetItemText(CheckedListBox1.Items(X)) & ","
                        End If
                    Next

                    ' 月份 is numeric. Format gives yyyy.MM, and CDbl drops a trailing zero, so
                    ' month 10 becomes yyyy.1, which equals the literal yyyy.10 used below.
                    Cmd = New OleDbCommand("SELECT 人事档案ID FROM 工资表 WHERE 月份=" & CDbl(Format(Date当前期间.AddMonths(1), "yyyy.MM")).ToString, FrmLogin.SystemCon)

                    If IsNothing(Cmd.ExecuteScalar()) = False Then
                        If MsgBox("系统检测到""" & CDbl(Format(Date当前期间.AddMonths(1), "yyyy.MM")).ToString & """月份已存在数据，复制本月数据至下期将覆盖下期原来数据，是否覆盖？", MsgBoxStyle.Information Or MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                            Cmd = New OleDbCommand("DELETE * FROM 工资表 WHERE 月份=" & CDbl(Format(Date当前期间.AddMonths(1), "yyyy.MM")).ToString, FrmLogin.SystemCon)
                            Cmd.ExecuteNonQuery()
                        Else
                            ' If the user declines, the existing next-month rows are kept and the
                            ' period advances without copying anything.
                            Cmd = New OleDbCommand("UPDATE 账套设置 SET 工资管理当前期间='" & Format(Date当前期间.AddMonths(1), "yyyy年MM月") & "'", FrmLogin.SystemCon)
                            Cmd.ExecuteNonQuery()

                            FrmMdi.当前期间.Text = Format(Date当前期间.AddMonths(1), "yyyy年MM月")
                            MsgBox("结账成功！", MsgBoxStyle.Information)
                            Exit Select
                        End If
                    End If

                    ' The current month's employees are found by turning the 当前期间 text yyyy年MM月
                    ' into the number yyyy.MM.
                    Cmd = New OleDbCommand("SELECT 人事档案ID FROM 工资表 WHERE 月份=" & FrmMdi.当前期间.Text.Replace("年", ".").Replace("月", ""), FrmLogin.SystemCon)
                    Myreader = Cmd.ExecuteReader()

                    Do While Myreader.Read()
                        Cmd = New OleDbCommand("SELECT ID FROM 工资表 WHERE 人事档案ID=" & Myreader("人事档案ID").ToString & " AND 月份=" & CDbl(Format(Date当前期间.AddMonths(1), "yyyy.MM")).ToString, FrmLogin.SystemCon)

                        ' Only employees who have no next-month row get one, so no employee ends
                        ' up with two rows for the same month.
                        If IsNothing(Cmd.ExecuteScalar()) = True Then
                            Cmd = New OleDbCommand("INSERT INTO 工资表 SELECT " & List列名 & "人事档案ID FROM 工资表 WHERE 人事档案ID=" & Myreader("人事档案ID").ToString & " AND 月份=" & FrmMdi.当前期间.Text.Replace("年", ".").Replace("月", ""), FrmLogin.SystemCon)
                            Cmd.ExecuteNonQuery()
                        End If

                    Loop
                    Myreader.Close()

                    ' The copy does not set 月份, so this update stamps rows whose 月份 is 0 with the
                    ' next period.
                    Cmd = New OleDbCommand("UPDATE 工资表 SET 月份=" & CDbl(Format(Date当前期间.AddMonths(1), "yyyy.MM")).ToString & " WHERE 月份=0", FrmLogin.SystemCon)
                    Cmd.ExecuteNonQuery()

                    Cmd = New OleDbCommand("UPDATE 账套设置 SET 工资管理当前期间='" & Format(Date当前期间.AddMonths(1), "yyyy年MM月") & "'", FrmLogin.SystemCon)
                    Cmd.ExecuteNonQuery()

                    FrmMdi.当前期间.Text = Format(Date当前期间.AddMonths(1), "yyyy年MM月")
                    MsgBox("结账成功！", MsgBoxStyle.Information)

            End Select

            ' Setting DialogResult closes the dialog. This line is also reached when Panel2 is
            ' showing and 结账 is unchecked, since no case matches.
            Me.DialogResult = System.Windows.Forms.DialogResult.OK

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub BtnPre_Click(sender As System.Object, e As System.EventArgs) Handles BtnPre.Click
        Try
            ' Restores the first-step state that BtnNext changed when it moved to Panel2.
            BtnNext.Text = "下一步"
            BtnPre.Visible = False

            Panel1.Visible = True
            Panel2.Visible = False
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 反结账_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles 反结账.CheckedChanged
        Try
            ' The button text tells the user that BtnNext will act at once instead of opening the
            ' next step.
            If 反结账.Checked Then
                BtnNext.Text = "确定"
            Else
                BtnNext.Text = "下一步"
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
