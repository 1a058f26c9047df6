' Handles the entry lines of an accounting voucher in a C1FlexGrid: column 1 holds the account,
' columns 2 and 3 hold debit and credit amounts as digit strings in cents, and red text marks a
' negative amount. EnterCell opens the editor or places the MyCursor overlay on an amount cell.
' BeforeRowColChange steps that overlay on Left/Right, checks a row before moving down, resolves
' typed accounts through ChangeKm, normalizes amounts, re-totals through SumAccount and shows the
' panel the new row's account needs. SumAccount fills JFsum, DFsum and, when debit equals credit,
' a capital-numeral total from UpMoney. All queries run on FrmLogin.SystemCon through the shared
' Cmd and Myreader fields.
Imports System.Data.OleDb
Partial Public Class Frm财务处理_记账凭证
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    ''' <summary>
    ''' Pixel offset that EnterCell divides by the 45-pixel row height when computing MyCursor.Top.
    ''' </summary>
    Private ScrollY As Short
    ''' <summary>
    ''' Set True whenever an editable grid cell is entered.
    ''' </summary>
    Private HasChange As Boolean
    ''' <summary>
    ''' Shared by every query here; each method assigns a new command before use, so no command
    ''' carries over between calls.
    ''' </summary>
    Private Cmd As OleDbCommand
    ''' <summary>
    ''' Shared reader, which is why the error handler in BeforeRowColChange closes it if a failure
    ''' left it open.
    ''' </summary>
    Private Myreader As OleDbDataReader
    ''' <summary>
    ''' Compared with "Left" and "Right" in BeforeRowColChange and cleared there on every row/column
    ''' change, so each key press is acted on at most once.
    ''' </summary>
    Private MyKeyData As String

    ''' <summary>
    ''' Matches the text as a prefix of either the account code or the mnemonic. Exactly one match
    ''' returns "code  name" (two spaces), the form later split at the first space to get the code;
    ''' several matches, none, or a query error show a message and return d unchanged, which the
    ''' caller reads as failure.
    ''' </summary>
    Private Function ChangeKm(ByVal d As String) As String
        Try
            Cmd = New OleDbCommand("SELECT COUNT(科目代码) AS 合计 FROM 会计科目 WHERE 科目代码 LIKE ? OR 助记码 LIKE ?", FrmLogin.SystemCon)
            Cmd.Parameters.AddWithValue("@科目代码", d & "%")
            Cmd.Parameters.AddWithValue("@助记码", d & "%")
            Dim i As Object = Cmd.ExecuteScalar
            If i = 1 Then
                Cmd = New OleDbCommand("SELECT (科目代码+'  '+科目全称) AS 会计科目 FROM 会计科目 WHERE 科目代码 LIKE ? OR 助记码 LIKE ?", FrmLogin.SystemCon)
                Cmd.Parameters.AddWithValue("@科目代码", d & "%")
                Cmd.Parameters.AddWithValue("@助记码", d & "%")
                Return Cmd.ExecuteScalar
            ElseIf i > 1 Then
                MsgBox("科目不是明细科目！", MsgBoxStyle.Exclamation)
                Return d
            Else
                MsgBox("科目不存在！", MsgBoxStyle.Exclamation)
                Return d
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
            Return d
        End Try
    End Function
    ''' <summary>
    ''' Turns a "###.00" amount into capital Chinese numerals. Digits (point removed, so in cents)
    ''' are right-aligned into a(0..11), each paired with the unit at the same position of szStr2.
    ''' Example "12.00": Str "1200" fills a(8..11) as 壹拾, 贰元, 零, 零分; 零零 collapses to 壹拾贰元零分 and the
    ''' final replace gives 壹拾贰元整.
    ''' </summary>
    Private Function UpMoney(ByVal x As String) As String
        Try
            Dim Str As String = "", Fu As String = ""
            ' Only exactly two decimals or an empty string pass; more than 12 digits returns
            ' Nothing. When Str stays empty, the Substring below throws and the empty Catch makes
            ' the function return Nothing.
            If x.IndexOf(".") = Len(x) - 3 Or x = "" Then
                Str = x.Replace(".", "")
                If Len(Str) > 12 Then
                    MsgBox("只能转化百亿以下的金额！", MsgBoxStyle.Exclamation, "大写金额")
                    Exit Function
                End If
            Else
                MsgBox("请输入正确格式(###.00)！", MsgBoxStyle.Exclamation, "大写金额")
            End If
            ' A leading minus becomes the 负 prefix; the length limit above counted the minus sign.
            If Str.Substring(0, 1) = "-" Then
                Fu = "负"
                Str = Str.Replace("-", "")
            End If
            UpMoney = ""
            Dim a(11) As String
            Dim szStr1 As String = "零壹贰叁肆伍陆柒捌玖", szStr2 As String = "拾亿仟佰拾万仟佰拾元角分"
            Dim i As Integer
            For i = 12 - Len(Str) To 11
                a(i) = szStr1.Substring(CInt(Str.Substring(i - 12 + Len(Str), 1)), 1)
                If a(i) <> "零" Then a(i) = a(i) + szStr2.Substring(i, 1)
                ' These fix-ups run every pass but only take effect once a(9), a(5) or a(11) is
                ' filled: a zero yuan digit becomes 元零 and a zero ten-thousands digit keeps its 万
                ' unit.
                If Len(Str) > 3 And a(9) = "零" Then a(9) = "元零"
                If Len(Str) > 7 And a(5) = "零" Then a(5) = "万"
                If a(11) = "零" Then a(11) = "零分"
                UpMoney = UpMoney & a(i)
                ' The result is re-normalized after each appended digit, so 零万, 零元 and doubled 零
                ' never reach the next pass; 亿万 becomes 亿零 when the whole 万 group is zero.
                UpMoney = Replace(UpMoney, "零万", "万")
                UpMoney = Replace(UpMoney, "零元", "元")
                UpMoney = Replace(UpMoney, "零零", "零")
                UpMoney = Replace(UpMoney, "亿万", "亿零")
            Next i
            UpMoney = Replace(UpMoney, "零分", "整")
            UpMoney = Fu & UpMoney
        Catch ex As Exception
        End Try
    End Function
    ''' <summary>
    ''' Totals debit (column 2) into D and credit (column 3) into J in cents from each cell's
    ''' display text, subtracting red-styled cells. A non-numeric cell makes CLng throw, so only the
    ''' message shows and the labels keep their old text.
    ''' </summary>
    Private Sub SumAccount()
        Try
            Dim J, D As Long
            For i As Short = 0 To Me.C1FlexGrid1.Rows.Count - 1
                If Not C1FlexGrid1.GetDataDisplay(i, 2) = "" Then
                    If C1FlexGrid1.GetCellStyleDisplay(i, 2).ForeColor = Color.Red Then
                        D = D - CLng(C1FlexGrid1.GetDataDisplay(i, 2))
                    Else
                        D = D + CLng(C1FlexGrid1.GetDataDisplay(i, 2))
                    End If
                End If
                If Not C1FlexGrid1.GetDataDisplay(i, 3) = "" Then
                    If C1FlexGrid1.GetCellStyleDisplay(i, 3).ForeColor = Color.Red Then
                        J = J - CLng(C1FlexGrid1.GetDataDisplay(i, 3))
                    Else
                        J = J + CLng(C1FlexGrid1.GetDataDisplay(i, 3))
                    End If
                End If
                '计算本页之和
            Next
            ' The capital-numeral total appears only when both totals are non-zero and D equals
            ' J.
            If D = 0 Or J = 0 Or D <> J Then
                Lblhj.Text = "合    计"
                Lblhj.TextAlign = ContentAlignment.MiddleCenter
            Else
                ' D is in cents: 120000 formats as "1200.00" before UpMoney turns it into words.
                Lblhj.Text = "合计：" & UpMoney(Format(D / 100, "###.00"))
                Lblhj.TextAlign = ContentAlignment.MiddleLeft
            End If

            ' The labels show absolute values with red for a negative total; a total under 100
            ' gets one leading zero, so 5 shows as "05", matching how cells are padded.
            If Math.Abs(D) > 0 Then
                JFsum.Text = Math.Abs(D)
                If D < 0 Then
                    JFsum.ForeColor = Color.Red
                Else
                    JFsum.ForeColor = Color.Black
                End If
                If Math.Abs(D) < 100 Then JFsum.Text = "0" & JFsum.Text
            Else
                JFsum.Text = ""
            End If
            If Math.Abs(J) > 0 Then
                DFsum.Text = Math.Abs(J)
                If J < 0 Then
                    DFsum.ForeColor = Color.Red
                Else
                    DFsum.ForeColor = Color.Black
                End If
                If Math.Abs(J) < 100 Then DFsum.Text = "0" & DFsum.Text
            Else
                DFsum.Text = ""
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Returns the highest 凭证号 for the period and voucher word, or 0 when none exists (MAX gives
    ''' DBNull and the function keeps its default) or the query fails. The query runs twice, once
    ''' for the null test and once for the value.
    ''' </summary>
    Private Function CheckMax(ByVal D As String, ByVal P As String, Optional ByVal T As OleDbTransaction = Nothing) As Short
        Try
            ' D is concatenated into the SQL, so it must be a numeric literal. T is the save's
            ' open transaction, if any.
            Cmd = New OleDbCommand("SELECT MAX(凭证号) FROM 记账凭证 WHERE 会计期间=" & D & " AND 凭证字=?", FrmLogin.SystemCon, T)
            Cmd.Parameters.AddWithValue("@凭证字", P)
            If Not IsDBNull(Cmd.ExecuteScalar) Then
                CheckMax = Cmd.ExecuteScalar
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Keeps the totals current after every cell change.
    ''' </summary>
    Private Sub C1FlexGrid1_CellChanged(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles C1FlexGrid1.CellChanged
        SumAccount()
    End Sub
    Private Sub C1FlexGrid1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C1FlexGrid1.Click
        Try
            ' In the first two columns of an editable row, an Enter keystroke opens the cell
            ' editor at once.
            If C1FlexGrid1.ColSel < 2 And Me.C1FlexGrid1.Rows(Me.C1FlexGrid1.RowSel).AllowEditing Then SendKeys.Send("{Enter}")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Runs before the selection moves and can cancel it. Setting e.Cancel does not stop the later
    ''' steps unless Exit Sub follows.
    ''' </summary>
    Private Sub C1FlexGrid1_BeforeRowColChange(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs) Handles C1FlexGrid1.BeforeRowColChange
        Try
            Dim a As String
            ' While editing an amount, Left and Right move MyCursor 9 pixels per character inside
            ' the cell instead of leaving it. The left bound shifts 9 pixels per character beyond
            ' three: column 2 holding "12345" stops at 570 - 2*9 = 552; column 3's right bound is
            ' 580 + 118 = 698.
            If True = (e.OldRange.c1 >= 2 And MyKeyData = "Left" And MyCursor.Left > 570 + (e.OldRange.c1 - 2) * 118 - (Len(Me.C1FlexGrid1.GetDataDisplay(e.OldRange.r1, e.OldRange.c1)) - 3) * 9) Then
                MyCursor.Left -= 9
                MyCursor.BringToFront()
                Timer1.Enabled = True
                MyKeyData = ""
                e.Cancel = True
                Exit Sub
            End If
            If True = (e.OldRange.c1 >= 2 And MyKeyData = "Right" And MyCursor.Left < 580 + (e.OldRange.c1 - 2) * 118) Then
                MyCursor.Left += 9
                MyCursor.BringToFront()
                Timer1.Enabled = True
                MyKeyData = ""
                e.Cancel = True
                Exit Sub
            End If
            MyKeyData = ""
            科目.Enabled = False
            ' Moving down from an amount column needs an account and a non-empty amount on the
            ' current row; only then is the next row made editable, so rows open one at a time.
            If e.OldRange.r1 < e.NewRange.r1 And e.OldRange.c1 > 1 Then
                a = ""
                If a = Me.C1FlexGrid1.GetDataDisplay(e.OldRange.r1, 1) Then
                    MsgBox("会计科目科目为空！", MsgBoxStyle.Information)
                    e.Cancel = True
                ElseIf a = (Me.C1FlexGrid1.GetDataDisplay(e.OldRange.r1, 2) + Me.C1FlexGrid1.GetDataDisplay(e.OldRange.r1, 3)).Replace("00", "") Then
                    MsgBox("借方或贷方金额不能为空！", MsgBoxStyle.Information)
                    e.Cancel = True
                Else
                    Me.C1FlexGrid1.Rows(e.NewRange.r1).AllowEditing = True
                End If
            End If

            '检查输入内容如果是科目则纠正为全称
            If Not Me.C1FlexGrid1.GetDataDisplay(e.OldRange.r1, e.OldRange.c1) = "" Then
                Select Case e.OldRange.c1
                    Case 1
                        a = ChangeKm(C1FlexGrid1.GetDataDisplay(e.OldRange.r1, e.OldRange.c1))
                        If Not a = C1FlexGrid1.GetDataDisplay(e.OldRange.r1, e.OldRange.c1) Then
                            C1FlexGrid1.Item(e.OldRange.r1, e.OldRange.c1) = a
                        Else
                            ' An unresolved account keeps the selection, and Enter reopens the
                            ' editor for retyping.
                            e.Cancel = True
                            SendKeys.Send("{Enter}")
                            Exit Sub
                        End If
                    Case Is > 1
                        ' The display text is compared with numbers late-bound, so non-numeric
                        ' text throws into the Catch. Zero clears the cell, values under 100 keep
                        ' one leading zero ("005" becomes "05"), larger ones lose all leading
                        ' zeros ("0150" becomes "150").
                        If C1FlexGrid1.GetDataDisplay(e.OldRange.r1, e.OldRange.c1) = 0 Then
                            C1FlexGrid1.Item(e.OldRange.r1, e.OldRange.c1) = ""
                        ElseIf C1FlexGrid1.GetDataDisplay(e.OldRange.r1, e.OldRange.c1) < 100 Then
                            C1FlexGrid1.Item(e.OldRange.r1, e.OldRange.c1) = "0" & C1FlexGrid1.GetDataDisplay(e.OldRange.r1, e.OldRange.c1).TrimStart("0"c)
                        Else
                            C1FlexGrid1.Item(e.OldRange.r1, e.OldRange.c1) = C1FlexGrid1.GetDataDisplay(e.OldRange.r1, e.OldRange.c1).TrimStart("0"c)
                        End If
                        SumAccount()
                End Select

                '关闭时将光标移至原位
                MyCursor.SendToBack()
                Timer1.Enabled = False
            End If

            '因在会计科目时使用组合框操作所以，隐藏其他输入框
            If Me.C1FlexGrid1.GetDataDisplay(e.NewRange.r1, Me.C1FlexGrid1.Cols.IndexOf("会计科目")) <> "" Then
                Cmd = New OleDbCommand("SELECT 结算类科目,数量金额核算 FROM 会计科目 WHERE 科目代码=?", FrmLogin.SystemCon)
                Cmd.Parameters.AddWithValue("@科目代码", Me.C1FlexGrid1.Rows(e.NewRange.r1)("会计科目").ToString.Substring(0, Me.C1FlexGrid1.Rows(e.NewRange.r1)("会计科目").ToString.IndexOf(" ")))
                Myreader = Cmd.ExecuteReader
                While Myreader.Read
                    Lblhj.Visible = False
                    结算类科目.Visible = False
                    数量金额核算.Visible = False
                    ' Settlement fields win over quantity fields, and Lblhj shows when neither
                    ' flag is set; with no matching account row the panels keep their previous
                    ' visibility.
                    Select Case True
                        Case Myreader("结算类科目")
                            结算类科目.Visible = True
                            结算方式.Text = Me.C1FlexGrid1.Rows(e.NewRange.r1)("结算方式")
                            结算号.Text = Me.C1FlexGrid1.Rows(e.NewRange.r1)("结算号")
                            结算日期.Value = Me.C1FlexGrid1.Rows(e.NewRange.r1)("结算日期")
                        Case Myreader("数量金额核算")
                            数量金额核算.Visible = True
                            单价.Value = Me.C1FlexGrid1.Rows(e.NewRange.r1)("单价")
                            数量.Value = Me.C1FlexGrid1.Rows(e.NewRange.r1)("数量")
                        Case Else
                            Lblhj.Visible = True
                    End Select
                End While
                Myreader.Close()
            Else
                Lblhj.Visible = True
                结算类科目.Visible = False
                数量金额核算.Visible = False
            End If
        Catch ex As Exception
            If Myreader IsNot Nothing AndAlso Not Myreader.IsClosed Then Myreader.Close()
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' In an amount column an empty cell is seeded with "00" only when the opposite side is also
    ''' empty, so a row normally carries a debit or a credit; MyCursor appears only over a seeded or
    ''' already filled cell.
    ''' </summary>
    Private Sub C1FlexGrid1_EnterCell(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C1FlexGrid1.EnterCell
        Try
            Dim ClickMain As Boolean
            If Me.C1FlexGrid1.Rows(Me.C1FlexGrid1.RowSel).AllowEditing Then
                If Me.C1FlexGrid1.ColSel < 2 Then
                    科目.Enabled = True
                    SendKeys.Send("{Enter}")
                Else
                    ClickMain = False
                    If Me.C1FlexGrid1.GetDataDisplay(Me.C1FlexGrid1.RowSel, Me.C1FlexGrid1.ColSel) = "" Then
                        If Me.C1FlexGrid1.ColSel = 2 And Me.C1FlexGrid1.GetDataDisplay(Me.C1FlexGrid1.RowSel, 3) = "" Then
                            Me.C1FlexGrid1(Me.C1FlexGrid1.RowSel, Me.C1FlexGrid1.ColSel) = "00"
                            ClickMain = True
                        End If
                        If Me.C1FlexGrid1.ColSel = 3 And Me.C1FlexGrid1.GetDataDisplay(Me.C1FlexGrid1.RowSel, 2) = "" Then
                            Me.C1FlexGrid1(Me.C1FlexGrid1.RowSel, Me.C1FlexGrid1.ColSel) = "00"
                            ClickMain = True
                        End If
                    Else
                        ClickMain = True
                    End If
                    If ClickMain Then
                        Timer1.Enabled = True
                        MyCursor.BringToFront()
                        ' Rows are 45 pixels high from 278 and amount columns 118 pixels wide from
                        ' 570: row 1, column 3 with ScrollY 0 gives Top 278, Left 688.
                        MyCursor.Top = 278 + ((Me.C1FlexGrid1.RowSel + ScrollY / 45 - 1) * 45)
                        MyCursor.Left = 570 + ((Me.C1FlexGrid1.ColSel - 2) * 118)
                    End If
                End If
                HasChange = True
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
