' Shows one personnel record from Frm工资管理_人事档案 as label/value pairs in C1FlexGrid1, lets the user
' edit it, and writes it back to the 人事档案 and 工资表 tables over FrmLogin.SystemCon. Load lays out
' the labels from the shared MyTable columns, and AddData fills the values from the Dv1 row that
' matches the parent grid's current row. Timer1 runs once after Load to build the cell editors and
' the Boolean style that the click handlers later hand out. The form text picks the mode: "职员信息"
' loads and updates an existing row, and "新增职员信息" inserts a new one. The navigation buttons move
' the parent grid's row and reload.
Imports C1.Win.C1Input
Public Class Frm工资管理_职员信息
    ''' <summary>
    ''' Shared by every handler; each query builds a new command and stores it here.
    ''' </summary>
    Dim Cmd As OleDb.OleDbCommand
    Dim Myreader As OleDb.OleDbDataReader
    ''' <summary>
    ''' MyDate, 部门 and MyCmb stay Nothing until Timer1_Tick creates them, so a value cell clicked
    ''' before the first tick gets no editor.
    ''' </summary>
    Dim MyDate As C1DateEdit
    Dim 部门 As C1DropDownControl
    Dim MyCmb As ComboBox
    ''' <summary>
    ''' Copies the current parent record into the grid; it runs only in "职员信息" mode, so in
    ''' new-record mode the grid keeps what the user typed.
    ''' </summary>
    Private Sub AddData()
        Try
            ' The parent grid's row 1 maps to Dv1(0), hence the Row - 1 index used throughout this
            ' form.
            If Me.Text = "职员信息" Then
                ' Buttons are only enabled here; disabling at the ends is left to 移动_Click.
                If Frm工资管理_人事档案.C1FlexGrid1.Row > 1 Then
                    第一.Enabled = True
                    上一.Enabled = True
                End If
                If Frm工资管理_人事档案.C1FlexGrid1.Row < Frm工资管理_人事档案.C1FlexGrid1.Rows.Count - 1 Then
                    下一.Enabled = True
                    最后.Enabled = True
                End If
                ' Labels sit in columns 0, 2 and 4, and each value goes in the column to its
                ' right; the label text minus its full-width colon is the Dv1 column name.
                For i As Int16 = 0 To 5 Step 2
                    For j As Int16 = 0 To Me.C1FlexGrid1.Rows.Count - 1
                        If Not IsNothing(Me.C1FlexGrid1.Rows(j)(i)) Then
                            Me.C1FlexGrid1.Rows(j)(i + 1) = Frm工资管理_人事档案.Dv1(Frm工资管理_人事档案.C1FlexGrid1.Row - 1).Item(Me.C1FlexGrid1.Rows(j)(i).ToString.TrimEnd(New Char() {"："}))
                        End If
                    Next
                Next
                ' The stored bytes are decoded and shown as a thumbnail 170 pixels high with the
                ' width kept in proportion, e.g. a 340×510 image gives CInt(170*340/510) = 113
                ' pixels wide.
                If Not IsDBNull(Frm工资管理_人事档案.Dv1(Frm工资管理_人事档案.C1FlexGrid1.Row - 1).Item("相片")) Then
                    Dim strAge As Byte() = CType(Frm工资管理_人事档案.Dv1(Frm工资管理_人事档案.C1FlexGrid1.Row - 1).Item("相片"), Byte())
                    Dim retImage As Image = Image.FromStream(New System.IO.MemoryStream(strAge))
                    ' Bind the image to the cell.
                    Me.C1FlexGrid1.SetCellImage(0, 4, retImage.GetThumbnailImage(CInt(170 * retImage.Width / retImage.Height), 170, Nothing, System.IntPtr.Zero))
                Else
                    ' Clearing the image matters when moving from a record with a photo to one
                    ' without.
                    Me.C1FlexGrid1.SetCellImage(0, 4, Nothing)
                End If
                Me.不参与工资核算.Checked = CBool(Frm工资管理_人事档案.Dv1(Frm工资管理_人事档案.C1FlexGrid1.Row - 1).Item("不参与工资核算"))
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the label layout from scratch; 保存 also calls it after an insert.
    ''' </summary>
    Private Sub Frm职员信息_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            Me.C1FlexGrid1.Rows.Count = 0
            '---填充职员信息表头
            Dim N As Integer = 0
            For i As Int16 = 0 To Frm工资管理_人事档案.MyTable.Columns.Count - 1
                ' ID, 相片 and 不参与工资核算 get no label cell: the photo and the checkbox have their own
                ' controls, and ID is not edited.
                If Frm工资管理_人事档案.MyTable.Columns(i).ColumnName <> "ID" And Frm工资管理_人事档案.MyTable.Columns(i).ColumnName <> "相片" And Frm工资管理_人事档案.MyTable.Columns(i).ColumnName <> "不参与工资核算" Then
                    ' N is the label column within the current row. Rows with index 0 to 7 hold
                    ' two pairs (columns 0 to 3) because the photo fills columns 4 and 5 there;
                    ' from row index 8 on, each row holds three pairs. Trace: at Rows.Count = 8
                    ' with N = 4 the second case adds row 8; after that, with N = 6 and Rows.Count
                    ' = 9, the third case applies.
                    Select Case True
                        Case Me.C1FlexGrid1.Rows.Count = 0 '添加行
                            Me.C1FlexGrid1.Rows.Count += 1
                            N = 0
                        Case N > 3 And Me.C1FlexGrid1.Rows.Count <= 8 '添加4行
                            Me.C1FlexGrid1.Rows.Count += 1
                            N = 0
                        Case N > 5 And Me.C1FlexGrid1.Rows.Count > 8 '添加6行
                            Me.C1FlexGrid1.Rows.Count += 1
                            N = 0
                    End Select
                    Me.C1FlexGrid1.Item(Me.C1FlexGrid1.Rows.Count - 1, N) = Frm工资管理_人事档案.MyTable.Columns(i).ColumnName & "："
                    N += 2
                End If
            Next
            ' Merges rows 0 to 7 of columns 4 and 5 into the single photo cell at (0,4).
            Me.C1FlexGrid1.MergedRanges.Add(Me.C1FlexGrid1.GetCellRange(0, 4, 7, 5))
            AddData()
            ' Editor and style setup is left to the first Timer1 tick instead of running here.
            Timer1.Enabled = True
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Picks the editor for the clicked value cell from its label. The cases are checked in order,
    ''' so the 部门 label gets its dropdown before any column type is looked up.
    ''' </summary>
    Private Sub C1FlexGrid1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles C1FlexGrid1.Click
        Try
            ' Odd columns hold values: for ColSel = 3, 3/2 = 1.5 differs from 3\2 = 1. Even
            ' (label) columns fall to the Else branch and become read-only.
            If Me.C1FlexGrid1.ColSel / 2 <> Me.C1FlexGrid1.ColSel \ 2 Then
                Select Case True
                    Case True = IsNothing(Me.C1FlexGrid1.Item(Me.C1FlexGrid1.RowSel, Me.C1FlexGrid1.ColSel - 1))
                        Me.C1FlexGrid1.Cols(Me.C1FlexGrid1.ColSel).Editor = Nothing
                    Case True = (Me.C1FlexGrid1.Item(Me.C1FlexGrid1.RowSel, Me.C1FlexGrid1.ColSel - 1).ToString.TrimEnd(New Char() {"："}) = "部门")
                        Me.C1FlexGrid1.Cols(Me.C1FlexGrid1.ColSel).Editor = 部门
                    ' Looks the label up as a MyTable column name, so a label that is not a column
                    ' raises an error, which the Catch reports.
                    Case True = (Frm工资管理_人事档案.MyTable.Columns(Me.C1FlexGrid1.Item(Me.C1FlexGrid1.RowSel, Me.C1FlexGrid1.ColSel - 1).ToString.TrimEnd(New Char() {"："})).DataType.ToString = "System.DateTime")
                        Me.C1FlexGrid1.Cols(Me.C1FlexGrid1.ColSel).Editor = MyDate
                    Case True = (Frm工资管理_人事档案.MyTable.Columns(Me.C1FlexGrid1.Item(Me.C1FlexGrid1.RowSel, Me.C1FlexGrid1.ColSel - 1).ToString.TrimEnd(New Char() {"："})).DataType.ToString = "System.Boolean")
                        Me.C1FlexGrid1.Cols(Me.C1FlexGrid1.ColSel).Editor = Nothing
                    Case Else
                        ' ExecuteScalar gives Nothing when 人事基础资料 has no row for this label, so a
                        ' non-Nothing result means a pick-list exists.
                        Cmd = New OleDb.OleDbCommand("SELECT 项目值 FROM 人事基础资料 WHERE 选项卡=? ORDER BY 排序 ASC", FrmLogin.SystemCon)
                        Cmd.Parameters.AddWithValue("选项卡", Me.C1FlexGrid1.Item(Me.C1FlexGrid1.RowSel, Me.C1FlexGrid1.ColSel - 1).ToString.TrimEnd(New Char() {"："}))
                        If Not IsNothing(Cmd.ExecuteScalar) Then
                            Me.C1FlexGrid1.Cols(Me.C1FlexGrid1.ColSel).Editor = MyCmb
                            '----资料表
                            资料表.Enabled = True
                        Else
                            Me.C1FlexGrid1.Cols(Me.C1FlexGrid1.ColSel).Editor = Nothing
                            ' With no pick-list the cell keeps the grid's default text editing,
                            ' and an Enter keystroke is sent to the focused control.
                            SendKeys.Send("{Enter}")
                        End If
                End Select
            Else
                Me.C1FlexGrid1.Cols(Me.C1FlexGrid1.ColSel).AllowEditing = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' One-shot setup: the timer disables itself at the end, and Load re-enables it.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Try
            '---显示是否
            Dim sty As C1.Win.C1FlexGrid.CellStyle
            sty = Me.C1FlexGrid1.Styles.Add("CheckStyle")
            sty.DataType = GetType(Boolean)
            sty.ImageAlign = C1.Win.C1FlexGrid.ImageAlignEnum.CenterCenter

            For i As Int16 = 0 To 5 Step 2
                For j As Int16 = 0 To Me.C1FlexGrid1.Rows.Count - 1
                    If Not IsNothing(Me.C1FlexGrid1.Rows(j)(i)) Then
                        If Frm工资管理_人事档案.MyTable.Columns(Me.C1FlexGrid1.Rows(j)(i).ToString.TrimEnd(New Char() {"："})).DataType.ToString = "System.Boolean" Then
                            Me.C1FlexGrid1.SetCellStyle(j, i + 1, sty)
                        End If
                    End If
                Next
            Next
            MyDate = New C1DateEdit
            MyDate.Calendar.ClearText = "清除"
            MyDate.DisplayFormat.FormatType = FormatTypeEnum.CustomFormat
            MyDate.EditFormat.FormatType = FormatTypeEnum.CustomFormat
            MyDate.FormatType = FormatTypeEnum.CustomFormat
            MyDate.Calendar.VisualStyle = VisualStyle.Office2007Blue
            MyDate.VisibleButtons = DropDownControlButtonFlags.DropDown
            MyDate.Calendar.ShowTodayButton = False

            部门 = New C1DropDownControl
            部门.VisibleButtons = DropDownControlButtonFlags.DropDown
            部门.VisualStyle = VisualStyle.System
            部门.DropDownFormClassName = Application.ProductName & ".BmDownForm"

            MyCmb = New ComboBox
            ' The list is filled on each drop-down, not here, because its contents depend on which
            ' label is selected at that moment.
            AddHandler MyCmb.DropDown, AddressOf MyCmb_DropDown
            Timer1.Enabled = False
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Refills MyCmb with the pick-list for the selected cell's label, in 排序 order.
    ''' </summary>
    Private Sub MyCmb_DropDown(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            ' Cleared first so items from an earlier label or an earlier drop-down do not pile up.
            MyCmb.Items.Clear()
            Cmd = New OleDb.OleDbCommand("SELECT 项目值 FROM 人事基础资料 WHERE 选项卡=? ORDER BY 排序 ASC", FrmLogin.SystemCon)
            Cmd.Parameters.AddWithValue("选项卡", Me.C1FlexGrid1.Item(Me.C1FlexGrid1.RowSel, Me.C1FlexGrid1.ColSel - 1).ToString.TrimEnd(New Char() {"："}))
            Myreader = Cmd.ExecuteReader
            While Myreader.Read
                MyCmb.Items.Add(Myreader.Item("项目值"))
            End While
            Myreader.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Runs for every cell the user leaves, so an editor set in C1FlexGrid1_Click lasts only while
    ''' its cell is current.
    ''' </summary>
    Private Sub C1FlexGrid1_LeaveCell(ByVal sender As Object, ByVal e As System.EventArgs) Handles C1FlexGrid1.LeaveCell
        '------将Cell的Editor设置为Nothing，不让其一直可编辑
        Me.C1FlexGrid1.Cols(Me.C1FlexGrid1.ColSel).Editor = Nothing
    End Sub

    Private Sub 保存_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 保存.Click
        Try
            Me.C1FlexGrid1.Focus()
            ' New record: builds one INSERT that covers every labelled cell.
            If Me.Text = "新增职员信息" Then '新增职员信息
                '---保存人事档案,格式为：到家时间='',离职时间='',~
                Dim 字段名 As String = "", 字段值 As String = ""
                Cmd = New OleDb.OleDbCommand("", FrmLogin.SystemCon)
                For j As Int16 = 0 To 2
                    For i As Int16 = 0 To Me.C1FlexGrid1.Rows.Count - 1
                        ' Names and "?" placeholders are appended in the same loop that adds the
                        ' parameters. OleDb binds "?" by position, so the three stay aligned; two
                        ' labels give "INSERT INTO 人事档案(A,B) VALUES (?,?)".
                        If Me.C1FlexGrid1.GetDataDisplay(i, j * 2) <> "" Then
                            字段名 &= Me.C1FlexGrid1.GetDataDisplay(i, j * 2).TrimEnd(New Char() {"："}) & ","
                            字段值 &= "?,"
                            Cmd.Parameters.AddWithValue("?", 单元格参数值(Me.C1FlexGrid1.GetDataDisplay(i, j * 2 + 1)))
                        End If
                    Next
                Next
                字段名 = 字段名.TrimEnd(New Char() {","})
                字段值 = 字段值.TrimEnd(New Char() {","})
                Cmd.CommandText = "INSERT INTO 人事档案(" & 字段名 & ") VALUES (" & 字段值 & ")"
                Cmd.ExecuteNonQuery()
                '----保存相片
                If Not IsNothing(Me.C1FlexGrid1.GetCellImage(0, 4)) Then
                    ' The new row is found as the one with the highest ID, so this relies on the
                    ' INSERT above having produced the largest ID in 人事档案.
                    Cmd = New OleDb.OleDbCommand("UPDATE 人事档案 SET 相片=? WHERE ID=(SELECT MAX(ID) FROM 人事档案)", FrmLogin.SystemCon)
                    Dim stream As New System.IO.MemoryStream
                    Me.C1FlexGrid1.GetCellImage(0, 4).Save(stream, Imaging.ImageFormat.Jpeg)
                    ' GetBuffer hands back the stream's internal byte array, and its full length
                    ' is used as the parameter size.
                    Dim Bytlng() As Byte = stream.GetBuffer
                    stream.Close()
                    Cmd.Parameters.Add(New OleDb.OleDbParameter("相片", OleDb.OleDbType.VarBinary, Bytlng.Length, "相片")).Value = Bytlng
                    Cmd.ExecuteNonQuery()
                End If
                '----保存不参与工资核算 (it has no label, so the insert above leaves it out)
                Cmd = New OleDb.OleDbCommand("UPDATE 人事档案 SET 不参与工资核算=? WHERE ID=(SELECT MAX(ID) FROM 人事档案)", FrmLogin.SystemCon)
                Cmd.Parameters.AddWithValue("?", Me.不参与工资核算.Checked)
                Cmd.ExecuteNonQuery()
                '-----更新工资表
                If Not Me.不参与工资核算.Checked Then
                    ' Creates this period's salary row for the new person. The period text goes
                    ' from the form "Y年M月" to "Y.M", and that string is stored as 月份.
                    Cmd = New OleDb.OleDbCommand("INSERT INTO 工资表 SELECT MAX(ID) AS 人事档案ID, '" & FrmMdi.当前期间.Text.Replace("年", ".").Replace("月", "") & "' AS 月份 FROM 人事档案", FrmLogin.SystemCon)
                    Cmd.ExecuteNonQuery()
                End If
                Dim MyDA As New OleDb.OleDbDataAdapter
                MyDA.SelectCommand = New OleDb.OleDbCommand("SELECT * FROM [人事档案] WHERE ID=(SELECT MAX(ID) FROM 人事档案)", FrmLogin.SystemCon)
                ' Fill loads the new row into the MyTable that the parent form shares, so Load can
                ' lay it out right away.
                MyDA.Fill(Frm工资管理_人事档案.MyTable)
                MsgBox("新增成功！", MsgBoxStyle.Information)
                ' Calling Load again rebuilds the grid, which clears the entered values.
                Frm职员信息_Load(sender, e)
            Else '保存职员信息
                For j As Int16 = 0 To 2
                    For i As Int16 = 0 To Me.C1FlexGrid1.Rows.Count - 1
                        If Me.C1FlexGrid1.GetDataDisplay(i, j * 2) <> "" Then
                            ' One UPDATE per labelled cell, keyed by the current Dv1 row's ID. The
                            ' column name is taken from the label text.
                            Cmd = New OleDb.OleDbCommand("UPDATE 人事档案 SET " & Me.C1FlexGrid1.Item(i, j * 2).ToString.TrimEnd(New Char() {"："}) & "=? WHERE ID=" & Frm工资管理_人事档案.Dv1(Frm工资管理_人事档案.C1FlexGrid1.Row - 1)("ID").ToString, FrmLogin.SystemCon)
                            ' & "" rather than .ToString: an empty value cell holds Nothing.
                            Cmd.Parameters.AddWithValue("?", 单元格参数值(Me.C1FlexGrid1.Item(i, j * 2 + 1) & ""))
                            Cmd.ExecuteNonQuery()
                            ' Mirrors each saved value into Dv1 so the parent view matches the
                            ' database without a reload.
                            Frm工资管理_人事档案.Dv1(Frm工资管理_人事档案.C1FlexGrid1.Row - 1)(Me.C1FlexGrid1.Item(i, j * 2).ToString.TrimEnd(New Char() {"："})) = Me.C1FlexGrid1.Item(i, j * 2 + 1)
                        End If
                    Next
                Next
                '----保存相片
                If Not IsNothing(Me.C1FlexGrid1.GetCellImage(0, 4)) Then
                    ' The cell image is the 170-pixel-high thumbnail, so that is what gets stored,
                    ' as JPEG.
                    Cmd = New OleDb.OleDbCommand("UPDATE 人事档案 SET 相片=? WHERE ID=" & Frm工资管理_人事档案.Dv1(Frm工资管理_人事档案.C1FlexGrid1.Row - 1)("ID").ToString, FrmLogin.SystemCon)
                    Dim stream As New System.IO.MemoryStream
                    Me.C1FlexGrid1.GetCellImage(0, 4).Save(stream, Imaging.ImageFormat.Jpeg)
                    Dim Bytlng() As Byte = stream.GetBuffer
                    stream.Close()
                    Cmd.Parameters.Add(New OleDb.OleDbParameter("相片", OleDb.OleDbType.VarBinary, Bytlng.Length, "相片")).Value = Bytlng
                    Cmd.ExecuteNonQuery()
                    Frm工资管理_人事档案.Dv1(Frm工资管理_人事档案.C1FlexGrid1.Row - 1)("相片") = Bytlng
                Else
                    ' An empty photo cell clears the stored photo. This is how 删除相片 becomes
                    ' permanent.
                    Cmd = New OleDb.OleDbCommand("UPDATE 人事档案 SET 相片=Null WHERE ID=" & Frm工资管理_人事档案.Dv1(Frm工资管理_人事档案.C1FlexGrid1.Row - 1)("ID").ToString, FrmLogin.SystemCon)
                    Cmd.ExecuteNonQuery()
                    Frm工资管理_人事档案.Dv1(Frm工资管理_人事档案.C1FlexGrid1.Row - 1)("相片") = Nothing
                End If
                '添加工资表
                Cmd = New OleDb.OleDbCommand("SELECT ID FROM 工资表 WHERE 人事档案ID=" & Frm工资管理_人事档案.Dv1(Frm工资管理_人事档案.C1FlexGrid1.Row - 1)("ID").ToString & " AND 月份=" & FrmMdi.当前期间.Text.Replace("年", ".").Replace("月", ""), FrmLogin.SystemCon)
                ' Adds a salary row for the current period only when none exists and the person
                ' takes part in salary accounting.
                If IsNothing(Cmd.ExecuteScalar) And Not Me.不参与工资核算.Checked Then
                    Cmd = New OleDb.OleDbCommand("INSERT INTO 工资表(月份,人事档案ID) VALUES ('" & FrmMdi.当前期间.Text.Replace("年", ".").Replace("月", "") & "','" & Frm工资管理_人事档案.Dv1(Frm工资管理_人事档案.C1FlexGrid1.Row - 1)("ID").ToString & "')", FrmLogin.SystemCon)
                    Cmd.ExecuteNonQuery()
                End If
                ' Looks for salary rows in this period or any later one; these are what the delete
                ' below would remove.
                Cmd = New OleDb.OleDbCommand("SELECT ID FROM 工资表 WHERE 人事档案ID=" & Frm工资管理_人事档案.Dv1(Frm工资管理_人事档案.C1FlexGrid1.Row - 1)("ID").ToString & " AND 月份>=" & FrmMdi.当前期间.Text.Replace("年", ".").Replace("月", ""), FrmLogin.SystemCon)
                If Not IsNothing(Cmd.ExecuteScalar) And Me.不参与工资核算.Checked Then
                    If MsgBox("该职员已存在本期的工资数据,选中不参与工资核算将删除该职员本期的工资数据,不影响该职员上期的工资数据,是否继续?", MsgBoxStyle.YesNo + MsgBoxStyle.Information) = MsgBoxResult.Yes Then
                        Cmd = New OleDb.OleDbCommand("DELETE * FROM 工资表 WHERE 人事档案ID=" & Frm工资管理_人事档案.Dv1(Frm工资管理_人事档案.C1FlexGrid1.Row - 1)("ID").ToString & " AND 月份>=" & FrmMdi.当前期间.Text.Replace("年", ".").Replace("月", ""), FrmLogin.SystemCon)
                        Cmd.ExecuteNonQuery()
                    Else
                        ' Leaving here skips the 不参与工资核算 update, but the field and photo updates
                        ' above have already been written.
                        Exit Sub
                    End If
                End If
                '保存不参与工资核算
                Cmd = New OleDb.OleDbCommand("UPDATE 人事档案 SET 不参与工资核算=" & CInt(Me.不参与工资核算.Checked).ToString & " WHERE ID=" & Frm工资管理_人事档案.Dv1(Frm工资管理_人事档案.C1FlexGrid1.Row - 1)("ID").ToString, FrmLogin.SystemCon)
                Cmd.ExecuteNonQuery()
                Frm工资管理_人事档案.Dv1(Frm工资管理_人事档案.C1FlexGrid1.Row - 1)("不参与工资核算") = Me.不参与工资核算.Checked
                ' Lets the parent grid redraw its colouring after 不参与工资核算 changes.
                Frm工资管理_人事档案.AddColor()
                MsgBox("保存成功！", MsgBoxStyle.Information)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Turns cell display text into a parameter value: an empty string becomes DBNull, "True" and
    ''' "False" become Booleans, and any other text stays a string.
    ''' </summary>
    Private Function 单元格参数值(ByVal text As String) As Object
        If text = "" Then Return DBNull.Value
        If text = "True" Then Return True
        If text = "False" Then Return False
        Return text
    End Function

    ''' <summary>
    ''' Only the 170-pixel-high thumbnail is kept in the cell. It is saved to the database only when
    ''' 保存 runs.
    ''' </summary>
    Private Sub 添加相片_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 添加相片.Click
        Try
            Dim MyOpenFile As New OpenFileDialog
            MyOpenFile.RestoreDirectory = True
            MyOpenFile.Filter = "JPEG(*.jpg)|*.jpg|All files (*.*)|*.*"
            If (MyOpenFile.ShowDialog() = DialogResult.OK) And MyOpenFile.FileName.Length > 0 Then
                ' 打开文件，创建 Image 对象，并将单元格位图设置为它。
                Using img As Image = Image.FromFile(MyOpenFile.FileName)
                    Me.C1FlexGrid1.SetCellImage(0, 4, img.GetThumbnailImage(CInt(170 * img.Width / img.Height), 170, Nothing, System.IntPtr.Zero))
                End Using
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 删除相片_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 删除相片.Click
        Try
            If MsgBox("确定删除相片吗？", MsgBoxStyle.Information + MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then
                ' Only the cell is cleared here; in "职员信息" mode the stored photo is nulled when 保存
                ' runs.
                Me.C1FlexGrid1.SetCellImage(0, 4, Nothing)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 导出相片_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 导出相片.Click
        Try
            If Not IsNothing(Me.C1FlexGrid1.GetCellImage(0, 4)) Then
                Dim MySaveFile As New SaveFileDialog
                MySaveFile.RestoreDirectory = True
                MySaveFile.Filter = "JPEG(*.jpg)|*.jpg|All files (*.*)|*.*"
                If (MySaveFile.ShowDialog() = DialogResult.OK) And MySaveFile.FileName.Length > 0 Then
                    ' Exports the displayed thumbnail, not the originally loaded file.
                    Me.C1FlexGrid1.GetCellImage(0, 4).Save(MySaveFile.FileName, Imaging.ImageFormat.Jpeg)
                    MsgBox("导出相片成功！", MsgBoxStyle.Information)
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The four buttons share this handler and are told apart by the command name. All are enabled
    ''' first, and then the ones that would leave the range are disabled.
    ''' </summary>
    Private Sub 移动_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 下一.Click, 上一.Click, 最后.Click, 第一.Click
        Try
            第一.Enabled = True
            上一.Enabled = True
            下一.Enabled = True
            最后.Enabled = True
            Select Case e.CallerLink.Command.Name
                Case "第一"
                    Frm工资管理_人事档案.C1FlexGrid1.Row = 1
                    第一.Enabled = False
                    上一.Enabled = False
                Case "上一"
                    ' Going below row 1 is prevented only because 上一 is disabled when row 1 is
                    ' reached.
                    Frm工资管理_人事档案.C1FlexGrid1.Row -= 1
                    If Frm工资管理_人事档案.C1FlexGrid1.Row = 1 Then
                        第一.Enabled = False
                        上一.Enabled = False
                    End If
                Case "下一"
                    Frm工资管理_人事档案.C1FlexGrid1.Row += 1
                    If Frm工资管理_人事档案.C1FlexGrid1.Row = Frm工资管理_人事档案.C1FlexGrid1.Rows.Count - 1 Then
                        下一.Enabled = False
                        最后.Enabled = False
                    End If
                Case "最后"
                    Frm工资管理_人事档案.C1FlexGrid1.Row = Frm工资管理_人事档案.C1FlexGrid1.Rows.Count - 1
                    下一.Enabled = False
                    最后.Enabled = False
            End Select
            ' Reloads the grid for the new parent row, discarding any unsaved edits.
            AddData()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 基础资料_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 资料表.Click
        Try
            Dim Form As New Frm工资管理_资料表
            ' The trailing full-width colon, then "*", then spaces are removed in that order, so a
            ' label "X *：" gives ActItem "X".
            Form.ActItem = Me.C1FlexGrid1.GetDataDisplay(Me.C1FlexGrid1.RowSel, Me.C1FlexGrid1.ColSel - 1).TrimEnd(New Char() {"："}).TrimEnd(New Char() {"*"}).TrimEnd(New Char() {" "})
            Form.ShowDialog()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 关闭_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 关闭.Click
        Me.Close()
    End Sub

    Private Sub 取消_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 取消.Click
        ' Discards edits by reloading from Dv1. In new-record mode AddData does nothing, so the
        ' entered values stay.
        AddData()
    End Sub

End Class
