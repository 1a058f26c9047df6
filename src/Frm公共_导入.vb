Imports System.IO
Imports NPOI.HSSF.UserModel
Imports NPOI.SS.UserModel
''' <summary>
''' 导入：打开一个 Excel(.xls) 工作簿，把所选工作表读进 Flex（第 0 行为列名，各列以列名命名），
''' 由用户在 C1FlexGrid1 中为每个"表格列名"（调用者填入）选定"工作表列名"，并选择导入的行范围
''' （全部、起始行/终止行）和是否覆盖导入。导入本身由调用者按这些选择完成。
''' </summary>
Public Class Frm公共_导入
    ''' <summary>
    ''' Btn浏览_Click loads it and 工作表_SelectedIndexChanged reads it. The sheet list only gets items
    ''' after a workbook is loaded.
    ''' </summary>
    Dim Book As HSSFWorkbook

    Private Sub Frm公共_导入_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            ' Cmb列名 edits the 工作表列名 column, and its items are refilled from the header row each
            ' time a sheet is chosen.
            C1FlexGrid1.Cols("工作表列名").Editor = Cmb列名
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Btn浏览_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn浏览.Click
        Try
            Dim OpenFile As New OpenFileDialog
            OpenFile.Filter = "Microsoft Excel(*.xls)|*.xls"
            If OpenFile.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' FileShare.ReadWrite lets the file be read while another program still has it
                ' open. The stream is closed once the workbook has been built from it.
                Using Stream As New FileStream(OpenFile.FileName, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
                    Book = New HSSFWorkbook(Stream)
                End Using
                文件名.Text = OpenFile.FileName
                工作表.Items.Clear()
                For I As Integer = 0 To Book.NumberOfSheets - 1
                    工作表.Items.Add(Book.GetSheetName(I))
                Next
                ' Setting index 0 raises SelectedIndexChanged, which loads the first sheet into
                ' Flex.
                If 工作表.Items.Count > 0 Then 工作表.SelectedIndex = 0
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    '读入所选工作表：首行为列名，其余为数据
    Private Sub 工作表_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles 工作表.SelectedIndexChanged
        Try
            Dim Sheet As ISheet = Book.GetSheetAt(工作表.SelectedIndex)
            ' The header is the sheet's first stored row, FirstRowNum, which need not be row 0.
            Dim Header As IRow = Sheet.GetRow(Sheet.FirstRowNum)
            ' Only row 0 is kept for the header, and data rows are added below it.
            Flex.Rows.Count = 1
            Flex.Cols.Count = 0
            Cmb列名.Items.Clear()
            Cmb列名.Items.Add("")
            If Header IsNot Nothing Then
                ' LastCellNum is one past the last cell index and is -1 for a row with no cells,
                ' hence the Max with 0. A header filling cells A to D gives 4 columns.
                Flex.Cols.Count = Math.Max(CInt(Header.LastCellNum), 0)
                For J As Integer = 0 To Flex.Cols.Count - 1
                    ' Columns are named by header text so the auto-match below and callers can
                    ' find them by name. An empty header cell gives an empty name and is left out
                    ' of Cmb列名.
                    Flex.Cols(J).Name = Convert.ToString(CellValue(Header.GetCell(J)))
                    Flex.Cols(J).Caption = Flex.Cols(J).Name
                    Flex.Cols(J).Width = 90
                    If Flex.Cols(J).Name <> "" Then Cmb列名.Items.Add(Flex.Cols(J).Name)
                Next
                For I As Integer = Sheet.FirstRowNum + 1 To Sheet.LastRowNum
                    Dim Row As IRow = Sheet.GetRow(I)
                    ' The grid row is added before the Nothing check, so blank sheet rows still
                    ' take a grid row and the grid stays in step with the sheet's rows.
                    Flex.Rows.Count += 1
                    If Row Is Nothing Then Continue For
                    For J As Integer = 0 To Flex.Cols.Count - 1
                        Flex(Flex.Rows.Count - 1, J) = CellValue(Row.GetCell(J))
                    Next
                Next
            End If
            '列名相同者自动对应
            For I As Integer = 1 To C1FlexGrid1.Rows.Count - 1
                ' A 表格列名 in column 0 is matched when Flex has a column of the same name. Otherwise
                ' the choice is cleared, so a new sheet never keeps a mapping to a column it
                ' lacks.
                If Flex.Cols.IndexOf(Convert.ToString(C1FlexGrid1(I, 0))) <> -1 Then
                    C1FlexGrid1(I, 1) = Convert.ToString(C1FlexGrid1(I, 0))
                Else
                    C1FlexGrid1(I, 1) = ""
                End If
            Next
            起始行.Maximum = Math.Max(Flex.Rows.Count - 1, 1)
            终止行.Maximum = 起始行.Maximum
            起始行.Value = 1
            终止行.Value = 终止行.Maximum
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    '单元格的值：数字为 Double，日期格式的数字为 Date，逻辑值为 Boolean，空单元格为 Nothing
    Private Function CellValue(ByVal Cell As ICell) As Object
        If Cell Is Nothing Then Return Nothing
        Dim Type As CellType = Cell.CellType
        ' For a formula the cached result type and value are used, so the value is what the file
        ' last stored; nothing is recalculated here.
        If Type = CellType.Formula Then Type = Cell.CachedFormulaResultType
        Select Case Type
            Case CellType.Numeric
                ' Excel stores dates as numbers, so only the cell's date format tells them apart.
                If DateUtil.IsCellDateFormatted(Cell) Then Return Cell.DateCellValue
                Return Cell.NumericCellValue
            Case CellType.Boolean
                Return Cell.BooleanCellValue
            Case CellType.String
                ' An empty string becomes Nothing, the same as a missing cell, so callers see one
                ' kind of empty.
                If Cell.StringCellValue = "" Then Return Nothing
                Return Cell.StringCellValue
            Case Else
                ' Blank and error cells, among others, give Nothing.
                Return Nothing
        End Select
    End Function

    Private Sub 全部_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles 全部.CheckedChanged
        起始行.Enabled = Not 全部.Checked
        终止行.Enabled = Not 全部.Checked
    End Sub

    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        Try
            ' A count of 1 means only the header row was loaded, so the sheet had no data rows.
            If Flex.Rows.Count <= 1 Then
                MsgBox("请选择有数据的工作表！", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            ' The range is checked only when 全部 is off, since the spinners are disabled and unused
            ' otherwise.
            If 全部.Checked = False And 起始行.Value > 终止行.Value Then
                MsgBox("起始行不能大于终止行！", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            ' Setting DialogResult closes the modal dialog and returns OK to the caller.
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
