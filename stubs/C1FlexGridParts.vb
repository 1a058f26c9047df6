' Stand-in for ComponentOne's C1.Win.C1FlexGrid (see C1FlexGrid.vb): rows, columns, their collections,
' cell styles, cell ranges and the grid's event arguments.

Imports System.Drawing
Imports System.Windows.Forms

Namespace C1.Win.C1FlexGrid

#Region "Rows and columns"
    ''' <summary>What rows and columns share.</summary>
    Public MustInherit Class RowCol
        Friend ReadOnly _grid As C1FlexGrid
        Friend _visible As Boolean = True
        Friend _allowEditing As Boolean = True
        Friend _allowMerging As Boolean
        Friend _style As CellStyle

        Friend Sub New(grid As C1FlexGrid)
            _grid = grid
        End Sub

        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                If _visible <> value Then
                    _visible = value
                    _grid.InvalidateLayout()
                End If
            End Set
        End Property

        Public Property AllowEditing As Boolean
            Get
                Return _allowEditing
            End Get
            Set(value As Boolean)
                _allowEditing = value
            End Set
        End Property

        Public Property AllowMerging As Boolean
            Get
                Return _allowMerging
            End Get
            Set(value As Boolean)
                _allowMerging = value
                _grid.Invalidate()
            End Set
        End Property

        Public MustOverride Property DataType As Type
        Public MustOverride ReadOnly Property Index As Integer

        ''' <summary>The row's or column's own style (Nothing until StyleNew or Style is set).</summary>
        Public Property Style As CellStyle
            Get
                Return _style
            End Get
            Set(value As CellStyle)
                _style = value
                _grid.Invalidate()
            End Set
        End Property

        ''' <summary>The row's or column's own style, created when missing.</summary>
        Public ReadOnly Property StyleNew As CellStyle
            Get
                If _style Is Nothing OrElse _style._name IsNot Nothing Then
                    Dim s As New CellStyle(_grid, Nothing)
                    If _style IsNot Nothing Then _style.CopyDefinedTo(s)
                    _style = s
                End If
                Return _style
            End Get
        End Property
    End Class

    Public Class Row
        Inherits RowCol

        Friend _height As Integer = -1
        Friend _dataRow As DataRow
        Private _cells As Dictionary(Of Column, Object)
        Private _cellStyles As Dictionary(Of Column, CellStyle)
        Private _images As Dictionary(Of Column, Image)
        Private _dataType As Type

        Friend Sub New(grid As C1FlexGrid)
            MyBase.New(grid)
        End Sub

        Public Overrides ReadOnly Property Index As Integer
            Get
                Return _grid._rows.IndexOfRow(Me)
            End Get
        End Property

        Public Overrides Property DataType As Type
            Get
                Return _dataType
            End Get
            Set(value As Type)
                _dataType = value
            End Set
        End Property

        ''' <summary>Height in pixels; -1 means Rows.DefaultSize; 0 hides the row.</summary>
        Public Property Height As Integer
            Get
                Return If(_height < 0, _grid._rows.DefaultSize, _height)
            End Get
            Set(value As Integer)
                _height = value
                _grid.InvalidateLayout()
            End Set
        End Property

        ''' <summary>A bound row's DataRow (Nothing for fixed or unbound rows).</summary>
        Public ReadOnly Property DataSource As Object
            Get
                Return _dataRow
            End Get
        End Property

        Default Public Property Item(col As Integer) As Object
            Get
                Return _grid.GetCellValue(Index, col)
            End Get
            Set(value As Object)
                _grid.SetCellValue(Index, col, value)
            End Set
        End Property

        Default Public Property Item(colName As String) As Object
            Get
                Return _grid.GetCellValue(Index, _grid._cols.IndexOfOrThrow(colName))
            End Get
            Set(value As Object)
                _grid.SetCellValue(Index, _grid._cols.IndexOfOrThrow(colName), value)
            End Set
        End Property

        ''' <summary>A column given as an Object (a number or a name read from data).</summary>
        Default Public Property Item(col As Object) As Object
            Get
                Return _grid.GetCellValue(Index, _grid._cols.IndexOfKey(col))
            End Get
            Set(value As Object)
                _grid.SetCellValue(Index, _grid._cols.IndexOfKey(col), value)
            End Set
        End Property

        ''' <summary>Moves this row to another index (with its cells and styles).</summary>
        Public Sub Move(newIndex As Integer)
            _grid._rows.Move(Index, newIndex)
        End Sub

        Friend Function GetStored(c As Column) As Object
            Return Lookup(_cells, c)
        End Function

        Friend Sub SetStored(c As Column, value As Object)
            Store(_cells, c, value)
        End Sub

        Friend Function GetCellStyle(c As Column) As CellStyle
            Return Lookup(_cellStyles, c)
        End Function

        Friend Sub SetCellStyle(c As Column, s As CellStyle)
            Store(_cellStyles, c, s)
        End Sub

        Friend Function GetImage(c As Column) As Image
            Return Lookup(_images, c)
        End Function

        Friend Sub SetImage(c As Column, img As Image)
            Store(_images, c, img)
        End Sub

        ''' <summary>A column's entry in one of the row's per-cell tables (a table is made only when a cell needs it).</summary>
        Private Shared Function Lookup(Of T As Class)(d As Dictionary(Of Column, T), c As Column) As T
            Dim v As T = Nothing
            If d IsNot Nothing AndAlso d.TryGetValue(c, v) Then Return v
            Return Nothing
        End Function

        Private Shared Sub Store(Of T As Class)(ByRef d As Dictionary(Of Column, T), c As Column, value As T)
            If value Is Nothing Then
                If d IsNot Nothing Then d.Remove(c)
            Else
                If d Is Nothing Then d = New Dictionary(Of Column, T)
                d(c) = value
            End If
        End Sub

        Friend ReadOnly Property HasImages As Boolean
            Get
                Return _images IsNot Nothing AndAlso _images.Count > 0
            End Get
        End Property
    End Class

    Public Class Column
        Inherits RowCol

        Friend _name As String
        Friend _caption As String
        Friend _width As Integer = -1
        Friend _dataType As Type
        Friend _dataColumn As DataColumn
        Friend _format As String
        Friend _textAlign As TextAlignEnum
        Friend _hasTextAlign As Boolean
        Friend _textAlignFixed As TextAlignEnum
        Friend _hasTextAlignFixed As Boolean
        Friend _digitWidth As Integer
        Private _editor As Control

        Friend Sub New(grid As C1FlexGrid)
            MyBase.New(grid)
        End Sub

        Public Overrides ReadOnly Property Index As Integer
            Get
                Return _grid._cols.IndexOfColumn(Me)
            End Get
        End Property

        Public Property Name As String
            Get
                Return If(_name, "")
            End Get
            Set(value As String)
                _name = value
            End Set
        End Property

        ''' <summary>Header text: the cell of this column in row 0 when there are fixed rows.</summary>
        Public Property Caption As String
            Get
                Return If(_caption, "")
            End Get
            Set(value As String)
                _caption = value
                _grid.Invalidate()
            End Set
        End Property

        ''' <summary>Width in pixels (Cols.DefaultSize until set).</summary>
        Public Property Width As Integer
            Get
                Return If(_width < 0, _grid._cols.DefaultSize, _width)
            End Get
            Set(value As Integer)
                _width = value
                _grid.InvalidateLayout()
            End Set
        End Property

        ''' <summary>Width on screen: 0 when hidden.</summary>
        Public ReadOnly Property WidthDisplay As Integer
            Get
                Return If(_visible, Width, 0)
            End Get
        End Property

        ''' <summary>Type of the column's values (the data column's type when bound; Object when never set).</summary>
        Public Overrides Property DataType As Type
            Get
                Return If(_dataType, GetType(Object))
            End Get
            Set(value As Type)
                _dataType = value
                _grid.Invalidate()
            End Set
        End Property

        Public Property Format As String
            Get
                Return If(_format, "")
            End Get
            Set(value As String)
                _format = If(String.IsNullOrEmpty(value), Nothing, value)
                _grid.Invalidate()
            End Set
        End Property

        Public Property TextAlign As TextAlignEnum
            Get
                Return If(_hasTextAlign, _textAlign, TextAlignEnum.GeneralCenter)
            End Get
            Set(value As TextAlignEnum)
                _textAlign = value
                _hasTextAlign = True
                _grid.Invalidate()
            End Set
        End Property

        Public Property TextAlignFixed As TextAlignEnum
            Get
                Return If(_hasTextAlignFixed, _textAlignFixed, TextAlignEnum.CenterCenter)
            End Get
            Set(value As TextAlignEnum)
                _textAlignFixed = value
                _hasTextAlignFixed = True
                _grid.Invalidate()
            End Set
        End Property

        ''' <summary>The control that edits this column's cells (any Control; Nothing for the grid's own text box).</summary>
        Public Property Editor As Control
            Get
                Return _editor
            End Get
            Set(value As Control)
                If _editor IsNot value Then
                    _grid.EditorReplaced(Me, _editor)
                    _editor = value
                    If value IsNot Nothing Then _grid.PrepareHostedEditor(value)
                End If
            End Set
        End Property

        ''' <summary>Moves this column to another index (its cells go with it).</summary>
        Public Sub Move(newIndex As Integer)
            _grid._cols.Move(Index, newIndex)
        End Sub

        Public Property ComboList As String = ""
        Public Property AllowSorting As Boolean = True
        Public Property AllowResizing As Boolean = True
        Public Property AllowDragging As Boolean = True
        Public Property ImageAlign As ImageAlignEnum = ImageAlignEnum.LeftCenter

        Public Overrides Function ToString() As String
            Return Name
        End Function
    End Class

    Public Class RowCollection
        Implements IEnumerable

        Private ReadOnly _grid As C1FlexGrid
        Friend _list As New List(Of Row)
        Private _fixed As Integer
        Private _defaultSize As Integer = 20
        Private _minSize As Integer
        Private _maxSize As Integer
        Private _frozen As Integer
        Private _indexCache As Dictionary(Of Row, Integer)

        Friend Sub New(grid As C1FlexGrid)
            _grid = grid
        End Sub

        Friend Sub Changed()
            _indexCache = Nothing
            _grid.InvalidateLayout()
        End Sub

        Friend Function IndexOfRow(r As Row) As Integer
            _grid.EnsureData()
            If _indexCache Is Nothing Then
                _indexCache = New Dictionary(Of Row, Integer)(_list.Count)
                For i As Integer = 0 To _list.Count - 1
                    _indexCache(_list(i)) = i
                Next
            End If
            Dim idx As Integer
            If _indexCache.TryGetValue(r, idx) Then Return idx
            Return -1
        End Function

        Friend Function ItemAt(index As Integer) As Row
            Return _list(index)
        End Function

        ''' <summary>Number of rows, fixed rows included. Setting it adds or removes rows at the end (bound: data rows).</summary>
        Public Property Count As Integer
            Get
                _grid.EnsureData()
                Return _list.Count
            End Get
            Set(value As Integer)
                _grid.EnsureData()
                If value < 0 Then value = 0
                If _grid.IsBound Then
                    If value < _fixed Then Fixed = value
                    Do While _list.Count < value
                        _grid.AddDataRow(-1)
                        _grid.EnsureData()
                    Loop
                    Do While _list.Count > value AndAlso _list.Count > _fixed
                        Remove(_list.Count - 1)
                        _grid.EnsureData()
                    Loop
                Else
                    If value = _list.Count Then Return
                    _grid.FinishEditing(True)
                    Do While _list.Count < value
                        _list.Add(New Row(_grid))
                    Loop
                    If _list.Count > value Then _list.RemoveRange(value, _list.Count - value)
                    If _fixed > value Then _fixed = value
                    Changed()
                    _grid.ClampCursor()
                End If
            End Set
        End Property

        ''' <summary>Number of fixed (header) rows at the top. Bound: adding fixed rows keeps every data row.</summary>
        Public Property Fixed As Integer
            Get
                Return _fixed
            End Get
            Set(value As Integer)
                If value < 0 Then value = 0
                If _grid.IsBound Then
                    _grid.EnsureData()
                    Do While _fixed < value
                        _list.Insert(_fixed, New Row(_grid))
                        _fixed += 1
                    Loop
                    Do While _fixed > value
                        _list.RemoveAt(_fixed - 1)
                        _fixed -= 1
                    Loop
                Else
                    _fixed = value
                    Do While _list.Count < _fixed
                        _list.Add(New Row(_grid))
                    Loop
                End If
                Changed()
                _grid.ClampCursor()
            End Set
        End Property

        Public Property Frozen As Integer
            Get
                Return _frozen
            End Get
            Set(value As Integer)
                _frozen = Math.Max(0, value)
                Changed()
            End Set
        End Property

        Public Property DefaultSize As Integer
            Get
                Return _defaultSize
            End Get
            Set(value As Integer)
                _defaultSize = value
                Changed()
            End Set
        End Property

        Public Property MinSize As Integer
            Get
                Return _minSize
            End Get
            Set(value As Integer)
                _minSize = value
                Changed()
            End Set
        End Property

        Public Property MaxSize As Integer
            Get
                Return _maxSize
            End Get
            Set(value As Integer)
                _maxSize = value
                Changed()
            End Set
        End Property

        Default Public ReadOnly Property Item(index As Integer) As Row
            Get
                _grid.EnsureData()
                If index < 0 OrElse index >= _list.Count Then Throw New IndexOutOfRangeException("Row index " & index & " is out of range.")
                Return _list(index)
            End Get
        End Property

        ''' <summary>Replaces the data rows (bound mode), keeping the fixed rows.</summary>
        Friend Sub ReplaceDataRows(data As List(Of Row))
            Dim fixedRows As List(Of Row) = _list.GetRange(0, Math.Min(_fixed, _list.Count))
            Do While fixedRows.Count < _fixed
                fixedRows.Add(New Row(_grid))
            Loop
            _list = fixedRows
            _list.AddRange(data)
            Changed()
        End Sub

        ''' <summary>Adds a row at the end (bound: a new data row).</summary>
        Public Function Add() As Row
            _grid.EnsureData()
            If _grid.IsBound Then
                _grid.AddDataRow(-1)
                _grid.EnsureData()
                Return _list(_list.Count - 1)
            End If
            Dim r As New Row(_grid)
            _list.Add(r)
            Changed()
            Return r
        End Function

        ''' <summary>Inserts an empty row before index (bound: a new data row at that place).</summary>
        Public Function Insert(index As Integer) As Row
            _grid.EnsureData()
            _grid.FinishEditing(True)
            If index < 0 Then index = 0
            If index > _list.Count Then index = _list.Count
            If _grid.IsBound AndAlso index >= _fixed Then
                _grid.AddDataRow(index - _fixed)
                _grid.EnsureData()
                Return _list(Math.Min(index, _list.Count - 1))
            End If
            Dim r As New Row(_grid)
            _list.Insert(index, r)
            If index < _fixed Then _fixed += 1
            Changed()
            _grid.ShiftCursorForInsert(index)
            Return r
        End Function

        ''' <summary>Removes a row (bound: deletes its DataRow).</summary>
        Public Sub Remove(index As Integer)
            _grid.EnsureData()
            If index < 0 OrElse index >= _list.Count Then Throw New IndexOutOfRangeException("Row index " & index & " is out of range.")
            _grid.FinishEditing(True)
            Dim r As Row = _list(index)
            If r._dataRow IsNot Nothing Then
                r._dataRow.Delete()
                _grid.EnsureData()
                Return
            End If
            _list.RemoveAt(index)
            If index < _fixed Then _fixed -= 1
            Changed()
            _grid.ShiftCursorForRemove(index)
        End Sub

        Public Sub Remove(r As Row)
            Remove(r.Index)
        End Sub

        Public Sub RemoveRange(index As Integer, count As Integer)
            For i As Integer = 1 To count
                Remove(index)
            Next
        End Sub

        ''' <summary>Moves a row to another index, with its cells and styles (bound rows exchange their data values).</summary>
        Public Sub Move(oldIndex As Integer, newIndex As Integer)
            _grid.EnsureData()
            If oldIndex = newIndex Then Return
            If oldIndex < 0 OrElse oldIndex >= _list.Count OrElse newIndex < 0 OrElse newIndex >= _list.Count Then Throw New IndexOutOfRangeException("Row index is out of range.")
            _grid.FinishEditing(False)
            Dim r As Row = _list(oldIndex)
            If r._dataRow IsNot Nothing AndAlso _grid._table IsNot Nothing Then
                ' The table's row order is the grid's: shift the values along the rows in between.
                ShiftDataValues(oldIndex, newIndex)
                Return
            End If
            _list.RemoveAt(oldIndex)
            _list.Insert(newIndex, r)
            Changed()
        End Sub

        Private Sub ShiftDataValues(oldIndex As Integer, newIndex As Integer)
            Dim stepDir As Integer = If(newIndex > oldIndex, 1, -1)
            Dim moving() As Object = _list(oldIndex)._dataRow.ItemArray
            Dim i As Integer = oldIndex
            Do While i <> newIndex
                _list(i)._dataRow.ItemArray = _list(i + stepDir)._dataRow.ItemArray
                i += stepDir
            Loop
            _list(newIndex)._dataRow.ItemArray = moving
            _grid.Invalidate()
        End Sub

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            _grid.EnsureData()
            Return _list.GetEnumerator()
        End Function
    End Class

    Public Class ColumnCollection
        Implements IEnumerable

        Private ReadOnly _grid As C1FlexGrid
        Private _list As New List(Of Column)
        Private _fixed As Integer
        Private _frozen As Integer
        Private _defaultSize As Integer = 75

        Friend Sub New(grid As C1FlexGrid)
            _grid = grid
        End Sub

        Friend Function ItemAt(index As Integer) As Column
            Return _list(index)
        End Function

        Friend Function IndexOfColumn(c As Column) As Integer
            Return _list.IndexOf(c)
        End Function

        Friend Function AddNew() As Column
            Dim c As New Column(_grid)
            _list.Add(c)
            _grid.InvalidateLayout()
            Return c
        End Function

        Friend Sub TruncateTo(n As Integer)
            If _list.Count > n Then _list.RemoveRange(n, _list.Count - n)
            _grid.InvalidateLayout()
        End Sub

        Public Property Count As Integer
            Get
                Return _list.Count
            End Get
            Set(value As Integer)
                If value < 0 Then value = 0
                _grid.FinishEditing(True)
                Do While _list.Count < value
                    _list.Add(New Column(_grid))
                Loop
                If _list.Count > value Then _list.RemoveRange(value, _list.Count - value)
                If _fixed > value Then _fixed = value
                _grid.InvalidateLayout()
                _grid.ClampCursor()
            End Set
        End Property

        Public Property Fixed As Integer
            Get
                Return _fixed
            End Get
            Set(value As Integer)
                _fixed = Math.Max(0, value)
                Do While _list.Count < _fixed
                    _list.Add(New Column(_grid))
                Loop
                _grid.InvalidateLayout()
                _grid.ClampCursor()
            End Set
        End Property

        ''' <summary>Number of scrolling columns, after the fixed ones, that stay in view when scrolling across.</summary>
        Public Property Frozen As Integer
            Get
                Return _frozen
            End Get
            Set(value As Integer)
                _frozen = Math.Max(0, value)
                _grid.InvalidateLayout()
            End Set
        End Property

        Public Property DefaultSize As Integer
            Get
                Return _defaultSize
            End Get
            Set(value As Integer)
                _defaultSize = value
                _grid.InvalidateLayout()
            End Set
        End Property

        Default Public ReadOnly Property Item(index As Integer) As Column
            Get
                If index < 0 OrElse index >= _list.Count Then Throw New IndexOutOfRangeException("Column index " & index & " is out of range.")
                Return _list(index)
            End Get
        End Property

        Default Public ReadOnly Property Item(name As String) As Column
            Get
                Return _list(IndexOfOrThrow(name))
            End Get
        End Property

        Default Public ReadOnly Property Item(key As Object) As Column
            Get
                Return _list(IndexOfKey(key))
            End Get
        End Property

        ''' <summary>Index of the column with this name; -1 when there is none.</summary>
        Public Function IndexOf(name As String) As Integer
            If name Is Nothing Then Return -1
            For i As Integer = 0 To _list.Count - 1
                If String.Equals(_list(i)._name, name, StringComparison.OrdinalIgnoreCase) Then Return i
            Next
            Return -1
        End Function

        Public Function IndexOf(key As Object) As Integer
            If key Is Nothing OrElse TypeOf key Is DBNull Then Return -1
            If TypeOf key Is Column Then Return _list.IndexOf(DirectCast(key, Column))
            Return IndexOf(key.ToString())
        End Function

        Public Function Contains(name As String) As Boolean
            Return IndexOf(name) >= 0
        End Function

        Friend Function IndexOfOrThrow(name As String) As Integer
            Dim i As Integer = IndexOf(name)
            If i < 0 Then Throw New ArgumentException("Column '" & name & "' not found.")
            Return i
        End Function

        ''' <summary>A column given as a number or as a name.</summary>
        Friend Function IndexOfKey(key As Object) As Integer
            If key Is Nothing OrElse TypeOf key Is DBNull Then Throw New ArgumentException("No column given.")
            If TypeOf key Is String Then Return IndexOfOrThrow(DirectCast(key, String))
            If TypeOf key Is Column Then Return _list.IndexOf(DirectCast(key, Column))
            If C1FlexGrid.IsNumericType(key.GetType()) Then
                Dim i As Integer = CInt(key)
                If i < 0 OrElse i >= _list.Count Then Throw New IndexOutOfRangeException("Column index " & i & " is out of range.")
                Return i
            End If
            Return IndexOfOrThrow(key.ToString())
        End Function

        Public Sub Move(oldIndex As Integer, newIndex As Integer)
            If oldIndex = newIndex Then Return
            If oldIndex < 0 OrElse oldIndex >= _list.Count OrElse newIndex < 0 OrElse newIndex >= _list.Count Then Throw New IndexOutOfRangeException("Column index is out of range.")
            _grid.FinishEditing(False)
            Dim c As Column = _list(oldIndex)
            _list.RemoveAt(oldIndex)
            _list.Insert(newIndex, c)
            _grid.InvalidateLayout()
        End Sub

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _list.GetEnumerator()
        End Function
    End Class
#End Region

#Region "Styles"
    Public Class CellBorder
        Private ReadOnly _owner As CellStyle
        Friend _direction As BorderDirEnum
        Friend _hasDirection As Boolean
        Friend _color As Color
        Friend _hasColor As Boolean

        Friend Sub New(owner As CellStyle)
            _owner = owner
        End Sub

        ''' <summary>Which grid lines a cell draws: Both (right and bottom), Horizontal (bottom) or Vertical (right).</summary>
        Public Property Direction As BorderDirEnum
            Get
                Return _direction
            End Get
            Set(value As BorderDirEnum)
                _direction = value
                _hasDirection = True
                _owner.Changed()
            End Set
        End Property

        Public Property Color As Color
            Get
                Return _color
            End Get
            Set(value As Color)
                _color = value
                _hasColor = True
                _owner.Changed()
            End Set
        End Property
    End Class

    ''' <summary>A set of display settings; only the elements that were set override the ones underneath.</summary>
    Public Class CellStyle
        Friend _grid As C1FlexGrid
        Friend _name As String
        Friend _backColor As Color, _hasBackColor As Boolean
        Friend _foreColor As Color, _hasForeColor As Boolean
        Friend _font As Font, _hasFont As Boolean
        Friend _textAlign As TextAlignEnum, _hasTextAlign As Boolean
        Friend _imageAlign As ImageAlignEnum, _hasImageAlign As Boolean
        Friend _dataType As Type, _hasDataType As Boolean
        Friend _format As String, _hasFormat As Boolean
        Friend _wordWrap As Boolean, _hasWordWrap As Boolean
        Private ReadOnly _border As CellBorder

        Friend Sub New(grid As C1FlexGrid, name As String)
            _grid = grid
            _name = name
            _border = New CellBorder(Me)
        End Sub

        Friend Sub Changed()
            If _grid IsNot Nothing Then _grid.Invalidate()
        End Sub

        Public ReadOnly Property Name As String
            Get
                Return _name
            End Get
        End Property

        ''' <summary>
        ''' The getter returns the stored field even when BackColor was never set, so an unset color
        ''' reads as Color.Empty here, whereas in the real C1FlexGrid an element a style does not
        ''' define is taken from its parent style, such as Normal.
        ''' </summary>
        Public Property BackColor As Color
            Get
                Return _backColor
            End Get
            Set(value As Color)
                _backColor = value : _hasBackColor = True : Changed()
            End Set
        End Property

        Public Property ForeColor As Color
            Get
                Return _foreColor
            End Get
            Set(value As Color)
                _foreColor = value : _hasForeColor = True : Changed()
            End Set
        End Property

        Public Property Font As Font
            Get
                Return _font
            End Get
            Set(value As Font)
                _font = value : _hasFont = value IsNot Nothing : Changed()
            End Set
        End Property

        Public Property TextAlign As TextAlignEnum
            Get
                Return _textAlign
            End Get
            Set(value As TextAlignEnum)
                _textAlign = value : _hasTextAlign = True : Changed()
            End Set
        End Property

        Public Property ImageAlign As ImageAlignEnum
            Get
                Return _imageAlign
            End Get
            Set(value As ImageAlignEnum)
                _imageAlign = value : _hasImageAlign = True : Changed()
            End Set
        End Property

        ''' <summary>Type of the cells' values; Boolean shows a check box.</summary>
        Public Property DataType As Type
            Get
                Return _dataType
            End Get
            Set(value As Type)
                _dataType = value : _hasDataType = value IsNot Nothing : Changed()
            End Set
        End Property

        Public Property Format As String
            Get
                Return If(_format, "")
            End Get
            Set(value As String)
                _format = value : _hasFormat = Not String.IsNullOrEmpty(value) : Changed()
            End Set
        End Property

        Public Property WordWrap As Boolean
            Get
                Return _wordWrap
            End Get
            Set(value As Boolean)
                _wordWrap = value : _hasWordWrap = True : Changed()
            End Set
        End Property

        Public ReadOnly Property Border As CellBorder
            Get
                Return _border
            End Get
        End Property

        ''' <summary>Forgets the given elements, so the ones underneath show again.</summary>
        Public Sub Clear(flags As StyleElementFlags)
            If (flags And StyleElementFlags.BackColor) <> 0 Then _hasBackColor = False
            If (flags And StyleElementFlags.ForeColor) <> 0 Then _hasForeColor = False
            If (flags And StyleElementFlags.Font) <> 0 Then _hasFont = False
            If (flags And StyleElementFlags.TextAlign) <> 0 Then _hasTextAlign = False
            If (flags And StyleElementFlags.ImageAlign) <> 0 Then _hasImageAlign = False
            If (flags And StyleElementFlags.DataType) <> 0 Then _hasDataType = False
            If (flags And StyleElementFlags.Format) <> 0 Then _hasFormat = False
            If (flags And StyleElementFlags.WordWrap) <> 0 Then _hasWordWrap = False
            If (flags And StyleElementFlags.Border) <> 0 Then _border._hasDirection = False : _border._hasColor = False
            Changed()
        End Sub

        Public Sub Clear()
            Clear(StyleElementFlags.All)
        End Sub

        Friend Sub CopyDefinedTo(t As CellStyle)
            If _hasBackColor Then t._backColor = _backColor : t._hasBackColor = True
            If _hasForeColor Then t._foreColor = _foreColor : t._hasForeColor = True
            If _hasFont Then t._font = _font : t._hasFont = True
            If _hasTextAlign Then t._textAlign = _textAlign : t._hasTextAlign = True
            If _hasImageAlign Then t._imageAlign = _imageAlign : t._hasImageAlign = True
            If _hasDataType Then t._dataType = _dataType : t._hasDataType = True
            If _hasFormat Then t._format = _format : t._hasFormat = True
            If _hasWordWrap Then t._wordWrap = _wordWrap : t._hasWordWrap = True
            If _border._hasDirection Then t.Border._direction = _border._direction : t.Border._hasDirection = True
            If _border._hasColor Then t.Border._color = _border._color : t.Border._hasColor = True
        End Sub

        Public Overrides Function ToString() As String
            Return If(_name, "")
        End Function
    End Class

    ''' <summary>Named styles. Add returns the existing style when the name is taken.</summary>
    Public Class CellStyleCollection
        Implements IEnumerable

        Private ReadOnly _grid As C1FlexGrid
        Private ReadOnly _map As New Dictionary(Of String, CellStyle)(StringComparer.OrdinalIgnoreCase)

        Friend Sub New(grid As C1FlexGrid)
            _grid = grid
            ' Only six built-in styles are created in this stub, and only Fixed and Highlight get
            ' colors, whereas the real grid also creates built-in styles such as EmptyArea,
            ' Frozen, NewRow, Search, GrandTotal and Subtotal0 to Subtotal5.
            Add("Normal")
            Add("Fixed").BackColor = SystemColors.Control
            Dim h As CellStyle = Add("Highlight")
            h.BackColor = SystemColors.Highlight
            h.ForeColor = SystemColors.HighlightText
            Add("Focus")
            Add("Alternate")
            Add("Editor")
        End Sub

        Public Function Add(name As String) As CellStyle
            Dim s As CellStyle = Nothing
            If _map.TryGetValue(name, s) Then Return s
            s = New CellStyle(_grid, name)
            _map(name) = s
            Return s
        End Function

        Public Function Add(name As String, basedOn As CellStyle) As CellStyle
            Dim exists As Boolean = _map.ContainsKey(name)
            Dim s As CellStyle = Add(name)
            If Not exists AndAlso basedOn IsNot Nothing Then basedOn.CopyDefinedTo(s)
            Return s
        End Function

        Default Public ReadOnly Property Item(name As String) As CellStyle
            Get
                Dim s As CellStyle = Nothing
                _map.TryGetValue(name, s)
                Return s
            End Get
        End Property

        Public Function Contains(name As String) As Boolean
            Return _map.ContainsKey(name)
        End Function

        Public ReadOnly Property Count As Integer
            Get
                Return _map.Count
            End Get
        End Property

        Public ReadOnly Property Normal As CellStyle
            Get
                Return _map("Normal")
            End Get
        End Property

        Public ReadOnly Property Fixed As CellStyle
            Get
                Return _map("Fixed")
            End Get
        End Property

        Public ReadOnly Property Highlight As CellStyle
            Get
                Return _map("Highlight")
            End Get
        End Property

        Public ReadOnly Property Focus As CellStyle
            Get
                Return _map("Focus")
            End Get
        End Property

        Public ReadOnly Property Alternate As CellStyle
            Get
                Return _map("Alternate")
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _map.Values.GetEnumerator()
        End Function
    End Class
#End Region

#Region "Ranges"
    ''' <summary>A block of cells r1..r2 x c1..c2 of one grid.</summary>
    Public Structure CellRange
        Public r1 As Integer
        Public c1 As Integer
        Public r2 As Integer
        Public c2 As Integer
        Private _grid As C1FlexGrid

        Friend Sub New(grid As C1FlexGrid, row1 As Integer, col1 As Integer, row2 As Integer, col2 As Integer)
            _grid = grid
            r1 = row1 : c1 = col1 : r2 = row2 : c2 = col2
        End Sub

        Public ReadOnly Property TopRow As Integer
            Get
                Return Math.Min(r1, r2)
            End Get
        End Property

        Public ReadOnly Property BottomRow As Integer
            Get
                Return Math.Max(r1, r2)
            End Get
        End Property

        Public ReadOnly Property LeftCol As Integer
            Get
                Return Math.Min(c1, c2)
            End Get
        End Property

        Public ReadOnly Property RightCol As Integer
            Get
                Return Math.Max(c1, c2)
            End Get
        End Property

        Public ReadOnly Property IsSingleCell As Boolean
            Get
                Return r1 = r2 AndAlso c1 = c2
            End Get
        End Property

        Public ReadOnly Property IsValid As Boolean
            Get
                Return _grid IsNot Nothing AndAlso TopRow >= 0 AndAlso LeftCol >= 0 AndAlso BottomRow < _grid._rows.Count AndAlso RightCol < _grid._cols.Count
            End Get
        End Property

        Public Function Contains(row As Integer, col As Integer) As Boolean
            Return row >= TopRow AndAlso row <= BottomRow AndAlso col >= LeftCol AndAlso col <= RightCol
        End Function

        Public Sub Normalize()
            Dim t As Integer
            If r1 > r2 Then t = r1 : r1 = r2 : r2 = t
            If c1 > c2 Then t = c1 : c1 = c2 : c2 = t
        End Sub

        ''' <summary>The style of the range's cells: gives each cell the one style.</summary>
        Public Property Style As CellStyle
            Get
                If _grid Is Nothing OrElse Not IsValid Then Return Nothing
                Return _grid.CellOwnStyle(TopRow, LeftCol)
            End Get
            Set(value As CellStyle)
                If _grid Is Nothing Then Return
                For r As Integer = Math.Max(0, TopRow) To Math.Min(_grid._rows.Count - 1, BottomRow)
                    For c As Integer = Math.Max(0, LeftCol) To Math.Min(_grid._cols.Count - 1, RightCol)
                        _grid._rows.ItemAt(r).SetCellStyle(_grid._cols.ItemAt(c), value)
                    Next
                Next
                _grid.Invalidate()
            End Set
        End Property

        ''' <summary>A style of the range's own (a single cell keeps the one it has), given to every cell in it.</summary>
        Public ReadOnly Property StyleNew As CellStyle
            Get
                If _grid Is Nothing Then Throw New InvalidOperationException("The range belongs to no grid.")
                _grid.EnsureData()
                _grid.CheckCell(TopRow, LeftCol)
                _grid.CheckCell(BottomRow, RightCol)
                Dim current As CellStyle = _grid.CellOwnStyle(TopRow, LeftCol)
                If IsSingleCell AndAlso current IsNot Nothing AndAlso current._name Is Nothing Then Return current
                Dim s As New CellStyle(_grid, Nothing)
                If current IsNot Nothing AndAlso IsSingleCell Then current.CopyDefinedTo(s)
                Me.Style = s
                Return s
            End Get
        End Property

        ''' <summary>The top-left cell's value; setting it fills every cell.</summary>
        Public Property Data As Object
            Get
                Return _grid.GetCellValue(TopRow, LeftCol)
            End Get
            Set(value As Object)
                For r As Integer = TopRow To BottomRow
                    For c As Integer = LeftCol To RightCol
                        _grid.SetCellValue(r, c, value)
                    Next
                Next
            End Set
        End Property

        Public Property Image As Image
            Get
                Return _grid.GetCellImage(TopRow, LeftCol)
            End Get
            Set(value As Image)
                _grid.SetCellImage(TopRow, LeftCol, value)
            End Set
        End Property
    End Structure

    ''' <summary>Ranges that are always drawn merged (MergedRanges).</summary>
    Public Class CellRangeCollection
        Implements IEnumerable

        Private ReadOnly _grid As C1FlexGrid
        Private ReadOnly _list As New List(Of CellRange)

        Friend Sub New(grid As C1FlexGrid)
            _grid = grid
        End Sub

        Public Function Add(rg As CellRange) As Integer
            _list.Add(rg)
            _grid.Invalidate()
            Return _list.Count - 1
        End Function

        Public Function Add(r1 As Integer, c1 As Integer, r2 As Integer, c2 As Integer) As Integer
            Return Add(_grid.GetCellRange(r1, c1, r2, c2))
        End Function

        Public ReadOnly Property Count As Integer
            Get
                Return _list.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(index As Integer) As CellRange
            Get
                Return _list(index)
            End Get
        End Property

        Public Sub RemoveAt(index As Integer)
            _list.RemoveAt(index)
            _grid.Invalidate()
        End Sub

        Public Sub Clear()
            _list.Clear()
            _grid.Invalidate()
        End Sub

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _list.GetEnumerator()
        End Function
    End Class
#End Region

#Region "Event arguments"
    Public Class RowColEventArgs
        Inherits EventArgs

        Public Sub New(row As Integer, col As Integer)
            Me.Row = row
            Me.Col = col
        End Sub

        Public ReadOnly Property Row As Integer
        Public ReadOnly Property Col As Integer
        Public Property Cancel As Boolean
    End Class

    Public Class RangeEventArgs
        Inherits EventArgs

        Public Sub New(oldRange As CellRange, newRange As CellRange)
            Me.OldRange = oldRange
            Me.NewRange = newRange
        End Sub

        Public ReadOnly Property OldRange As CellRange
        Public ReadOnly Property NewRange As CellRange
        Public Property Cancel As Boolean
    End Class

    Public Class KeyEditEventArgs
        Inherits KeyEventArgs

        Public Sub New(row As Integer, col As Integer, keyData As Keys)
            MyBase.New(keyData)
            Me.Row = row
            Me.Col = col
        End Sub

        Public ReadOnly Property Row As Integer
        Public ReadOnly Property Col As Integer
    End Class

    Public Delegate Sub RowColEventHandler(sender As Object, e As RowColEventArgs)
    Public Delegate Sub RangeEventHandler(sender As Object, e As RangeEventArgs)
    Public Delegate Sub KeyEditEventHandler(sender As Object, e As KeyEditEventArgs)
#End Region
End Namespace
