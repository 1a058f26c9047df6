' Drives digit-by-digit amount entry in C1FlexGrid1. Columns from 2 on hold amounts whose last two
' characters are the fractional digits, and the MyCursor control marks the edit position in
' 9-pixel steps from a per-column anchor of 570 + (ColSel - 2) * 118. A mouse click places
' MyCursor, KeyPress inserts digits or jumps to the fraction, KeyDown deletes digits and reacts to
' Enter, and Timer1 blinks the cursor; digit editing runs only while Timer1 is enabled. The
' remaining handlers let Enter, the account dialog and the 会计科目 drop-down advance the selection,
' and let 摘要 copy text from other rows.
Imports C1.Win.C1FlexGrid
Partial Public Class Frm财务处理_记账凭证
	Inherits C1.Win.C1Ribbon.C1RibbonForm

	''' <summary>
	''' Each scroll steps exactly 45 pixels from the last recorded ScrollY: up if the grid is now
	''' above it, down otherwise. ScrollY is then updated so the next event steps from the new
	''' position.
	''' </summary>
	Private Sub C1FlexGrid1_BeforeScroll(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs) Handles C1FlexGrid1.BeforeScroll
		Try
			If ScrollY > Me.C1FlexGrid1.ScrollPosition.Y Then
				Me.C1FlexGrid1.ScrollPosition = New System.Drawing.Point(Me.C1FlexGrid1.ScrollPosition.X, ScrollY - 45)
			Else
				Me.C1FlexGrid1.ScrollPosition = New System.Drawing.Point(Me.C1FlexGrid1.ScrollPosition.X, ScrollY + 45)
			End If
			ScrollY = Me.C1FlexGrid1.ScrollPosition.Y
		Catch ex As Exception
			MsgBox(ex.Message)
		End Try
	End Sub

	Private Sub C1FlexGrid1_KeyDownEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.KeyEditEventArgs) Handles C1FlexGrid1.KeyDownEdit
		Try
			' While column 1 is being edited, Enter sends one more Enter when column 3 of the row
			' holds a positive amount. An empty column 3 is skipped before CDbl, and non-numeric
			' text throws into the message box.
			If Me.C1FlexGrid1.ColSel = 1 And Me.C1FlexGrid1.GetDataDisplay(Me.C1FlexGrid1.RowSel, 3) <> "" And e.KeyData = System.Windows.Forms.Keys.Return Then
				If CDbl(Me.C1FlexGrid1.GetDataDisplay(Me.C1FlexGrid1.RowSel, 3)) > 0 Then
					System.Windows.Forms.SendKeys.Send("{Enter}")
				End If
			End If
		Catch ex As Exception
			MsgBox(ex.Message)
		End Try

	End Sub

	Private Sub C1FlexGrid1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles C1FlexGrid1.KeyDown
		Dim tmpData As String
		Try
			' With anchor A = 570 + (ColSel - 2) * 118, Left = A + 18 is the last character and A
			' + 9 the one before it. Each 9 pixels left of A adds one integer digit, so k = (A -
			' Left) / 9 counts the integer digits to the right of the cursor.
			If Timer1.Enabled And Me.C1FlexGrid1.ColSel >= 2 Then
				tmpData = Me.C1FlexGrid1.Item(Me.C1FlexGrid1.RowSel, Me.C1FlexGrid1.ColSel)
				If e.KeyData = System.Windows.Forms.Keys.Delete Or e.KeyData = System.Windows.Forms.Keys.Back Then
					Select Case MyCursor.Left
						Case 570 + (Me.C1FlexGrid1.ColSel - 2) * 118 + 18
							' Cursor on the last digit: it becomes 0, e.g. "12345" -> "12340".
							tmpData = tmpData.Substring(0, Len(tmpData) - 1) + "0"
						Case 570 + (Me.C1FlexGrid1.ColSel - 2) * 118 + 9
							' Cursor on the first fractional digit: the last digit shifts into its
							' place and a 0 fills the end, e.g. "12345" -> "12350".
							tmpData = tmpData.Substring(0, Len(tmpData) - 2) + tmpData.Substring(Len(tmpData) - 1, 1) + "0"
						Case Else
							If Len(tmpData) > 2 Then
								' Removes the digit at index Len - k - 3, just left of the cursor,
								' only when the text is long enough to have one; with k = 0,
								' "12345" -> "1245".
								If Len(tmpData) > ((570 + (Me.C1FlexGrid1.ColSel - 2) * 118 - MyCursor.Left) / 9) + 2 Then
									tmpData = tmpData.Substring(0, Len(tmpData) - ((570 + (Me.C1FlexGrid1.ColSel - 2) * 118 - MyCursor.Left) / 9) - 3) + tmpData.Substring(Len(tmpData) - ((570 + (Me.C1FlexGrid1.ColSel - 2) * 118 - MyCursor.Left) / 9) - 2, ((570 + (Me.C1FlexGrid1.ColSel - 2) * 118 - MyCursor.Left) / 9) + 2)
								End If
							End If
					End Select

				End If
				' Written back for every key; for keys other than Delete and Back, tmpData is
				' unchanged.
				Me.C1FlexGrid1.Item(Me.C1FlexGrid1.RowSel, Me.C1FlexGrid1.ColSel) = tmpData
			End If

			' Enter on a positive column-2 amount adds a row when the selection is on the last
			' row, then sends another Enter. The column-3 branch below only adds the row.
			If Me.C1FlexGrid1.ColSel = 2 And Me.C1FlexGrid1.GetDataDisplay(Me.C1FlexGrid1.RowSel, 2) <> "" And e.KeyData = System.Windows.Forms.Keys.Return Then
				If CDbl(Me.C1FlexGrid1.GetDataDisplay(Me.C1FlexGrid1.RowSel, 2)) > 0 Then
					If Me.C1FlexGrid1.RowSel = Me.C1FlexGrid1.Rows.Count - 1 Then
						Me.C1FlexGrid1.Rows.Count += 1
					End If
					System.Windows.Forms.SendKeys.Send("{Enter}")
				End If
			End If
			If Me.C1FlexGrid1.ColSel = 3 And Me.C1FlexGrid1.GetDataDisplay(Me.C1FlexGrid1.RowSel, 3) <> "" And e.KeyData = System.Windows.Forms.Keys.Return Then
				If CDbl(Me.C1FlexGrid1.GetDataDisplay(Me.C1FlexGrid1.RowSel, 3)) > 0 Then
					If Me.C1FlexGrid1.RowSel = Me.C1FlexGrid1.Rows.Count - 1 Then
						Me.C1FlexGrid1.Rows.Count += 1
					End If
				End If
			End If

			' Arrows are recorded in MyKeyData only for a non-empty amount cell; this handler does
			' not move MyCursor for them.
			If Me.C1FlexGrid1.ColSel >= 2 And Me.C1FlexGrid1.GetDataDisplay(Me.C1FlexGrid1.RowSel, Me.C1FlexGrid1.ColSel) <> "" And e.KeyData = System.Windows.Forms.Keys.Left Then
				MyKeyData = "Left"
			End If
			If Me.C1FlexGrid1.ColSel >= 2 And Me.C1FlexGrid1.GetDataDisplay(Me.C1FlexGrid1.RowSel, Me.C1FlexGrid1.ColSel) <> "" And e.KeyData = System.Windows.Forms.Keys.Right Then
				MyKeyData = "Right"
			End If

		Catch ex As Exception
			MsgBox(ex.Message)
		End Try
	End Sub


	Private Sub C1FlexGrid1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles C1FlexGrid1.KeyPress
		Dim tmpData As String
		Try
			If Me.Timer1.Enabled And Me.C1FlexGrid1.ColSel >= 2 Then
				tmpData = Me.C1FlexGrid1.GetDataDisplay(Me.C1FlexGrid1.RowSel, Me.C1FlexGrid1.ColSel)
				' Both the ASCII and the full-width point jump the cursor to the first fractional
				' digit.
				If e.KeyChar = "." Or e.KeyChar = "。" Then

					Me.MyCursor.Left = 570 + (Me.C1FlexGrid1.ColSel - 2) * 118 + 9
				ElseIf e.KeyChar >= "0" And e.KeyChar <= "9" Then

					Select Case MyCursor.Left
						Case 570 + (Me.C1FlexGrid1.ColSel - 2) * 118 + 18
							tmpData = tmpData.Substring(0, Len(tmpData) - 1) + e.KeyChar
						Case 570 + (Me.C1FlexGrid1.ColSel - 2) * 118 + 9
							' After the first fractional digit is typed, the cursor advances to
							' the last one, so two digits typed after "." fill both fractional
							' places.
							tmpData = tmpData.Substring(0, Len(tmpData) - 2) + e.KeyChar + tmpData.Substring(Len(tmpData) - 1, 1)
							Me.MyCursor.Left = 570 + (Me.C1FlexGrid1.ColSel - 2) * 118 + 18
						Case Else
							' Inserts before the k integer digits and the two fractional ones,
							' only while the text is under 12 characters; "12345" with k = 0 and
							' key 7 gives "123745".
							If Len(tmpData) < 12 Then
								tmpData = tmpData.Substring(0, Len(tmpData) - ((570 + (Me.C1FlexGrid1.ColSel - 2) * 118 - MyCursor.Left) / 9) - 2) + e.KeyChar + tmpData.Substring(Len(tmpData) - ((570 + (Me.C1FlexGrid1.ColSel - 2) * 118 - MyCursor.Left) / 9) - 2, ((570 + (Me.C1FlexGrid1.ColSel - 2) * 118 - MyCursor.Left) / 9) + 2)
							End If
					End Select
					Me.C1FlexGrid1.Item(Me.C1FlexGrid1.RowSel, Me.C1FlexGrid1.ColSel) = tmpData

				End If
				' "-" toggles the cell's own fore color between red and black through StyleNew,
				' leaving the text unchanged.
				If e.KeyChar = "-" Then
					If Me.C1FlexGrid1.GetCellStyleDisplay(Me.C1FlexGrid1.RowSel, Me.C1FlexGrid1.ColSel).ForeColor = System.Drawing.Color.Red Then
						Me.C1FlexGrid1.GetCellRange(Me.C1FlexGrid1.RowSel, Me.C1FlexGrid1.ColSel).StyleNew.ForeColor = System.Drawing.Color.Black
					Else
						Me.C1FlexGrid1.GetCellRange(Me.C1FlexGrid1.RowSel, Me.C1FlexGrid1.ColSel).StyleNew.ForeColor = System.Drawing.Color.Red
					End If
				End If
			End If

			' SumAccount runs after every key press, whether or not a cell changed.
			SumAccount()
		Catch ex As Exception
			MsgBox(ex.Message)
		End Try
	End Sub

	Private Sub C1FlexGrid1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles C1FlexGrid1.MouseClick
		Try
			If Me.C1FlexGrid1.ColSel >= 2 And Me.C1FlexGrid1.Rows(Me.C1FlexGrid1.RowSel).AllowEditing Then
				' Int floors, so for ColSel 2 a click at e.X = 560 gives Int(13 / 9) = 1 and Left
				' = 570 + 9 = 579, the first fractional digit.
				MyCursor.Left = 570 + (Me.C1FlexGrid1.ColSel - 2) * 118 + (2 - Int((573 + (Me.C1FlexGrid1.ColSel - 2) * 118 - e.X) / 9)) * 9
				' Clamps the cursor at the leftmost digit: "12345" in column 2 allows no Left
				' below 570 - 3 * 9 = 543.
				If MyCursor.Left < 570 + (Me.C1FlexGrid1.ColSel - 2) * 118 - (Len(Me.C1FlexGrid1.Item(Me.C1FlexGrid1.RowSel, Me.C1FlexGrid1.ColSel)) - 2) * 9 Then
					MyCursor.Left = 570 + (Me.C1FlexGrid1.ColSel - 2) * 118 - (Len(Me.C1FlexGrid1.Item(Me.C1FlexGrid1.RowSel, Me.C1FlexGrid1.ColSel)) - 2) * 9
				Else
					MyCursor.Left = 570 + (Me.C1FlexGrid1.ColSel - 2) * 118 + (2 - Int((573 + (Me.C1FlexGrid1.ColSel - 2) * 118 - e.X) / 9)) * 9
				End If

			End If
		Catch ex As Exception
			MsgBox(ex.Message)
		End Try
	End Sub

	Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
		Try
			If Me.MyCursor.Visible Then
				Me.MyCursor.Visible = False
			Else
				Me.MyCursor.Visible = True
			End If
			' RowSel / 2 equals RowSel \ 2 only for even rows, so the cursor is white on even rows
			' and light blue on odd ones.
			If Me.C1FlexGrid1.RowSel / 2 = Me.C1FlexGrid1.RowSel \ 2 Then
				Me.MyCursor.BackColor = System.Drawing.Color.White
			Else
				Me.MyCursor.BackColor = System.Drawing.Color.FromArgb(234, 241, 250)
			End If
		Catch ex As Exception
			MsgBox(ex.Message)
		End Try
	End Sub

	Private Sub 会计科目_DropDownClosed(ByVal sender As Object, ByVal e As C1.Win.C1Input.DropDownClosedEventArgs) Handles 会计科目.DropDownClosed
		Try
			' A real selection with text sends Enter to move on; closing without a selection
			' leaves focus where it is.
			If e.Selected And Me.会计科目.Text <> "" Then
				System.Windows.Forms.SendKeys.Send("{Enter}")
			End If
		Catch ex As Exception
			MsgBox(ex.Message)
		End Try
	End Sub

	Private Sub 会计科目_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles 会计科目.GotFocus
		Try
			' The handler is detached while the text is cut before its first space, so the cut
			' does not reopen the drop-down. Removing before adding keeps repeated focus from
			' subscribing twice. A space at index 0 is left in place.
			RemoveHandler 会计科目.TextChanged, AddressOf 会计科目_TextChanged
			If Me.会计科目.Text.IndexOf(" ") > 0 Then
				Me.会计科目.Text = Me.会计科目.Text.Substring(0, Me.会计科目.Text.IndexOf(" "))
			End If
			AddHandler 会计科目.TextChanged, AddressOf 会计科目_TextChanged
		Catch ex As Exception
			MsgBox(ex.Message)
		End Try
	End Sub

	''' <summary>
	''' Has no Handles clause and runs only through AddHandler, as in 会计科目_GotFocus.
	''' </summary>
	Private Sub 会计科目_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
		Try
			If Me.会计科目.Focused Then                '先得到焦点才显示其搜索结果
				If Me.会计科目.Text <> "" Then  '如果文本框内容为空的话，就不显示
					Me.会计科目.DropDownForm.Text = Me.会计科目.Text '显示搜索出的内容
					Me.会计科目.OpenDropDown() '显示下拉列表
				Else
					Me.会计科目.CloseDropDown()
				End If
			End If
		Catch ex As Exception
			MsgBox(ex.Message)
		End Try
	End Sub

	Private Sub 摘要_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles 摘要.TextChanged
		Try
			Select Case True
				' ".." or "。。" copies the same column from the row above, and "//" copies it from
				' row 0; both need RowSel > 0. The assignment raises this handler again, which
				' matches only if the copied text is itself a marker.
				Case (摘要.Text = ".." Or 摘要.Text = "。。") And Me.C1FlexGrid1.RowSel > 0
					摘要.Text = Me.C1FlexGrid1.GetDataDisplay(Me.C1FlexGrid1.RowSel - 1, Me.C1FlexGrid1.ColSel)
				Case 摘要.Text = "//" And Me.C1FlexGrid1.RowSel > 0
					摘要.Text = Me.C1FlexGrid1.GetDataDisplay(0, Me.C1FlexGrid1.ColSel)
			End Select
		Catch ex As Exception
			MsgBox(ex.Message)
		End Try
	End Sub

	Private Sub 科目_Click(ByVal sender As Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 科目.Click
		Try
			If Me.C1FlexGrid1.ColSel = 1 Then
				Me.C1FlexGrid1.EndInit()
				Using frm As Frm财务处理_会计科目 = New Frm财务处理_会计科目()
					If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
						' Keeps the node text before its first space. A node without a space makes
						' Substring throw, so the message box shows and the cell keeps its value.
						Me.C1FlexGrid1.Item(Me.C1FlexGrid1.RowSel, Me.C1FlexGrid1.ColSel) = frm.TreeView1.SelectedNode.Text.Substring(0, frm.TreeView1.SelectedNode.Text.IndexOf(" "))
						System.Windows.Forms.SendKeys.Send("{Enter}")
						System.Windows.Forms.SendKeys.Send("{Enter}")
					End If
				End Using
			End If
		Catch ex As Exception
			MsgBox(ex.Message)
		End Try
	End Sub
End Class
