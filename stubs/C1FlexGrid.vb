' Stand-in for ComponentOne's C1.Win.C1FlexGrid grid control (the program's list, ledger, report and
' entry grid), written from the program's calls and built on plain WinForms: a custom-drawn control
' that holds its own cells (unbound) or shows a DataTable / DataView (bound), with selection, in-cell
' editing, merging, styles, images, frozen columns and scrolling. Only the members the program uses.
'
' Files: C1FlexGrid.vb (this: enums, the control's data side), C1FlexGridParts.vb (rows, columns,
' styles, ranges, event arguments), C1FlexGridView.vb (drawing, scrolling, mouse, keys, editing).
'
' ColumnInfo format (this stand-in's own; the designers' literal strings such as
' "0,0,0,0,0,0,Columns:" fit it too):
'     <column count>,<fixed columns>[,anything...],Columns:<column>|<column>|...
' The number fields before "Columns:" are separated by commas; only the first two are read. After
' "Columns:" come the columns in order, separated by "|" (line breaks around them are ignored); each
' column is a comma-separated list of Key=Value pairs, all optional:
'     Name=摘要          column name (Cols("摘要"))
'     Caption=摘要       header text (row 0 when Rows.Fixed > 0); defaults to Name
'     Width=120          width in pixels
'     DataType=Double    String, Double, Decimal, Integer, Long, Boolean, Date
'     Format=N2          .NET format string used for display
'     Align=Right        Left, Center or Right
'     Edit=False         column not editable
'     Visible=False      hidden column
'     DigitWidth=9       each character drawn in its own slot of that many pixels, counted from the
'                        cell's right edge (the voucher's amount columns, whose form draws digit lines)
' Example: "3,0,Columns:Name=ID,Visible=False|Name=产品,Width=120|Name=工价,DataType=Double,Format=N2,Align=Right"
' StyleInfo strings are accepted and ignored.

Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

Namespace C1.Win.C1FlexGrid

#Region "Enums"
    Public Enum AllowMergingEnum
        None = 0
        Free = 1
        RestrictRows = 2
        RestrictCols = 3
        RestrictAll = 4
        FixedOnly = 5
        Spill = 6
        Custom = 7
    End Enum

    Public Enum AllowDraggingEnum
        None = 0
        Columns = 1
        Rows = 2
        Both = 3
    End Enum

    Public Enum AllowResizingEnum
        None = 0
        Columns = 1
        Rows = 2
        Both = 3
    End Enum

    Public Enum AllowSortingEnum
        None = 0
        SingleColumn = 1
        MultiColumn = 2
    End Enum

    Public Enum FocusRectEnum
        None = 0
        Light = 1
        Heavy = 2
        Solid = 3
        Inset = 4
        Raised = 5
    End Enum

    Public Enum HighLightEnum
        Never = 0
        Always = 1
        WithFocus = 2
    End Enum

    Public Enum KeyActionEnum
        None = 0
        MoveDown = 1
        MoveAcross = 2
    End Enum

    Public Enum SelectionModeEnum
        [Default] = 0
        Cell = 1
        CellRange = 2
        Row = 3
        RowRange = 4
        Column = 5
        ColumnRange = 6
        ListBox = 7
    End Enum

    Public Enum ShowThemedHeadersEnum
        None = 0
        Columns = 1
        Rows = 2
        Both = 3
    End Enum

    Public Enum VisualStyle
        Custom = 0
        System = 1
        Office2007Blue = 2
        Office2007Silver = 3
        Office2007Black = 4
        Office2010Blue = 5
        Office2010Silver = 6
        Office2010Black = 7
    End Enum

    Public Enum TextAlignEnum
        LeftTop = 0
        LeftCenter = 1
        LeftBottom = 2
        CenterTop = 3
        CenterCenter = 4
        CenterBottom = 5
        RightTop = 6
        RightCenter = 7
        RightBottom = 8
        GeneralTop = 9
        GeneralCenter = 10
        GeneralBottom = 11
    End Enum

    Public Enum ImageAlignEnum
        LeftTop = 0
        LeftCenter = 1
        LeftBottom = 2
        CenterTop = 3
        CenterCenter = 4
        CenterBottom = 5
        RightTop = 6
        RightCenter = 7
        RightBottom = 8
        Scale = 9
        Stretch = 10
    End Enum

    ' The program sets CType(2, BorderDirEnum) and compares with Vertical, so Vertical is 2.
    Public Enum BorderDirEnum
        Both = 0
        Horizontal = 1
        Vertical = 2
    End Enum

    Public Enum AggregateEnum
        None = 0
        Sum = 1
        Percent = 2
        Count = 3
        Average = 4
        Max = 5
        Min = 6
    End Enum

    <Flags()> Public Enum ClearFlags
        Content = 1
        Style = 2
        All = 3
    End Enum

    Public Enum FileFormatEnum
        TextComma = 0
        TextTab = 1
        TextCustom = 2
    End Enum

    <Flags()> Public Enum FileFlags
        None = 0
        IncludeFixedCells = 1
        VisibleOnly = 2
        SelectedRowsOnly = 4
    End Enum

    <Flags()> Public Enum StyleElementFlags
        None = 0
        Font = 1
        BackColor = 2
        ForeColor = 4
        TextAlign = 8
        Border = 16
        DataType = 32
        Format = 64
        ImageAlign = 128
        WordWrap = 256
        All = &HFFFF
    End Enum
#End Region

    ''' <summary>The grid control.</summary>
    Partial Public Class C1FlexGrid
        Inherits Control
        Implements ISupportInitialize

        Friend _rows As RowCollection
        Friend _cols As ColumnCollection
        Private ReadOnly _styles As CellStyleCollection
        Private ReadOnly _merged As CellRangeCollection

        ' Bound mode: the DataTable (rows in its Rows order) or the DataView (rows in view order).
        Friend _table As DataTable
        Friend _view As DataView
        Friend _dataDirty As Boolean
        Private _rowOfData As New Dictionary(Of DataRow, Row)

        Private _allowEditing As Boolean = True
        Private _allowMerging As AllowMergingEnum = AllowMergingEnum.None
        Private _columnInfo As String = ""
        Private _styleInfo As String = ""

        Public Sub New()
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint Or ControlStyles.OptimizedDoubleBuffer Or
                     ControlStyles.ResizeRedraw Or ControlStyles.Selectable Or ControlStyles.SupportsTransparentBackColor, True)
            _rows = New RowCollection(Me)
            _cols = New ColumnCollection(Me)
            _styles = New CellStyleCollection(Me)
            _merged = New CellRangeCollection(Me)
            MyBase.BackColor = SystemColors.Window
            InitView()
            _rows.Fixed = 1
            _rows.Count = 1
            _cols.Fixed = 1
            _cols.Count = 1
        End Sub

#Region "Designer properties (accepted; most are kept only to be read back)"
        Public Property AllowDragging As AllowDraggingEnum = AllowDraggingEnum.None
        Public Property AllowResizing As AllowResizingEnum = AllowResizingEnum.Columns
        Public Property AllowSorting As AllowSortingEnum = AllowSortingEnum.None
        Public Property AutoResize As Boolean
        Public Property ShowSort As Boolean
        Public Property ShowThemedHeaders As ShowThemedHeadersEnum
        Public Property VisualStyle As VisualStyle
        Public Property KeyActionEnter As KeyActionEnum = KeyActionEnum.MoveDown

        Public Property StyleInfo As String
            Get
                Return _styleInfo
            End Get
            Set(value As String)
                ' The StyleInfo string is only stored, so the styles it describes never reach
                ' Styles. C1FlexGrid parses this string into its cell styles when it is set.
                _styleInfo = If(value, "")
            End Set
        End Property

        Public Property ColumnInfo As String
            Get
                Return _columnInfo
            End Get
            Set(value As String)
                _columnInfo = If(value, "")
                ApplyColumnInfo(_columnInfo)
            End Set
        End Property

        ''' <summary>Reads the ColumnInfo format described at the top of this file.</summary>
        Private Sub ApplyColumnInfo(info As String)
            If info = "" Then Return
            Dim head As String = info
            Dim body As String = ""
            Dim p As Integer = info.IndexOf("Columns:", StringComparison.Ordinal)
            If p >= 0 Then
                head = info.Substring(0, p)
                body = info.Substring(p + 8)
            End If
            Dim nums() As String = head.Split(","c)
            Dim count As Integer = 0, fixedCols As Integer = 0
            If nums.Length > 0 Then Integer.TryParse(nums(0).Trim(), count)
            If nums.Length > 1 Then Integer.TryParse(nums(1).Trim(), fixedCols)
            Dim specs As New List(Of String)
            For Each s As String In body.Split("|"c)
                If s.Trim() <> "" Then specs.Add(s.Trim())
            Next
            If specs.Count > count Then count = specs.Count
            _cols.Count = count
            _cols.Fixed = Math.Min(fixedCols, count)
            For i As Integer = 0 To specs.Count - 1
                Dim col As Column = _cols(i)
                For Each pair As String In specs(i).Split(","c)
                    Dim eq As Integer = pair.IndexOf("="c)
                    If eq < 0 Then Continue For
                    Dim key As String = pair.Substring(0, eq).Trim()
                    Dim val As String = pair.Substring(eq + 1).Trim()
                    Select Case key.ToLowerInvariant()
                        Case "name" : col.Name = val
                        Case "caption" : col.Caption = val
                        Case "width" : col.Width = CInt(val)
                        Case "datatype" : col.DataType = TypeFromName(val)
                        Case "format" : col.Format = val
                        Case "align"
                            Select Case val.ToLowerInvariant()
                                Case "left" : col.TextAlign = TextAlignEnum.LeftCenter
                                Case "center" : col.TextAlign = TextAlignEnum.CenterCenter
                                Case "right" : col.TextAlign = TextAlignEnum.RightCenter
                            End Select
                        Case "edit" : col.AllowEditing = Boolean.Parse(val)
                        Case "visible" : col.Visible = Boolean.Parse(val)
                        Case "digitwidth" : col._digitWidth = CInt(val)
                    End Select
                Next
                If col._caption Is Nothing AndAlso col._name IsNot Nothing Then col._caption = col._name
            Next
            InvalidateLayout()
        End Sub

        Private Shared Function TypeFromName(name As String) As Type
            Select Case name.ToLowerInvariant().Replace("system.", "")
                Case "string" : Return GetType(String)
                Case "double" : Return GetType(Double)
                Case "single" : Return GetType(Single)
                Case "decimal" : Return GetType(Decimal)
                Case "integer", "int32" : Return GetType(Integer)
                Case "short", "int16" : Return GetType(Short)
                Case "long", "int64" : Return GetType(Long)
                Case "boolean" : Return GetType(Boolean)
                Case "date", "datetime" : Return GetType(DateTime)
                Case Else : Return Type.GetType(name, False)
            End Select
        End Function
#End Region

#Region "ISupportInitialize"
        Private _initializing As Boolean

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            _initializing = True
        End Sub

        ''' <summary>Ends the designer's initialisation; called later from code it ends the cell edit in progress.</summary>
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            If _initializing Then
                _initializing = False
                InvalidateLayout()
            Else
                FinishEditing(False)
            End If
        End Sub
#End Region

#Region "Collections"
        Public ReadOnly Property Rows As RowCollection
            Get
                EnsureData()
                Return _rows
            End Get
        End Property

        Public ReadOnly Property Cols As ColumnCollection
            Get
                EnsureData()
                Return _cols
            End Get
        End Property

        Public ReadOnly Property Styles As CellStyleCollection
            Get
                Return _styles
            End Get
        End Property

        Public ReadOnly Property MergedRanges As CellRangeCollection
            Get
                Return _merged
            End Get
        End Property
#End Region

#Region "Data binding"
        ''' <summary>A DataTable (rows in its Rows order) or a DataView (rows in view order); Nothing unbinds.</summary>
        Public Property DataSource As Object
            Get
                If _view IsNot Nothing Then Return _view
                Return _table
            End Get
            Set(value As Object)
                FinishEditing(True)
                Unhook()
                _table = Nothing
                _view = Nothing
                If TypeOf value Is DataView Then
                    _view = DirectCast(value, DataView)
                ElseIf TypeOf value Is DataTable Then
                    _table = DirectCast(value, DataTable)
                ElseIf TypeOf value Is DataSet AndAlso DirectCast(value, DataSet).Tables.Count > 0 Then
                    _table = DirectCast(value, DataSet).Tables(0)
                ElseIf value IsNot Nothing Then
                    ' Any other source type throws here. C1FlexGrid also binds other list sources,
                    ' such as a BindingSource.
                    Throw New ArgumentException("DataSource must be a DataTable or a DataView.")
                End If
                _rowOfData.Clear()
                _merged.Clear()
                If IsBound Then
                    Hook()
                    BuildBoundColumns()
                    _dataDirty = True
                    EnsureData()
                    ' The cursor goes to the first data row, as a move (RowColChange and the rest).
                    Dim c As Integer = Math.Max(_cols.Fixed, Math.Min(_col, _cols.Count - 1))
                    SetCursor(-1, -1, False)
                    If _rows.Count > _rows.Fixed Then SetCursor(_rows.Fixed, c, True)
                Else
                    _rows.Count = _rows.Fixed
                End If
                InvalidateLayout()
            End Set
        End Property

        Friend ReadOnly Property IsBound As Boolean
            Get
                Return _table IsNot Nothing OrElse _view IsNot Nothing
            End Get
        End Property

        Friend ReadOnly Property BoundTable As DataTable
            Get
                If _view IsNot Nothing Then Return _view.Table
                Return _table
            End Get
        End Property

        Private Sub Hook()
            If _view IsNot Nothing Then
                AddHandler _view.ListChanged, AddressOf OnViewChanged
            End If
            Dim t As DataTable = BoundTable
            If t IsNot Nothing Then
                AddHandler t.RowChanged, AddressOf OnTableRowChanged
                AddHandler t.RowDeleted, AddressOf OnTableRowChanged
                AddHandler t.TableCleared, AddressOf OnTableCleared
                AddHandler t.Columns.CollectionChanged, AddressOf OnTableColumnsChanged
            End If
        End Sub

        Private Sub Unhook()
            If _view IsNot Nothing Then
                RemoveHandler _view.ListChanged, AddressOf OnViewChanged
            End If
            Dim t As DataTable = BoundTable
            If t IsNot Nothing Then
                RemoveHandler t.RowChanged, AddressOf OnTableRowChanged
                RemoveHandler t.RowDeleted, AddressOf OnTableRowChanged
                RemoveHandler t.TableCleared, AddressOf OnTableCleared
                RemoveHandler t.Columns.CollectionChanged, AddressOf OnTableColumnsChanged
            End If
        End Sub

        Private Sub OnViewChanged(sender As Object, e As ListChangedEventArgs)
            If e.ListChangedType = ListChangedType.ItemChanged Then
                Invalidate()
            Else
                MarkDataDirty()
            End If
        End Sub

        Private Sub OnTableRowChanged(sender As Object, e As DataRowChangeEventArgs)
            If e.Action = DataRowAction.Change OrElse e.Action = DataRowAction.Commit Then
                Invalidate()
            Else
                MarkDataDirty()
            End If
        End Sub

        Private Sub OnTableCleared(sender As Object, e As DataTableClearEventArgs)
            MarkDataDirty()
        End Sub

        Private Sub OnTableColumnsChanged(sender As Object, e As CollectionChangeEventArgs)
            ' A data column added or removed after binding: columns are rebuilt from the table.
            BuildBoundColumns()
            MarkDataDirty()
        End Sub

        Private Sub MarkDataDirty()
            If _table IsNot Nothing OrElse _view IsNot Nothing Then
                _dataDirty = True
                InvalidateLayout()
            End If
        End Sub

        ''' <summary>One column per data column, named after it; fixed columns are kept.</summary>
        Private Sub BuildBoundColumns()
            Dim t As DataTable = BoundTable
            If t Is Nothing Then Return
            _cols.TruncateTo(_cols.Fixed)
            For Each dc As DataColumn In t.Columns
                Dim col As Column = _cols.AddNew()
                col._name = dc.ColumnName
                col._caption = dc.ColumnName
                col._dataColumn = dc
                col._dataType = dc.DataType
            Next
        End Sub

        ''' <summary>Brings the data rows in line with the bound source (after it changed).</summary>
        Friend Sub EnsureData()
            If Not _dataDirty Then Return
            _dataDirty = False
            Dim source As New List(Of DataRow)
            If _view IsNot Nothing Then
                For i As Integer = 0 To _view.Count - 1
                    source.Add(_view(i).Row)
                Next
            ElseIf _table IsNot Nothing Then
                For Each dr As DataRow In _table.Rows
                    If dr.RowState <> DataRowState.Deleted AndAlso dr.RowState <> DataRowState.Detached Then source.Add(dr)
                Next
            End If
            Dim newMap As New Dictionary(Of DataRow, Row)
            Dim list As New List(Of Row)(source.Count)
            For Each dr As DataRow In source
                Dim r As Row = Nothing
                If Not _rowOfData.TryGetValue(dr, r) OrElse newMap.ContainsKey(dr) Then
                    r = New Row(Me)
                End If
                r._dataRow = dr
                newMap(dr) = r
                list.Add(r)
            Next
            _rowOfData = newMap
            _rows.ReplaceDataRows(list)
            ClampCursor()
            InvalidateLayout()
        End Sub
#End Region

#Region "Cells"
        Friend Function IsFixedCell(row As Integer, col As Integer) As Boolean
            Return row < _rows.Fixed OrElse col < _cols.Fixed
        End Function

        Friend Sub CheckCell(row As Integer, col As Integer)
            If row < 0 OrElse row >= _rows.Count Then Throw New IndexOutOfRangeException("Row index " & row & " is out of range.")
            If col < 0 OrElse col >= _cols.Count Then Throw New IndexOutOfRangeException("Column index " & col & " is out of range.")
        End Sub

        ''' <summary>The raw value of a cell: row 0 of the fixed rows holds the captions, bound cells come from the DataRow.</summary>
        Friend Function GetCellValue(row As Integer, col As Integer) As Object
            EnsureData()
            CheckCell(row, col)
            Dim c As Column = _cols.ItemAt(col)
            If row = 0 AndAlso _rows.Fixed > 0 Then Return c.Caption
            Dim r As Row = _rows.ItemAt(row)
            If r._dataRow IsNot Nothing AndAlso c._dataColumn IsNot Nothing Then
                If r._dataRow.RowState = DataRowState.Deleted OrElse r._dataRow.RowState = DataRowState.Detached Then Return Nothing
                If c._dataColumn.Table Is r._dataRow.Table Then Return r._dataRow(c._dataColumn)
            End If
            Return r.GetStored(c)
        End Function

        Friend Sub SetCellValue(row As Integer, col As Integer, value As Object, Optional raiseChanged As Boolean = True)
            EnsureData()
            CheckCell(row, col)
            Dim c As Column = _cols.ItemAt(col)
            If row = 0 AndAlso _rows.Fixed > 0 Then
                c._caption = If(value Is Nothing OrElse TypeOf value Is DBNull, "", value.ToString())
            Else
                Dim r As Row = _rows.ItemAt(row)
                If r._dataRow IsNot Nothing AndAlso c._dataColumn IsNot Nothing AndAlso c._dataColumn.Table Is r._dataRow.Table Then
                    r._dataRow(c._dataColumn) = ToColumnType(value, c._dataColumn.DataType, True)
                Else
                    Dim t As Type = c._dataType
                    If row < _rows.Fixed OrElse col < _cols.Fixed Then t = Nothing
                    r.SetStored(c, ToColumnType(value, t, False))
                End If
            End If
            If raiseChanged Then OnCellChanged(New RowColEventArgs(row, col))
            Invalidate()
        End Sub

        ''' <summary>Converts a value for a typed column: empty text becomes DBNull (bound) or Nothing; text that does not convert is kept as it is in unbound cells.</summary>
        Private Shared Function ToColumnType(value As Object, t As Type, bound As Boolean) As Object
            If value Is Nothing OrElse TypeOf value Is DBNull Then Return If(bound, CObj(DBNull.Value), Nothing)
            If t Is Nothing OrElse t Is GetType(Object) OrElse t.IsInstanceOfType(value) Then Return value
            If TypeOf value Is String AndAlso DirectCast(value, String).Trim() = "" AndAlso t IsNot GetType(String) Then
                Return If(bound, CObj(DBNull.Value), Nothing)
            End If
            Try
                If t Is GetType(String) Then Return value.ToString()
                If t Is GetType(Boolean) AndAlso TypeOf value Is String Then
                    Dim s As String = DirectCast(value, String).Trim()
                    If s = "√" OrElse s = "是" Then Return True
                    If s = "否" Then Return False
                End If
                If t Is GetType(DateTime) Then Return CDate(value)
                If t Is GetType(Boolean) Then Return CBool(value)
                Return Convert.ChangeType(value, t, Globalization.CultureInfo.CurrentCulture)
            Catch ex As Exception
                If bound Then Throw
                Return value
            End Try
        End Function

        Default Public Property Item(row As Integer, col As Integer) As Object
            Get
                Return GetCellValue(row, col)
            End Get
            Set(value As Object)
                SetCellValue(row, col, value)
            End Set
        End Property

        Default Public Property Item(row As Integer, colName As String) As Object
            Get
                Return GetCellValue(row, _cols.IndexOfOrThrow(colName))
            End Get
            Set(value As Object)
                SetCellValue(row, _cols.IndexOfOrThrow(colName), value)
            End Set
        End Property

        Default Public Property Item(row As Integer, col As Object) As Object
            Get
                Return GetCellValue(row, _cols.IndexOfKey(col))
            End Get
            Set(value As Object)
                SetCellValue(row, _cols.IndexOfKey(col), value)
            End Set
        End Property

        Public Function GetData(row As Integer, col As Integer) As Object
            Return GetCellValue(row, col)
        End Function

        Public Function GetData(row As Integer, colName As String) As Object
            Return GetCellValue(row, _cols.IndexOfOrThrow(colName))
        End Function

        ''' <summary>The cell's text as shown: the column's (or style's) Format applied; Boolean as "True"/"False".</summary>
        Public Function GetDataDisplay(row As Integer, col As Integer) As String
            Return FormatValue(GetCellValue(row, col), row, col)
        End Function

        Public Function GetDataDisplay(row As Integer, colName As String) As String
            Dim c As Integer = _cols.IndexOfOrThrow(colName)
            Return FormatValue(GetCellValue(row, c), row, c)
        End Function

        Friend Function FormatValue(value As Object, row As Integer, col As Integer) As String
            If value Is Nothing OrElse TypeOf value Is DBNull Then Return ""
            Dim c As Column = _cols.ItemAt(col)
            Dim fixedCell As Boolean = IsFixedCell(row, col)
            Dim fmt As String = Nothing
            Dim t As Type = Nothing
            If Not fixedCell Then
                Dim cs As CellStyle = CellOwnStyle(row, col)
                If cs IsNot Nothing AndAlso cs._hasFormat Then fmt = cs._format
                If fmt Is Nothing Then fmt = c._format
                t = c._dataType
            End If
            If TypeOf value Is String Then
                Dim s As String = DirectCast(value, String)
                If String.IsNullOrEmpty(fmt) OrElse t Is Nothing Then Return s
                ' Text in a typed column is shown formatted when it reads as that type.
                If IsNumericType(t) Then
                    Dim d As Double
                    If Double.TryParse(s, Globalization.NumberStyles.Any, Globalization.CultureInfo.CurrentCulture, d) Then Return d.ToString(fmt)
                ElseIf t Is GetType(DateTime) Then
                    Dim dt As DateTime
                    If DateTime.TryParse(s, dt) Then Return dt.ToString(fmt)
                End If
                Return s
            End If
            If TypeOf value Is Boolean Then Return If(CBool(value), "True", "False")
            If Not String.IsNullOrEmpty(fmt) AndAlso TypeOf value Is IFormattable Then
                Try
                    Return DirectCast(value, IFormattable).ToString(fmt, Globalization.CultureInfo.CurrentCulture)
                Catch ex As FormatException
                End Try
            End If
            If TypeOf value Is DateTime Then
                Dim dt As DateTime = DirectCast(value, DateTime)
                If dt.TimeOfDay = TimeSpan.Zero Then Return dt.ToShortDateString()
                Return dt.ToString()
            End If
            If TypeOf value Is Byte() Then Return ""
            Return value.ToString()
        End Function

        Friend Shared Function IsNumericType(t As Type) As Boolean
            Return t Is GetType(Double) OrElse t Is GetType(Single) OrElse t Is GetType(Decimal) OrElse t Is GetType(Integer) OrElse
                   t Is GetType(Long) OrElse t Is GetType(Short) OrElse t Is GetType(Byte) OrElse t Is GetType(UInteger) OrElse
                   t Is GetType(ULong) OrElse t Is GetType(UShort) OrElse t Is GetType(SByte)
        End Function

        ''' <summary>First row at or after rowStart whose cell in col matches value (whole text when fullMatch, else its start); -1 if none.</summary>
        Public Function FindRow(value As Object, rowStart As Integer, col As Integer, caseSensitive As Boolean, fullMatch As Boolean, wrap As Boolean) As Integer
            EnsureData()
            Dim target As String = If(value Is Nothing OrElse TypeOf value Is DBNull, "", value.ToString())
            Dim cmp As StringComparison = If(caseSensitive, StringComparison.Ordinal, StringComparison.OrdinalIgnoreCase)
            Dim n As Integer = _rows.Count
            If rowStart < 0 Then rowStart = 0
            Dim total As Integer = If(wrap, n - _rows.Fixed, n - rowStart)
            Dim r As Integer = rowStart
            For k As Integer = 0 To total - 1
                If r >= n Then
                    If Not wrap Then Exit For
                    r = _rows.Fixed
                End If
                If r >= _rows.Fixed OrElse Not wrap Then
                    Dim v As Object = GetCellValue(r, col)
                    Dim s As String = If(v Is Nothing OrElse TypeOf v Is DBNull, "", v.ToString())
                    If fullMatch Then
                        If String.Equals(s, target, cmp) Then Return r
                    ElseIf s.StartsWith(target, cmp) Then
                        Return r
                    End If
                End If
                r += 1
            Next
            Return -1
        End Function

        Public Function FindRow(value As String, rowStart As Integer, col As Integer, caseSensitive As Boolean) As Integer
            Return FindRow(value, rowStart, col, caseSensitive, True, False)
        End Function

        ''' <summary>Sum (and the other aggregates) of the numeric cells in a range.</summary>
        Public Function Aggregate(func As AggregateEnum, r1 As Integer, c1 As Integer, r2 As Integer, c2 As Integer) As Double
            EnsureData()
            Dim sum As Double = 0, count As Integer = 0
            Dim mx As Double = Double.MinValue, mn As Double = Double.MaxValue
            For r As Integer = Math.Min(r1, r2) To Math.Max(r1, r2)
                For c As Integer = Math.Min(c1, c2) To Math.Max(c1, c2)
                    Dim v As Object = GetCellValue(r, c)
                    If v Is Nothing OrElse TypeOf v Is DBNull OrElse TypeOf v Is Boolean Then Continue For
                    Dim d As Double
                    If TypeOf v Is String Then
                        If Not Double.TryParse(DirectCast(v, String), Globalization.NumberStyles.Any, Globalization.CultureInfo.CurrentCulture, d) Then Continue For
                    ElseIf IsNumericType(v.GetType()) Then
                        d = Convert.ToDouble(v)
                    Else
                        Continue For
                    End If
                    sum += d
                    count += 1
                    mx = Math.Max(mx, d)
                    mn = Math.Min(mn, d)
                Next
            Next
            Select Case func
                Case AggregateEnum.Sum, AggregateEnum.Percent : Return sum
                Case AggregateEnum.Count : Return count
                Case AggregateEnum.Average : Return If(count = 0, 0, sum / count)
                Case AggregateEnum.Max : Return If(count = 0, 0, mx)
                Case AggregateEnum.Min : Return If(count = 0, 0, mn)
                Case Else : Return 0
            End Select
        End Function

        Public Function Aggregate(func As AggregateEnum, rg As CellRange) As Double
            Return Aggregate(func, rg.r1, rg.c1, rg.r2, rg.c2)
        End Function

        Public Sub Clear()
            Clear(ClearFlags.All)
        End Sub

        Public Sub Clear(flags As ClearFlags)
            EnsureData()
            If _rows.Count = 0 OrElse _cols.Count = 0 Then Return
            Clear(flags, 0, 0, _rows.Count - 1, _cols.Count - 1)
        End Sub

        Public Sub Clear(flags As ClearFlags, rg As CellRange)
            Clear(flags, rg.r1, rg.c1, rg.r2, rg.c2)
        End Sub

        ''' <summary>Empties the cells of a range (Content) and/or drops their own styles (Style).</summary>
        Public Sub Clear(flags As ClearFlags, r1 As Integer, c1 As Integer, r2 As Integer, c2 As Integer)
            EnsureData()
            FinishEditing(True)
            For r As Integer = Math.Max(0, Math.Min(r1, r2)) To Math.Min(_rows.Count - 1, Math.Max(r1, r2))
                Dim row As Row = _rows.ItemAt(r)
                For c As Integer = Math.Max(0, Math.Min(c1, c2)) To Math.Min(_cols.Count - 1, Math.Max(c1, c2))
                    If (flags And ClearFlags.Content) <> 0 Then
                        If r = 0 AndAlso _rows.Fixed > 0 Then
                            _cols.ItemAt(c)._caption = ""
                        Else
                            SetCellValue(r, c, Nothing, False)
                        End If
                        row.SetImage(_cols.ItemAt(c), Nothing)
                    End If
                    If (flags And ClearFlags.Style) <> 0 Then row.SetCellStyle(_cols.ItemAt(c), Nothing)
                Next
            Next
            Invalidate()
        End Sub

        ''' <summary>Removes a row (deleting its DataRow when bound).</summary>
        Public Sub RemoveItem(row As Integer)
            _rows.Remove(row)
        End Sub

        Public Sub RemoveItem()
            If _rows.Count > _rows.Fixed Then _rows.Remove(_rows.Count - 1)
        End Sub

        ''' <summary>Writes the grid as text: one line a row, cells as shown, separated by tabs (TextTab) or commas.</summary>
        Public Sub SaveGrid(fileName As String, format As FileFormatEnum, flags As FileFlags, encoding As System.Text.Encoding)
            EnsureData()
            ' TextCustom is written with tabs here. C1FlexGrid takes the separators for TextCustom
            ' from the grid's ClipSeparators.
            Dim sep As String = If(format = FileFormatEnum.TextComma, ",", ControlChars.Tab)
            Dim withFixed As Boolean = (flags And FileFlags.IncludeFixedCells) <> 0
            ' FileFlags.SelectedRowsOnly is never read, so every row is written. C1FlexGrid writes
            ' only the selected rows when that flag is set.
            Dim visibleOnly As Boolean = (flags And FileFlags.VisibleOnly) <> 0
            Using w As New IO.StreamWriter(fileName, False, encoding)
                For r As Integer = If(withFixed, 0, _rows.Fixed) To _rows.Count - 1
                    If visibleOnly AndAlso Not _rows.ItemAt(r).Visible Then Continue For
                    Dim cells As New List(Of String)
                    For c As Integer = If(withFixed, 0, _cols.Fixed) To _cols.Count - 1
                        If visibleOnly AndAlso Not _cols.ItemAt(c).Visible Then Continue For
                        Dim s As String = GetDataDisplay(r, c)
                        If sep = "," AndAlso (s.Contains(",") OrElse s.Contains("""")) Then s = """" & s.Replace("""", """""") & """"
                        cells.Add(s.Replace(ControlChars.Tab, " ").Replace(ControlChars.CrLf, " ").Replace(ControlChars.Lf, " "))
                    Next
                    w.WriteLine(String.Join(sep, cells))
                Next
            End Using
        End Sub

        Public Sub SaveGrid(fileName As String, format As FileFormatEnum, flags As FileFlags)
            SaveGrid(fileName, format, flags, System.Text.Encoding.Default)
        End Sub

        Public Sub SaveGrid(fileName As String, format As FileFormatEnum)
            SaveGrid(fileName, format, FileFlags.None, System.Text.Encoding.Default)
        End Sub
#End Region

#Region "Images"
        Public Sub SetCellImage(row As Integer, col As Integer, newImage As Image)
            EnsureData()
            CheckCell(row, col)
            _rows.ItemAt(row).SetImage(_cols.ItemAt(col), newImage)
            Invalidate()
        End Sub

        Public Function GetCellImage(row As Integer, col As Integer) As Image
            EnsureData()
            CheckCell(row, col)
            Return _rows.ItemAt(row).GetImage(_cols.ItemAt(col))
        End Function
#End Region

#Region "Styles"
        Friend Function CellOwnStyle(row As Integer, col As Integer) As CellStyle
            Return _rows.ItemAt(row).GetCellStyle(_cols.ItemAt(col))
        End Function

        Public Sub SetCellStyle(row As Integer, col As Integer, newStyle As CellStyle)
            EnsureData()
            CheckCell(row, col)
            _rows.ItemAt(row).SetCellStyle(_cols.ItemAt(col), newStyle)
            Invalidate()
        End Sub

        Public Sub SetCellStyle(row As Integer, col As Integer, styleName As String)
            SetCellStyle(row, col, _styles(styleName))
        End Sub

        ''' <summary>The style a cell is drawn with: grid defaults, then its column's, row's and own styles; alignment resolved to Left/Center/Right.</summary>
        Public Function GetCellStyleDisplay(row As Integer, col As Integer) As CellStyle
            EnsureData()
            CheckCell(row, col)
            Dim fixedCell As Boolean = IsFixedCell(row, col)
            Dim c As Column = _cols.ItemAt(col)
            Dim r As Row = _rows.ItemAt(row)
            Dim s As New CellStyle(Nothing, Nothing)
            s.BackColor = If(fixedCell, _styles.Fixed.BackColor, Me.BackColor)
            s.ForeColor = Me.ForeColor
            s.Font = Me.Font
            s.Border.Direction = BorderDirEnum.Both
            s.Border.Color = If(fixedCell, SystemColors.ControlDark, Color.FromArgb(208, 215, 229))
            Dim alignSet As Boolean = False
            If fixedCell Then
                _styles.Fixed.CopyDefinedTo(s)
                If c._hasTextAlignFixed Then s.TextAlign = c._textAlignFixed : alignSet = True
            Else
                _styles.Normal.CopyDefinedTo(s)
                If c._style IsNot Nothing Then c._style.CopyDefinedTo(s) : alignSet = alignSet Or c._style._hasTextAlign
                If c._hasTextAlign Then s.TextAlign = c._textAlign : alignSet = True
            End If
            If r._style IsNot Nothing Then r._style.CopyDefinedTo(s) : alignSet = alignSet Or r._style._hasTextAlign
            Dim own As CellStyle = r.GetCellStyle(c)
            If own IsNot Nothing Then own.CopyDefinedTo(s) : alignSet = alignSet Or own._hasTextAlign
            If Not s._hasDataType AndAlso Not fixedCell AndAlso c._dataType IsNot Nothing Then s.DataType = c._dataType
            If Not s._hasFormat AndAlso Not fixedCell AndAlso c._format IsNot Nothing Then s.Format = c._format
            Dim a As TextAlignEnum = If(alignSet, s.TextAlign, TextAlignEnum.GeneralCenter)
            If Not alignSet AndAlso fixedCell Then a = TextAlignEnum.CenterCenter
            If a >= TextAlignEnum.GeneralTop Then
                Dim t As Type = s.DataType
                Dim v As Object = Nothing
                If t Is Nothing OrElse t Is GetType(Object) Then
                    v = GetCellValue(row, col)
                    If v IsNot Nothing AndAlso Not TypeOf v Is DBNull Then t = v.GetType()
                End If
                If t Is GetType(Boolean) Then
                    a = TextAlignEnum.CenterTop + (a - TextAlignEnum.GeneralTop)
                ElseIf t IsNot Nothing AndAlso (IsNumericType(t) OrElse t Is GetType(DateTime)) Then
                    a = TextAlignEnum.RightTop + (a - TextAlignEnum.GeneralTop)
                Else
                    a = TextAlignEnum.LeftTop + (a - TextAlignEnum.GeneralTop)
                End If
            End If
            s.TextAlign = a
            Return s
        End Function
#End Region

#Region "Ranges and merging"
        Public Function GetCellRange(row As Integer, col As Integer) As CellRange
            Return New CellRange(Me, row, col, row, col)
        End Function

        Public Function GetCellRange(r1 As Integer, c1 As Integer, r2 As Integer, c2 As Integer) As CellRange
            Return New CellRange(Me, r1, c1, r2, c2)
        End Function

        Public Property AllowMerging As AllowMergingEnum
            Get
                Return _allowMerging
            End Get
            Set(value As AllowMergingEnum)
                _allowMerging = value
                Invalidate()
            End Set
        End Property

        Public Function GetMergedRange(row As Integer, col As Integer) As CellRange
            Return GetMergedRange(row, col, True)
        End Function

        ''' <summary>
        ''' The range a cell is drawn merged into. MergedRanges always apply. Otherwise, under the
        ''' AllowMerging mode, neighbouring cells with the same non-empty text join: across a row whose
        ''' AllowMerging is set, else down a column whose AllowMerging is set. FixedOnly and Spill join
        ''' only fixed cells; RestrictAll joins two cells of a column only where every merging column to
        ''' the left also has equal cells (and likewise across a row, for merging rows above); Free joins
        ''' any. Fixed and scrolling parts never join each other.
        ''' </summary>
        Public Function GetMergedRange(row As Integer, col As Integer, clip As Boolean) As CellRange
            ' The clip argument is ignored here, so the range is not cut to the visible area as it
            ' is in C1FlexGrid.
            EnsureData()
            Dim single_ As New CellRange(Me, row, col, row, col)
            If row < 0 OrElse col < 0 OrElse row >= _rows.Count OrElse col >= _cols.Count Then Return single_
            For i As Integer = 0 To _merged.Count - 1
                Dim m As CellRange = _merged(i)
                ' A range reaching past the grid (职员信息 merges rows 0-7 for its photo whatever the row count)
                ' covers only the cells that exist.
                If m.Contains(row, col) Then Return New CellRange(Me, m.TopRow, m.LeftCol, Math.Min(m.BottomRow, _rows.Count - 1), Math.Min(m.RightCol, _cols.Count - 1))
            Next
            Dim mode As AllowMergingEnum = _allowMerging
            If mode = AllowMergingEnum.None OrElse mode = AllowMergingEnum.Custom Then Return single_
            ' Spill is treated like FixedOnly, joining only equal fixed cells. In C1FlexGrid,
            ' Spill lets long text run on into empty neighbouring cells instead.
            Dim fixedOnly As Boolean = (mode = AllowMergingEnum.FixedOnly OrElse mode = AllowMergingEnum.Spill)
            If fixedOnly AndAlso Not IsFixedCell(row, col) Then Return single_
            Dim text As String = GetDataDisplay(row, col)
            If text = "" Then Return single_
            ' Only RestrictAll checks the neighbouring merging rows or columns. RestrictRows and
            ' RestrictCols join cells just as Free does here, without the restriction C1FlexGrid
            ' applies in those modes.
            Dim restrict As Boolean = (mode = AllowMergingEnum.RestrictAll)
            ' Across the row.
            If _rows.ItemAt(row)._allowMerging Then
                Dim colRegionFixed As Boolean = col < _cols.Fixed
                Dim c1 As Integer = col, c2 As Integer = col
                Do While c1 - 1 >= 0 AndAlso (c1 - 1 < _cols.Fixed) = colRegionFixed AndAlso CanJoinAcross(row, c1 - 1, text, restrict, fixedOnly)
                    c1 -= 1
                Loop
                Do While c2 + 1 < _cols.Count AndAlso (c2 + 1 < _cols.Fixed) = colRegionFixed AndAlso CanJoinAcross(row, c2, text, restrict, fixedOnly, True)
                    c2 += 1
                Loop
                If c1 <> c2 Then Return New CellRange(Me, row, c1, row, c2)
            End If
            ' Down the column.
            If _cols.ItemAt(col)._allowMerging Then
                Dim rowRegionFixed As Boolean = row < _rows.Fixed
                Dim r1 As Integer = row, r2 As Integer = row
                Do While r1 - 1 >= 0 AndAlso (r1 - 1 < _rows.Fixed) = rowRegionFixed AndAlso CanJoinDown(r1 - 1, col, text, restrict, fixedOnly)
                    r1 -= 1
                Loop
                Do While r2 + 1 < _rows.Count AndAlso (r2 + 1 < _rows.Fixed) = rowRegionFixed AndAlso CanJoinDown(r2, col, text, restrict, fixedOnly, True)
                    r2 += 1
                Loop
                If r1 <> r2 Then Return New CellRange(Me, r1, col, r2, col)
            End If
            Return single_
        End Function

        ' Whether cell (row, c) joins (row, c + 1) [forward] or (row, c) joins text of its right neighbour [backward check].
        Private Function CanJoinAcross(row As Integer, c As Integer, text As String, restrict As Boolean, fixedOnly As Boolean, Optional forward As Boolean = False) As Boolean
            Dim other As Integer = If(forward, c + 1, c)
            If fixedOnly AndAlso Not IsFixedCell(row, other) Then Return False
            If GetDataDisplay(row, other) <> text Then Return False
            If restrict Then
                For j As Integer = 0 To row - 1
                    If _rows.ItemAt(j)._allowMerging AndAlso GetDataDisplay(j, c) <> GetDataDisplay(j, c + 1) Then Return False
                Next
            End If
            Return True
        End Function

        Private Function CanJoinDown(r As Integer, col As Integer, text As String, restrict As Boolean, fixedOnly As Boolean, Optional forward As Boolean = False) As Boolean
            Dim other As Integer = If(forward, r + 1, r)
            If fixedOnly AndAlso Not IsFixedCell(other, col) Then Return False
            If GetDataDisplay(other, col) <> text Then Return False
            If restrict Then
                For k As Integer = 0 To col - 1
                    If _cols.ItemAt(k)._allowMerging AndAlso GetDataDisplay(r, k) <> GetDataDisplay(r + 1, k) Then Return False
                Next
            End If
            Return True
        End Function
#End Region

#Region "Events"
        Public Event RowColChange As EventHandler
        Public Event SelChange As EventHandler
        Public Event EnterCell As EventHandler
        Public Event LeaveCell As EventHandler
        Public Event BeforeRowColChange As RangeEventHandler
        Public Event AfterSelChange As RangeEventHandler
        Public Event BeforeScroll As RangeEventHandler
        Public Event CellChanged As RowColEventHandler
        Public Event AfterResizeColumn As RowColEventHandler
        Public Event StartEdit As RowColEventHandler
        Public Event AfterEdit As RowColEventHandler
        Public Event LeaveEdit As RowColEventHandler
        Public Event KeyDownEdit As KeyEditEventHandler

        Protected Overridable Sub OnRowColChange(e As EventArgs)
            RaiseEvent RowColChange(Me, e)
        End Sub
        Protected Overridable Sub OnSelChange(e As EventArgs)
            RaiseEvent SelChange(Me, e)
        End Sub
        Protected Overridable Sub OnEnterCell(e As EventArgs)
            RaiseEvent EnterCell(Me, e)
        End Sub
        Protected Overridable Sub OnLeaveCell(e As EventArgs)
            RaiseEvent LeaveCell(Me, e)
        End Sub
        Protected Overridable Sub OnBeforeRowColChange(e As RangeEventArgs)
            RaiseEvent BeforeRowColChange(Me, e)
        End Sub
        Protected Overridable Sub OnAfterSelChange(e As RangeEventArgs)
            RaiseEvent AfterSelChange(Me, e)
        End Sub
        Protected Overridable Sub OnBeforeScroll(e As RangeEventArgs)
            RaiseEvent BeforeScroll(Me, e)
        End Sub
        Protected Overridable Sub OnCellChanged(e As RowColEventArgs)
            RaiseEvent CellChanged(Me, e)
        End Sub
        Protected Overridable Sub OnAfterResizeColumn(e As RowColEventArgs)
            RaiseEvent AfterResizeColumn(Me, e)
        End Sub
        Protected Overridable Sub OnStartEdit(e As RowColEventArgs)
            RaiseEvent StartEdit(Me, e)
        End Sub
        Protected Overridable Sub OnAfterEdit(e As RowColEventArgs)
            RaiseEvent AfterEdit(Me, e)
        End Sub
        Protected Overridable Sub OnLeaveEdit(e As RowColEventArgs)
            RaiseEvent LeaveEdit(Me, e)
        End Sub
        Protected Overridable Sub OnKeyDownEdit(e As KeyEditEventArgs)
            RaiseEvent KeyDownEdit(Me, e)
        End Sub
#End Region

        Public Property AllowEditing As Boolean
            Get
                Return _allowEditing
            End Get
            Set(value As Boolean)
                _allowEditing = value
            End Set
        End Property

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then Unhook()
            MyBase.Dispose(disposing)
        End Sub
    End Class
End Namespace

Namespace C1.Win.C1FlexGrid.Util
    ' The page range a print job asks for; a file importing this namespace compares it with
    ' PrinterSettings.PrintRange, so the values are System.Drawing.Printing's.
    Public Enum PrintRange
        AllPages = Drawing.Printing.PrintRange.AllPages
        SomePages = Drawing.Printing.PrintRange.SomePages
        Selection = Drawing.Printing.PrintRange.Selection
        CurrentPage = Drawing.Printing.PrintRange.CurrentPage
    End Enum
End Namespace

Namespace C1.Win.C1FlexGrid.Util.BaseControls
    Public Enum BorderStyleEnum
        None = 0
        FixedSingle = 1
        Fixed3D = 2
        Light3D = 3
        XpThemes = 4
    End Enum
End Namespace
