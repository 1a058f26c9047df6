' Stand-in for ComponentOne's C1.C1Excel, as the 导出 (export) commands use it: a book holding one sheet,
' the sheet's name, cell values, column widths and hidden columns, saved as an Excel 97-2003 .xls file.
' Writing the .xls is handed on to NPOI's HSSF workbook.
Imports System.IO
Imports NPOI.HSSF.UserModel
Imports NPOI.SS.UserModel

Namespace C1.C1Excel

    ''' <summary>A workbook; a new one already holds sheet 0.</summary>
    Public Class C1XLBook
        Private ReadOnly _sheets As New XLSheetCollection()

        Public Sub New()
            _sheets.Add(New XLSheet("Sheet1"))
        End Sub

        Public ReadOnly Property Sheets As XLSheetCollection
            Get
                Return _sheets
            End Get
        End Property

        ''' <summary>Screen pixels (96 per inch) to twips (1440 per inch).</summary>
        Public Shared Function PixelsToTwips(ByVal pixels As Double) As Integer
            Return CInt(pixels * 15)
        End Function

        ''' <summary>Writes the book to an .xls file, replacing it.</summary>
        Public Sub Save(ByVal fileName As String)
            ' Save always writes an Excel 97-2003 workbook through NPOI's HSSF, whatever the file
            ' name's extension. C1Excel's C1XLBook.Save chooses the format from the extension, so
            ' a name ending in .xlsx would still get .xls content here.
            Dim book As New HSSFWorkbook()
            Dim dateStyle As ICellStyle = book.CreateCellStyle()
            dateStyle.DataFormat = book.CreateDataFormat().GetFormat("yyyy-mm-dd")
            For Each xs As XLSheet In _sheets
                Dim sheet As ISheet = book.CreateSheet(xs.Name)
                For Each col As KeyValuePair(Of Integer, XLColumn) In xs.Columns.Items
                    If col.Value.Width >= 0 Then
                        ' Twips to Excel's unit, 1/256 of a character about 7 pixels wide.
                        sheet.SetColumnWidth(col.Key, Math.Min(255 * 256, CInt(col.Value.Width / 15 / 7 * 256)))
                    End If
                    If Not col.Value.Visible Then sheet.SetColumnHidden(col.Key, True)
                Next
                For Each cellItem As KeyValuePair(Of Long, XLCell) In xs.Cells
                    Dim v As Object = cellItem.Value.Value
                    If v Is Nothing OrElse TypeOf v Is DBNull Then Continue For
                    Dim r As Integer = CInt(cellItem.Key >> 16)
                    Dim row As IRow = If(sheet.GetRow(r), sheet.CreateRow(r))
                    Dim cell As ICell = row.CreateCell(CInt(cellItem.Key And &HFFFF))
                    Select Case Type.GetTypeCode(v.GetType())
                        Case TypeCode.String, TypeCode.Char
                            cell.SetCellValue(v.ToString())
                        Case TypeCode.Boolean
                            cell.SetCellValue(CBool(v))
                        Case TypeCode.DateTime
                            cell.SetCellValue(CDate(v))
                            cell.CellStyle = dateStyle
                        Case TypeCode.Byte, TypeCode.SByte, TypeCode.Int16, TypeCode.UInt16, TypeCode.Int32, TypeCode.UInt32,
                             TypeCode.Int64, TypeCode.UInt64, TypeCode.Single, TypeCode.Double, TypeCode.Decimal
                            cell.SetCellValue(Convert.ToDouble(v))
                        Case Else
                            cell.SetCellValue(v.ToString())
                    End Select
                Next
            Next
            Using fs As New FileStream(fileName, FileMode.Create, FileAccess.Write)
                book.Write(fs)
            End Using
        End Sub
    End Class

    Public Class XLSheetCollection
        Inherits System.Collections.ObjectModel.Collection(Of XLSheet)
    End Class

    ''' <summary>A worksheet: cells addressed by (row, column), both from 0.</summary>
    Public Class XLSheet
        Private ReadOnly _cells As New Dictionary(Of Long, XLCell)
        Private ReadOnly _columns As New XLColumnCollection()

        Friend Sub New(ByVal name As String)
            Me.Name = name
        End Sub

        Public Property Name As String

        Default Public ReadOnly Property Item(ByVal row As Integer, ByVal col As Integer) As XLCell
            Get
                If row < 0 OrElse col < 0 OrElse col > &HFFFF Then Throw New ArgumentOutOfRangeException()
                Dim key As Long = (CLng(row) << 16) Or col
                Dim cell As XLCell = Nothing
                If Not _cells.TryGetValue(key, cell) Then
                    cell = New XLCell()
                    _cells.Add(key, cell)
                End If
                Return cell
            End Get
        End Property

        Public ReadOnly Property Columns As XLColumnCollection
            Get
                Return _columns
            End Get
        End Property

        Friend ReadOnly Property Cells As Dictionary(Of Long, XLCell)
            Get
                Return _cells
            End Get
        End Property
    End Class

    Public Class XLCell
        Public Property Value As Object
    End Class

    ''' <summary>Columns by index, made when first asked for.</summary>
    Public Class XLColumnCollection
        Private ReadOnly _items As New SortedDictionary(Of Integer, XLColumn)

        Default Public ReadOnly Property Item(ByVal index As Integer) As XLColumn
            Get
                Dim col As XLColumn = Nothing
                If Not _items.TryGetValue(index, col) Then
                    col = New XLColumn()
                    _items.Add(index, col)
                End If
                Return col
            End Get
        End Property

        Friend ReadOnly Property Items As SortedDictionary(Of Integer, XLColumn)
            Get
                Return _items
            End Get
        End Property
    End Class

    Public Class XLColumn
        ''' <summary>Width in twips; -1 leaves Excel's default.</summary>
        Public Property Width As Integer = -1
        Public Property Visible As Boolean = True
    End Class

End Namespace
