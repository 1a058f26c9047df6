Imports System.Data.OleDb
Partial Public Class Frm财务处理_账簿
    ''' <summary>
    ''' Loads the filtered journal lines into MyTable, binds them to the grid, then shades and
    ''' merges rows. The RowColChange handler is detached for the whole load and attached again on
    ''' both the success and the error path, so binding does not fire it midway.
    ''' </summary>
    Private Sub AddFlex()
        Try
            RemoveHandler C1FlexGrid1.RowColChange, New EventHandler(AddressOf Me.C1FlexGrid1_RowColChange)

            MyTable = New DataTable
            MyTable.TableName = "记账凭证"
            Dim MyDaper As New Data.OleDb.OleDbDataAdapter
            ' Frm凭证过滤.SQLresult is pasted between FROM and ORDER BY, so it must be empty or a
            ' complete WHERE clause. Zero amounts, quantities and prices come back as NULL, and
            ' amounts come back as formatted text, so 0 shows as a blank cell and 1234.5 shows as
            ' "1,234.50". 凭证字号 joins word and number, so 记 and 5 give "记 - 5". Lines with the same
            ' period, word and number are sorted by ID.
            MyDaper.SelectCommand = New OleDb.OleDbCommand("SELECT 顺序号,日期,会计期间 AS 期间,凭证字,凭证号,(凭证字+' - '+ CSTR(凭证号)) AS 凭证字号,摘要,科目代码,IIF(借方金额=0,NULL,Format(借方金额,'#,##0.00')) AS 借方金额,IIF(贷方金额=0,NULL,Format(贷方金额,'#,##0.00')) AS 贷方金额,制单人,审核人,过账人,结算方式,结算号,结算日期,IIF(数量=0,NULL,数量) AS 数量,IIF(单价=0,NULL,单价) AS 单价,附件数,IIF(过账标志=TRUE,'√','') AS 过账,IIF(审核标志=TRUE,'√','') AS 审核,IIF(作废标志=TRUE,'√','') AS 作废,(SELECT 科目全称 FROM 会计科目 WHERE 会计科目.科目代码=记账凭证.科目代码) AS 科目名称 FROM 记账凭证 " + Frm凭证过滤.SQLresult + " ORDER BY 会计期间 ASC,凭证字 ASC,凭证号 ASC,ID ASC", FrmLogin.SystemCon)
            MyDaper.Fill(MyTable)
            C1FlexGrid1.DataSource = MyTable
            ' FieldSet runs after binding, so its names, widths and formats override what binding
            ' set up.
            FieldSet()
            For I As Short = 0 To MyTable.Rows.Count - 1
                Dim log As New Boolean
                log = True
                ' Select Case True takes the first matching case, so a voided line is shaded as
                ' voided even if it is also posted or audited, and posted wins over audited. Grid
                ' row I + 1 shows table row I, one row below because of the header row.
                Select Case log
                    Case MyTable.Rows(I).Item("作废") = "√"
                        C1FlexGrid1.Rows(I + 1).StyleNew.BackColor = (Color.FromArgb(239, 225, 224))
                    Case MyTable.Rows(I).Item("过账") = "√"
                        C1FlexGrid1.Rows(I + 1).StyleNew.BackColor = (Color.FromArgb(255, 255, 217))
                    Case MyTable.Rows(I).Item("审核") = "√"
                        C1FlexGrid1.Rows(I + 1).StyleNew.BackColor = (Color.FromArgb(240, 255, 255))
                End Select
                '行合并
                If I > 0 Then
                    ' A line whose 顺序号 equals the line above belongs to the same voucher, so its
                    ' header fields are blanked and show once per voucher. Shading ran first, so
                    ' blanking 作废, 过账 and 审核 here does not lose the colour.
                    If MyTable.Rows(I).Item("顺序号") = MyTable.Rows(I - 1).Item("顺序号") Then
                        MyTable.Rows(I).Item("日期") = DBNull.Value
                        MyTable.Rows(I).Item("期间") = DBNull.Value
                        MyTable.Rows(I).Item("过账") = DBNull.Value
                        MyTable.Rows(I).Item("审核") = DBNull.Value
                        MyTable.Rows(I).Item("作废") = DBNull.Value
                        MyTable.Rows(I).Item("凭证字号") = DBNull.Value
                        MyTable.Rows(I).Item("制单人") = DBNull.Value
                        MyTable.Rows(I).Item("审核人") = DBNull.Value
                        MyTable.Rows(I).Item("过账人") = DBNull.Value
                        MyTable.Rows(I).Item("附件数") = DBNull.Value
                        C1FlexGrid1.Rows(I).StyleNew.Border.Direction = C1.Win.C1FlexGrid.BorderDirEnum.Both

                    End If
                End If
            Next
            AddHandler C1FlexGrid1.RowColChange, New EventHandler(AddressOf Me.C1FlexGrid1_RowColChange)
        Catch ee As Exception
            AddHandler C1FlexGrid1.RowColChange, New EventHandler(AddressOf Me.C1FlexGrid1_RowColChange)
            MsgBox(ee.Message)
        End Try
    End Sub
    Private Sub FieldSet()
        Try
            Dim I As Short
            ' Settings are applied by position. The n-th shown 列属性 row for this form's title,
            ' ordered by 排序, configures grid column n, counting from 0. The order of these rows
            ' therefore decides which column each setting lands on.
            Cmd = New OleDb.OleDbCommand("SELECT 列名,列宽,显示,数据类型 FROM 列属性 WHERE 所属窗体=? AND 显示=True ORDER BY 排序 ASC", FrmLogin.SystemCon)
            Cmd.Parameters.AddWithValue("@所属窗体", Me.Text)
            Myreader = Cmd.ExecuteReader
            Do While Myreader.Read
                C1FlexGrid1.Cols(I).Name = Myreader.Item("列名")
                C1FlexGrid1.Cols(I).Caption = Myreader.Item("列名")
                C1FlexGrid1.Cols(I).Width = Myreader.Item("列宽")
                C1FlexGrid1.Cols(I).TextAlignFixed = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
                ' Any data type other than the five listed keeps its bound type and format. Only
                ' the name, caption, width and header alignment change.
                Select Case Myreader.Item("数据类型")
                    Case "日期"
                        C1FlexGrid1.Cols(I).DataType = GetType(DateTime)
                        C1FlexGrid1.Cols(I).Format = "yyyy-MM-dd"
                        C1FlexGrid1.Cols(I).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
                    Case "实数"
                        C1FlexGrid1.Cols(I).DataType = GetType(Double)
                        C1FlexGrid1.Cols(I).Format = "N2"
                        C1FlexGrid1.Cols(I).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.RightCenter
                        ' On the 会计分录序时簿 form, 数量 and 单价 replace N2 with the format string
                        ' returned from 账套设置.
                        If (Myreader.Item("列名") = "数量" And Me.Text = "会计分录序时簿") Then
                            Cmd = New OleDb.OleDbCommand("SELECT 数量格式 FROM 账套设置", FrmLogin.SystemCon)
                            C1FlexGrid1.Cols(I).Format = Cmd.ExecuteScalar.ToString
                        End If
                        If (Myreader.Item("列名") = "单价" And Me.Text = "会计分录序时簿") Then
                            Cmd = New OleDb.OleDbCommand("SELECT 单价格式 FROM 账套设置", FrmLogin.SystemCon)
                            C1FlexGrid1.Cols(I).Format = Cmd.ExecuteScalar.ToString
                        End If
                    Case "整数"
                        C1FlexGrid1.Cols(I).DataType = GetType(Integer)
                        C1FlexGrid1.Cols(I).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.RightCenter
                    Case "是/否"
                        C1FlexGrid1.Cols(I).DataType = GetType(String)
                        C1FlexGrid1.Cols(I).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
                    Case "文本"
                        C1FlexGrid1.Cols(I).DataType = GetType(String)
                        C1FlexGrid1.Cols(I).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.LeftCenter
                End Select
                I += 1
            Loop
            Myreader.Close()
        Catch ee As Exception
            ' Closing the reader here keeps a failed read from leaving the shared Myreader open on
            ' FrmLogin.SystemCon.
            If Myreader IsNot Nothing AndAlso Not Myreader.IsClosed Then Myreader.Close()
            MsgBox(ee.Message)
        End Try
    End Sub
End Class
