''' <summary>
''' Posts vouchers in 记账凭证 that are neither posted nor voided within a date range, through a
''' three-state wizard driven by the text of one button. It first counts the distinct vouchers to
''' size the progress bar. It then reads one row per voucher, with continuity and audit flags
''' computed in SQL, and for each one either marks it posted under the current operator, only logs
''' it, or stops. The shared Cmd and Myreader fields let the error handler close a reader that is
''' still open.
''' </summary>
Public Class Frm财务处理_凭证过账


    Dim Cmd As OleDb.OleDbCommand
    Dim Myreader As OleDb.OleDbDataReader

    Private Sub BtnPast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPast.Click
        Try
            Select Case Me.BtnPast.Text
                Case "开始过账"
                    Dim TimeString As String = ""
                    If Me.指定日期.Enabled = True Then
                        ' When the picker is enabled, the range ends at the chosen date; otherwise
                        ' it ends at the picker's MaxDate. Both forms start at MinDate and use
                        ' Access-style # date delimiters.
                        TimeString = " AND (日期 Between #" & Me.指定日期.MinDate.ToShortDateString & "# AND #" & Me.指定日期.Value.ToShortDateString & "#)"
                    Else
                        TimeString = " AND (日期 Between #" & Me.指定日期.MinDate.ToShortDateString & "# AND #" & Me.指定日期.MaxDate.ToShortDateString & "#)"
                    End If

                    ' One voucher can span several rows, so distinct 顺序号 values are counted;
                    ' SumNumber sets the progress scale.
                    Cmd = New OleDb.OleDbCommand("SELECT COUNT(顺序号) AS 合计 FROM (SELECT DISTINCT 顺序号 FROM 记账凭证 WHERE 过账标志=FALSE And 作废标志=False" & TimeString & ")", FrmLogin.SystemCon)
                    Dim SumNumber As Integer = Cmd.ExecuteScalar
                    Me.RichTextBox1.Text &= "共需过账凭证 " & SumNumber.ToString & " 张，开始过账..." & ControlChars.Lf

                    Dim i As Short = 1
                    ' 连续性 is empty when the voucher number is 1 or a voucher one lower with the
                    ' same 凭证字 exists in the range. 错误性 reads '凭证未审核' only when the voucher is
                    ' unaudited and 账套设置 requires auditing before posting. Replace qualifies 日期
                    ' for each table alias.
                    Me.Cmd = New OleDb.OleDbCommand("SELECT 记账凭证1.顺序号, 记账凭证1.凭证字, 记账凭证1.凭证号, IIF((记账凭证1.凭证号=1 OR (SELECT COUNT(记账凭证2.凭证号) FROM 记账凭证 AS 记账凭证2 WHERE 记账凭证2.凭证号=记账凭证1.凭证号-1 AND 记账凭证2.凭证字=记账凭证1.凭证字" & TimeString.Replace("日期", "记账凭证2.日期") & ")>0),'','凭证号不连续') AS 连续性, IIF((SELECT DISTINCT 记账凭证2.审核标志 FROM 记账凭证 AS 记账凭证2 WHERE 记账凭证2.顺序号=记账凭证1.顺序号)=TRUE,'',IIF((SELECT 凭证过账前必须审核 FROM 账套设置)=TRUE,'凭证未审核','')) AS 错误性 FROM 记账凭证 AS 记账凭证1 WHERE 记账凭证1.过账标志=False And 记账凭证1.作废标志=False" & TimeString.Replace("日期", "记账凭证1.日期") & " GROUP BY 记账凭证1.会计期间,记账凭证1.凭证字, 记账凭证1.凭证号, 记账凭证1.顺序号 ORDER BY 记账凭证1.会计期间,记账凭证1.凭证字, 记账凭证1.凭证号, 记账凭证1.顺序号", FrmLogin.SystemCon)
                    Myreader = Cmd.ExecuteReader
                    While Myreader.Read
                        ' Select Case True runs only the first matching case, so the audit error
                        ' is checked before continuity. With 连续停止 unchecked, a gap is posted
                        ' anyway, while an unaudited voucher is only logged.
                        Select Case True
                            Case Myreader("连续性") = "" And Myreader("错误性") = "" '可以过账
                                ' Space pads the label so the result text lines up at column 25.
                                Me.RichTextBox1.Text += Myreader("凭证字") + " - " + Myreader("凭证号").ToString + Space(25 - Len(Myreader("凭证字") + " - " + Myreader("凭证号").ToString)) + "过账成功" + ControlChars.Lf
                                ' The update matches on 顺序号, so every row of the voucher is
                                ' marked.
                                Cmd = New OleDb.OleDbCommand("UPDATE 记账凭证 SET 过账标志=TRUE,过账人=? WHERE 顺序号=?", FrmLogin.SystemCon)
                                Cmd.Parameters.AddWithValue("@过账人", FrmMdi.操作员.Text)
                                Cmd.Parameters.AddWithValue("@顺序号", Myreader("顺序号"))
                                Cmd.ExecuteNonQuery()
                            Case Myreader("错误性") <> "" And 错误停止.Checked = True
                                MsgBox("凭证未审核，停止过账！", MsgBoxStyle.Exclamation)
                                ' Vouchers already posted stay posted, and the button still moves
                                ' on to 完成.
                                Exit While
                            Case Myreader("错误性") <> "" And 错误停止.Checked = False
                                Me.RichTextBox1.Text += Myreader("凭证字") + " - " + Myreader("凭证号").ToString + Space(25 - Len(Myreader("凭证字") + " - " + Myreader("凭证号").ToString)) + "凭证未审核" + ControlChars.Lf
                            Case Myreader("连续性") <> "" And 连续停止.Checked = True
                                MsgBox("凭证号不连续，停止过账！", MsgBoxStyle.Exclamation)
                                Exit While
                            Case Myreader("连续性") <> "" And 连续停止.Checked = False
                                Me.RichTextBox1.Text += Myreader("凭证字") + " - " + Myreader("凭证号").ToString + Space(25 - Len(Myreader("凭证字") + " - " + Myreader("凭证号").ToString)) + "凭证号不连续" + ControlChars.Lf
                                Cmd = New OleDb.OleDbCommand("UPDATE 记账凭证 SET 过账标志=TRUE,过账人=? WHERE 顺序号=?", FrmLogin.SystemCon)
                                Cmd.Parameters.AddWithValue("@过账人", FrmMdi.操作员.Text)
                                Cmd.Parameters.AddWithValue("@顺序号", Myreader("顺序号"))
                                Cmd.ExecuteNonQuery()
                        End Select
                        ' The division is floating point; for example, with SumNumber 4 and i 3
                        ' the bar shows 75.
                        If i / SumNumber <= 1 Then
                            Me.ProgressBar1.Value = i / SumNumber * 100
                            Me.Lbl_Pro.Text = Me.ProgressBar1.Value.ToString & "%"
                        End If

                        i += 1
                    End While
                    Myreader.Close()
                    ' The next click closes the dialog with OK.
                    Me.BtnPast.Text = "完成"

                Case "完成"
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                Case Else
                    ' Reached from 下一步, which BtnPre sets. It clears the log and progress, then
                    ' lines below show the result panel ready for 开始过账.
                    Me.BtnPast.Text = "开始过账"
                    Me.RichTextBox1.Text = ""
                    Me.ProgressBar1.Value = 0
                    Me.Lbl_Pro.Text = Me.ProgressBar1.Value.ToString & "%"
            End Select
            Me.BtnPre.Visible = True
            Me.Panel2.Visible = True
            Me.Panel1.Visible = False

        Catch ex As Exception
            ' Closing the reader frees the shared connection for later commands.
            If Myreader IsNot Nothing AndAlso Not Myreader.IsClosed Then
                Myreader.Close()
            End If
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub BtnPre_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPre.Click
        Try
            ' Sends the next BtnPast click to Case Else.
            Me.BtnPast.Text = "下一步"
            Me.BtnPre.Visible = False
            Me.Panel2.Visible = False
            Me.Panel1.Visible = True
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub RadioButton6_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton6.CheckedChanged
        ' The Enabled state chosen here decides which upper date BtnPast uses.
        Me.指定日期.Enabled = Me.RadioButton6.Checked
    End Sub

    Private Sub Frm凭证过账_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.RichTextBox1.Text = ""
            ' Day 0 of the next month is the last day of the current period's month; for example,
            ' a March period gives March 31.
            Me.指定日期.Value = DateSerial(CDate(FrmMdi.当前期间.Text).Year, CDate(FrmMdi.当前期间.Text).Month + 1, 0)

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
