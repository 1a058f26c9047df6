' Checks, clears and loads the voucher entry grid of this form, where amounts are shown as
' unsigned cent strings and a red colour marks a negative value. CheckRow validates the grid
' before saving, and ClearData resets the form to an empty five-row voucher. AddBatchData fills
' the grid from the 记账凭证 table for the voucher selected in Frm财务处理_账簿, using the shared Cmd and
' Myreader. The cancel command either reloads that voucher or clears the form, depending on
' CellDoubleClick.
Imports System.Data.OleDb
Partial Public Class Frm财务处理_记账凭证
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    ''' <summary>
    ''' Returns the number of complete rows before the first fully blank row, or -1 when validation
    ''' fails or an exception occurs.
    ''' </summary>
    Private Function CheckRow() As Short
        Try
            Dim Sum1 As Double
            Dim Sum2 As Double
            ' Red totals are negated so that debit and credit are compared with their signs; an
            ' empty total counts as 0.
            If Not JFsum.Text = "" Then
                If JFsum.ForeColor = Color.Red Then
                    Sum1 = JFsum.Text * -1
                Else
                    Sum1 = JFsum.Text
                End If
            End If
            If Not DFsum.Text = "" Then
                If DFsum.ForeColor = Color.Red Then
                    Sum2 = DFsum.Text * -1
                Else
                    Sum2 = DFsum.Text
                End If
            End If
            If Not Sum1 = Sum2 Then
                MsgBox("借方金额与贷方金额不等！", MsgBoxStyle.Exclamation)
                Return -1
            End If
            For i As Short = 0 To C1FlexGrid1.Rows.Count - 1

                ' The first row whose summary, account and both amount cells are empty ends the
                ' scan, so any rows after it are never checked or counted.
                If CStr(C1FlexGrid1.Rows(i).Item(0)) = "" And CStr(C1FlexGrid1.Rows(i).Item(1)) = "" And CStr(C1FlexGrid1.Rows(i).Item(2)) = "" And CStr(C1FlexGrid1.Rows(i).Item(3)) = "" Then
                    Exit For
                Else
                    ' A row counts as complete when it has a summary, an account and at least one
                    ' amount.
                    If Not CStr(C1FlexGrid1.Rows(i).Item(0)) = "" And Not CStr(C1FlexGrid1.Rows(i).Item(1)) = "" And (Not CStr(C1FlexGrid1.Rows(i).Item(2)) = "" Or Not CStr(C1FlexGrid1.Rows(i).Item(3)) = "") Then
                        CheckRow = CheckRow + 1
                    Else
                        ' A row missing only its summary shows no message, but it still makes the
                        ' result -1.
                        Dim O As String = ""
                        If O = CStr(C1FlexGrid1.Rows(i).Item(1)) Then
                            MsgBox("第""" & i + 1 & """行科目为空！请检查", MsgBoxStyle.Information)
                        ElseIf O = CStr(C1FlexGrid1.Rows(i).Item(2)) & CStr(C1FlexGrid1.Rows(i).Item(3)) Then
                            MsgBox("第""" & i + 1 & """行借贷方金额为空！请检查", MsgBoxStyle.Information)
                        End If
                        CheckRow = -1
                        Exit For
                    End If

                End If
                ' Grid amounts are held in cents, so quantity × price is scaled by 100 before
                ' comparing. For example, 3 × 4.5 gives 1350, as the text "1350".
                If C1FlexGrid1.Rows(i)("数量") > 0 Or C1FlexGrid1.Rows(i)("单价") > 0 Then
                    ' The product is accepted if it matches either the debit or the credit cell.
                    ' Answering Yes keeps the row counted and continues the scan.
                    If Not (Val(C1FlexGrid1.Rows(i)("借方金额")) = Math.Round(C1FlexGrid1.Rows(i)("数量") * C1FlexGrid1.Rows(i)("单价") * 100) Or Val(C1FlexGrid1.Rows(i)("贷方金额")) = Math.Round(C1FlexGrid1.Rows(i)("数量") * C1FlexGrid1.Rows(i)("单价") * 100)) Then
                        If MsgBox("第""" & i + 1 & """行金额≠数量×单价，是否继续保存？", MsgBoxStyle.Information + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                            CheckRow = -1
                            Exit For
                        End If
                    End If
                End If
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
            Return -1
        End Try
    End Function
#Region " 清除数据 "

    ''' <summary>
    ''' Also sets HasChange to False, so a cleared form is not treated as edited.
    ''' </summary>
    Private Sub ClearData()
        Try
            MyCursor.SendToBack()
            Timer1.Enabled = False
            Lblhj.Visible = True
            结算类科目.Visible = False
            数量金额核算.Visible = False
            JFsum.Text = ""
            DFsum.Text = ""
            ' The grid always starts with five rows. Clearing content and styles removes cell
            ' styles such as red text.
            C1FlexGrid1.Rows.Count = 5
            C1FlexGrid1.Clear(C1.Win.C1FlexGrid.ClearFlags.Content Or C1.Win.C1FlexGrid.ClearFlags.Style)
            附单据.Value = 0
            Lblgz.Text = ""
            Lblsh.Text = ""
            HasChange = False
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
#End Region
    Private Sub 取消_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 取消.Click
        Try
            ' When the form was opened from the ledger grid, cancelling reloads the stored voucher
            ' and discards edits; otherwise it blanks the form.
            If CellDoubleClick Then
                AddBatchData()
                DlgResult = False
            Else
                ClearData()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Clears the form first, then loads every line of one voucher and recomputes the totals.
    ''' </summary>
    Private Sub AddBatchData()
        Try
            ClearData()
            Dim Fi As Boolean = True
            ' Because Fi is True, the first Case whose condition is true is the branch that runs,
            ' so the journal-title check takes priority over 凭证查看.
            Select Case Fi
                Case Frm财务处理_账簿.Text = "会计分录序时簿"
                    第一张凭证.Enabled = False
                    上一张凭证.Enabled = False
                    下一张凭证.Enabled = False
                    最后一张凭证.Enabled = False
                    Dim i As Short
                    ' Previous and first are enabled only if a row above the current one, and
                    ' below row 1, has a 日期 value. Next and last are enabled if any row below has
                    ' one.
                    For i = Frm财务处理_账簿.C1FlexGrid1.Row To 1 Step -1
                        If Not IsDBNull(Frm财务处理_账簿.C1FlexGrid1.Rows(i).Item("日期")) And i > 1 Then
                            第一张凭证.Enabled = True
                            上一张凭证.Enabled = True
                            Exit For
                        End If
                    Next
                    For i = Frm财务处理_账簿.C1FlexGrid1.Row + 1 To Frm财务处理_账簿.C1FlexGrid1.Rows.Count - 1
                        If Not IsDBNull(Frm财务处理_账簿.C1FlexGrid1.Rows(i).Item("日期")) Then
                            下一张凭证.Enabled = True
                            最后一张凭证.Enabled = True
                            Exit For
                        End If
                    Next
                    ' The table row index is the grid row minus 1, matching one fixed header row
                    ' in the ledger grid.
                    Dim R As DataRow = Frm财务处理_账簿.MyTable.Rows(Frm财务处理_账簿.C1FlexGrid1.Row - 1)
                    Cmd.Parameters.Clear()
                    Cmd.CommandText = "SELECT * FROM 记账凭证 WHERE 顺序号=? ORDER BY ID"
                    Cmd.Parameters.AddWithValue("?", R("顺序号"))
                Case Frm财务处理_账簿.凭证查看.Visible
                    Dim Str As String = Frm财务处理_账簿.MyTable.Rows(Frm财务处理_账簿.C1FlexGrid1.Row - Frm财务处理_账簿.C1FlexGrid1.Rows.Fixed)("凭证字号").ToString
                    Cmd.Parameters.Clear()
                    Cmd.CommandText = "SELECT * FROM 记账凭证 WHERE 日期=? AND 凭证字=? AND 凭证号=? ORDER BY ID"
                    Cmd.Parameters.Add("?", OleDbType.Date).Value = Frm财务处理_账簿.MyTable.Rows(Frm财务处理_账簿.C1FlexGrid1.Row - Frm财务处理_账簿.C1FlexGrid1.Rows.Fixed)("日期")
                    ' The voucher word is taken from the characters before the "-" minus the one
                    ' just before it. The number starts three characters after the "-". For
                    ' example, with "-" at index 2 in a 7-character string, the word is character
                    ' 0 and the number is characters 5 to 6.
                    Cmd.Parameters.AddWithValue("?", Str.Substring(0, Str.IndexOf("-") - 1))
                    Cmd.Parameters.AddWithValue("?", CInt(Str.Substring(Str.IndexOf("-") + 3, Len(Str) - Str.IndexOf("-") - 3)))
            End Select
            Myreader = Cmd.ExecuteReader
            Dim y As Short = 0
            While Myreader.Read
                ' The grid keeps at least five rows and grows by one for each record after the
                ' fifth.
                If y >= 5 Then
                    C1FlexGrid1.Rows.Count += 1
                Else
                    C1FlexGrid1.Rows.Count = 5
                End If
                If y = 0 Then
                    ' The voucher header and button states are taken from the first record only.
                    NoID = Myreader("顺序号")
                    附单据.Value = Myreader("附件数")
                    日期.Value = Myreader("日期")
                    凭证号.Text = Myreader("凭证号")
                    凭证字.Text = Myreader("凭证字")
                    Lblzh.Visible = Myreader("作废标志")
                    Lblsh.Text = Myreader("审核人")
                    Lblgz.Text = Myreader("过账人")
                    Lblzd.Text = Myreader("制单人")
                    Select Case True
                        ' Saving and auditing are both disabled when the voucher is posted or
                        ' voided, or when it is already audited and Sh is False. With Sh True only
                        ' auditing is allowed; otherwise only saving is allowed.
                        Case Not Lblgz.Text = "" Or Lblzh.Visible Or Not Sh And Not Lblsh.Text = ""
                            保存.Enabled = False
                            审核.Enabled = False
                        Case Sh
                            保存.Enabled = False
                            审核.Enabled = True
                        Case Not Sh
                            保存.Enabled = True
                            审核.Enabled = False
                    End Select
                End If
                C1FlexGrid1.Rows(y).Item("摘要") = Myreader("摘要")
                C1FlexGrid1.Rows(y).Item("会计科目") = ChangeKm(Myreader("科目代码"))

                ' The colour is set on every loaded cell. Red marks a negative amount, and the
                ' value itself is stored without its sign.
                If CDbl(Myreader("借方金额")) < 0 Then
                    C1FlexGrid1.GetCellRange(y, 2).StyleNew.ForeColor = Color.Red
                Else
                    C1FlexGrid1.GetCellRange(y, 2).StyleNew.ForeColor = Color.Black
                End If
                If CDbl(Myreader("贷方金额")) < 0 Then
                    C1FlexGrid1.GetCellRange(y, 3).StyleNew.ForeColor = Color.Red
                Else
                    C1FlexGrid1.GetCellRange(y, 3).StyleNew.ForeColor = Color.Black
                End If
                ' Zero amounts leave the cell empty. Values below 1 get a leading "0", so 0.05
                ' becomes "05" and 0.5 becomes "050"; 12.34 becomes "1234".
                If Math.Abs(Myreader("借方金额")) > 0 Then
                    If Math.Abs(Myreader("借方金额")) < 1 Then
                        C1FlexGrid1.Rows(y)("借方金额") = "0" & Math.Abs(CInt(Myreader("借方金额") * 100)).ToString()
                    Else
                        C1FlexGrid1.Rows(y)("借方金额") = Math.Abs(CInt(Myreader("借方金额") * 100)).ToString()
                    End If
                End If
                If Math.Abs(Myreader("贷方金额")) > 0 Then
                    If Math.Abs(Myreader("贷方金额")) < 1 Then
                        C1FlexGrid1.Rows(y)("贷方金额") = "0" & Math.Abs(CInt(Myreader("贷方金额") * 100)).ToString()
                    Else
                        C1FlexGrid1.Rows(y)("贷方金额") = Math.Abs(CInt(Myreader("贷方金额") * 100)).ToString()
                    End If
                End If
                C1FlexGrid1.Rows(y).Item("结算方式") = Myreader("结算方式")
                C1FlexGrid1.Rows(y).Item("结算号") = Myreader("结算号")
                C1FlexGrid1.Rows(y).Item("结算日期") = Myreader("结算日期")
                C1FlexGrid1.Rows(y).Item("数量") = Myreader("数量")
                C1FlexGrid1.Rows(y).Item("单价") = Myreader("单价")
                y += 1
            End While
            Myreader.Close()
            Cmd.Parameters.Clear()
            ' HasChange is reset after filling the grid, so the loading itself does not count as
            ' an edit.
            SumAccount()
            HasChange = False
        Catch ex As Exception
            ' Closes the shared reader if a failure left it open, so Cmd can be used again.
            If Myreader IsNot Nothing AndAlso Not Myreader.IsClosed Then Myreader.Close()
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
