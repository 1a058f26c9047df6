Imports System.Data.OleDb
Imports System.Drawing.Printing

''' <summary>
''' 各窗口共用的打印部件：页面设置 表中按窗口标题（所属窗体）存的一行，以毫米计；打印文档按它设好纸张和
''' 页边距；输出先预览、确认后选页打印，或直接选打印机打印；页面设置对话框读出并存回这一行。
''' </summary>
Friend Module 窗口打印

    ''' <summary>一份带 所属窗体 页面设置的打印文档（毫米换成百分之一英寸）；没有这一行时用打印机的默认设置。</summary>
    Function 打印文档(ByVal 所属窗体 As String) As PrintDocument
        Dim Pd As New PrintDocument
        ' The ? placeholders are positional in OleDb, so only the order of the parameters matters,
        ' not their names.
        Dim Cmd As New OleDbCommand("SELECT 横向,打印机,上,下,左,右,纸张,页宽,页高 FROM 页面设置 WHERE 所属窗体=?", FrmLogin.SystemCon)
        Cmd.Parameters.AddWithValue("@所属窗体", 所属窗体)
        Dim Myreader As OleDbDataReader = Cmd.ExecuteReader
        ' With no row for this window, the document keeps the printer's defaults; with several
        ' rows, the last one read wins.
        While Myreader.Read
            Pd.DefaultPageSettings.Landscape = Myreader("横向")
            ' The saved printer name is tried on a throwaway document first and applied only if
            ' that printer is valid, so a missing printer falls back to the default one.
            Dim pdc As New PrintDocument
            pdc.PrinterSettings.PrinterName = Myreader("打印机")
            If pdc.PrinterSettings.IsValid = True Then Pd.PrinterSettings.PrinterName = Myreader("打印机")
            ' Millimetres times 3.937 give hundredths of an inch, the unit of PaperSize and
            ' Margins: 210 mm becomes about 827.
            Pd.DefaultPageSettings.PaperSize = New PaperSize(Myreader("纸张"), Myreader("页宽") * 3.937, Myreader("页高") * 3.937)
            Pd.DefaultPageSettings.Margins = New Margins(Myreader("左") * 3.937, Myreader("右") * 3.937, Myreader("上") * 3.937, Myreader("下") * 3.937)
        End While
        Myreader.Close()
        Return Pd
    End Function

    ''' <summary>
    ''' 预览为真时先在 预览窗 里预览，按其“打印”后选页打印（页数取预览数出的 PageCount）；否则直接选打印机打印。
    ''' 预览和打印各跑一遍文档，调用方在文档的 BeginPrint 里把页码等复位。
    ''' </summary>
    Sub 输出(ByVal Pd As PrintDocument, ByVal 预览窗 As Frm打印预览, ByVal 预览 As Boolean)
        Dim Dig As New PrintDialog
        Dig.Document = Pd
        If 预览 Then
            预览窗.PrintPreviewControl1.Document = Pd
            ' Closing the preview without OK prints nothing.
            If 预览窗.ShowDialog <> DialogResult.OK Then Exit Sub
            Dig.AllowSomePages = True
            Dig.PrinterSettings.MinimumPage = 1
            ' PageCount was filled in by the document's PrintPage when the preview reached its
            ' last page. The dialog offers pages 1 to that number, all of them by default.
            Dig.PrinterSettings.MaximumPage = 预览窗.PageCount.Text
            Dig.PrinterSettings.FromPage = 1
            Dig.PrinterSettings.ToPage = Dig.PrinterSettings.MaximumPage
        End If
        ' Print runs the document again, so the caller's BeginPrint handler resets the page state
        ' the preview left behind.
        If Dig.ShowDialog = DialogResult.OK Then Pd.Print()
    End Sub

    ''' <summary>页面设置对话框，以 所属窗体 存下的设置打开；确定后按毫米存回（没有这一行就新增）。</summary>
    Sub 页面设置(ByVal 所属窗体 As String)
        Try
            Dim Dilog As New PageSetupDialog
            Dim Pd As PrintDocument = 打印文档(所属窗体)
            Dilog.Document = Pd
            If Dilog.ShowDialog = DialogResult.OK Then
                Dim Cmd As New OleDbCommand("SELECT 所属窗体 FROM 页面设置 WHERE 所属窗体=?", FrmLogin.SystemCon)
                Cmd.Parameters.AddWithValue("@所属窗体", 所属窗体)
                ' ExecuteScalar returns Nothing when no row matches, so a window with no saved
                ' settings gets an INSERT instead of an UPDATE.
                If IsNothing(Cmd.ExecuteScalar) = False Then
                    Cmd = New OleDbCommand("UPDATE 页面设置 SET 横向=?,打印机=?,上=?,下=?,左=?,右=?,页宽=?,页高=?,纸张=? WHERE 所属窗体=?", FrmLogin.SystemCon)
                Else
                    Cmd = New OleDbCommand("INSERT INTO 页面设置(横向,打印机,上,下,左,右,页宽,页高,纸张,所属窗体) VALUES (?,?,?,?,?,?,?,?,?,?)", FrmLogin.SystemCon)
                End If
                With Pd.DefaultPageSettings
                    ' The values go in the order of the ? marks, which both statements list the
                    ' same way, ending with 所属窗体. Dividing by 3.937 turns hundredths of an inch
                    ' back into whole millimetres, so 827 is stored as 210.
                    For Each 参数值 As Object In New Object() {.Landscape, Pd.PrinterSettings.PrinterName, CInt(.Margins.Top / 3.937), CInt(.Margins.Bottom / 3.937), CInt(.Margins.Left / 3.937), CInt(.Margins.Right / 3.937), CInt(.PaperSize.Width / 3.937), CInt(.PaperSize.Height / 3.937), .PaperSize.PaperName, 所属窗体}
                        Cmd.Parameters.AddWithValue("?", 参数值)
                    Next
                End With
                Cmd.ExecuteNonQuery()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Module
