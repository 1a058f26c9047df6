' Stand-in for ComponentOne's C1.Win.C1FlexGrid (see C1FlexGrid.vb): the grid on screen — layout,
' drawing of the visible cells only, scrolling, selection and navigation, mouse and keys, in-cell
' editing with the grid's own text box or any hosted Control (Cols(i).Editor).

Imports System.Drawing
Imports System.Windows.Forms
Imports GridRow = C1.Win.C1FlexGrid.Row

Namespace C1.Win.C1FlexGrid

    Partial Public Class C1FlexGrid

        ''' <summary>
        ''' Lays out, paints and drives the on-screen grid. EnsureLayout turns row heights and
        ''' column widths into running pixel offsets in _rowPos and _colPos, whose last entry holds
        ''' the total, and UpdateScrollBars fits the data rectangle and scroll bars around those
        ''' totals. Hit testing, painting and scrolling binary-search the same offset arrays, and
        ''' fixed and frozen rows and columns stay unscrolled. Cursor and selection moves go through
        ''' DoSelect, which ends any edit, raises the cell events and scrolls the far corner into
        ''' view. Editing puts the built-in text box or a column's hosted control over the cell and
        ''' writes its value back in FinishEditing; setters mostly mark the layout dirty and
        ''' invalidate, so the next paint or query rebuilds it.
        ''' </summary>
        Private _vbar As VScrollBar
        Private _hbar As HScrollBar
        Private _sx As Integer, _sy As Integer
        Private _layoutDirty As Boolean = True
        Private _rowPos() As Integer = {0}
        Private _colPos() As Integer = {0}
        Private _dataRect As Rectangle
        Private _fixedRowsShown As Integer, _fixedColsShown As Integer

        Private _row As Integer = -1, _col As Integer = -1, _rowSel As Integer = -1, _colSel As Integer = -1
        Private _selectionMode As SelectionModeEnum = SelectionModeEnum.Default
        Private _focusRect As FocusRectEnum = FocusRectEnum.Light
        Private _highLight As HighLightEnum = HighLightEnum.Always
        Private _scrollBars As ScrollBars = ScrollBars.Both
        Private _borderStyle As Util.BaseControls.BorderStyleEnum = Util.BaseControls.BorderStyleEnum.FixedSingle
        Private _extendLastCol As Boolean

        Private Sub InitView()
            _vbar = New VScrollBar With {.Visible = False, .TabStop = False, .Cursor = Cursors.Default}
            _hbar = New HScrollBar With {.Visible = False, .TabStop = False, .Cursor = Cursors.Default}
            AddHandler _vbar.Scroll, AddressOf OnBarScroll
            AddHandler _hbar.Scroll, AddressOf OnBarScroll
            Controls.Add(_vbar)
            Controls.Add(_hbar)
            _textEditor = New TextBox With {.Visible = False, .BorderStyle = Windows.Forms.BorderStyle.None, .TabStop = False}
            Controls.Add(_textEditor)
            HookEditor(_textEditor)
        End Sub

#Region "Display properties"
        Public Property SelectionMode As SelectionModeEnum
            Get
                Return _selectionMode
            End Get
            Set(value As SelectionModeEnum)
                _selectionMode = value
                Invalidate()
            End Set
        End Property

        Public Property FocusRect As FocusRectEnum
            Get
                Return _focusRect
            End Get
            Set(value As FocusRectEnum)
                _focusRect = value
                Invalidate()
            End Set
        End Property

        Public Property HighLight As HighLightEnum
            Get
                Return _highLight
            End Get
            Set(value As HighLightEnum)
                _highLight = value
                Invalidate()
            End Set
        End Property

        Public Property ScrollBars As ScrollBars
            Get
                Return _scrollBars
            End Get
            Set(value As ScrollBars)
                _scrollBars = value
                InvalidateLayout()
            End Set
        End Property

        Public Property BorderStyle As Util.BaseControls.BorderStyleEnum
            Get
                Return _borderStyle
            End Get
            Set(value As Util.BaseControls.BorderStyleEnum)
                _borderStyle = value
                InvalidateLayout()
            End Set
        End Property

        ''' <summary>The last visible column widens to fill the grid.</summary>
        Public Property ExtendLastCol As Boolean
            Get
                Return _extendLastCol
            End Get
            Set(value As Boolean)
                _extendLastCol = value
                InvalidateLayout()
            End Set
        End Property

        Protected Overrides ReadOnly Property DefaultSize As Size
            Get
                Return New Size(240, 150)
            End Get
        End Property
#End Region

#Region "Layout"
        Friend Sub InvalidateLayout()
            _layoutDirty = True
            Invalidate()
        End Sub

        Friend Function RowHeightDisplay(r As GridRow) As Integer
            If Not r._visible Then Return 0
            If r._height = 0 Then Return 0
            Dim h As Integer = If(r._height < 0, _rows.DefaultSize, r._height)
            If _rows.MinSize > 0 AndAlso h < _rows.MinSize Then h = _rows.MinSize
            If _rows.MaxSize > 0 AndAlso h > _rows.MaxSize Then h = _rows.MaxSize
            Return h
        End Function

        Private Function DefaultRowHeight() As Integer
            Dim h As Integer = _rows.DefaultSize
            If _rows.MinSize > 0 AndAlso h < _rows.MinSize Then h = _rows.MinSize
            If _rows.MaxSize > 0 AndAlso h > _rows.MaxSize Then h = _rows.MaxSize
            Return Math.Max(1, h)
        End Function

        Private Sub EnsureLayout()
            EnsureData()
            If Not _layoutDirty Then Return
            _layoutDirty = False
            Dim n As Integer = _rows.Count
            ReDim _rowPos(n)
            Dim acc As Integer = 0
            For i As Integer = 0 To n - 1
                _rowPos(i) = acc
                acc += RowHeightDisplay(_rows.ItemAt(i))
            Next
            _rowPos(n) = acc
            Dim m As Integer = _cols.Count
            ReDim _colPos(m)
            acc = 0
            For i As Integer = 0 To m - 1
                _colPos(i) = acc
                acc += _cols.ItemAt(i).WidthDisplay
            Next
            _colPos(m) = acc
            _fixedRowsShown = Math.Min(n, _rows.Fixed + _rows.Frozen)
            _fixedColsShown = Math.Min(m, _cols.Fixed + _cols.Frozen)
            UpdateScrollBars()
            If _extendLastCol AndAlso m > 0 AndAlso _colPos(m) < _dataRect.Width Then
                Dim last As Integer = m - 1
                Do While last > 0 AndAlso _cols.ItemAt(last).WidthDisplay = 0
                    last -= 1
                Loop
                Dim extra As Integer = _dataRect.Width - _colPos(m)
                For i As Integer = last + 1 To m
                    _colPos(i) += extra
                Next
            End If
        End Sub

        Private Function BorderWidth() As Integer
            Return If(_borderStyle = Util.BaseControls.BorderStyleEnum.None, 0, 1)
        End Function

        Private Sub UpdateScrollBars()
            Dim b As Integer = BorderWidth()
            Dim inner As New Rectangle(b, b, Math.Max(0, ClientSize.Width - 2 * b), Math.Max(0, ClientSize.Height - 2 * b))
            Dim totalH As Integer = _rowPos(_rowPos.Length - 1)
            Dim totalW As Integer = _colPos(_colPos.Length - 1)
            Dim vw As Integer = SystemInformation.VerticalScrollBarWidth
            Dim hh As Integer = SystemInformation.HorizontalScrollBarHeight
            Dim allowV As Boolean = (_scrollBars And ScrollBars.Vertical) <> 0
            Dim allowH As Boolean = (_scrollBars And ScrollBars.Horizontal) <> 0
            Dim needV As Boolean = False, needH As Boolean = False
            For pass As Integer = 1 To 2
                needV = allowV AndAlso totalH > inner.Height - If(needH, hh, 0)
                needH = allowH AndAlso totalW > inner.Width - If(needV, vw, 0)
            Next
            _dataRect = New Rectangle(inner.X, inner.Y, Math.Max(0, inner.Width - If(needV, vw, 0)), Math.Max(0, inner.Height - If(needH, hh, 0)))
            Dim fixedH As Integer = _rowPos(_fixedRowsShown)
            Dim fixedW As Integer = _colPos(_fixedColsShown)
            Dim viewH As Integer = Math.Max(1, _dataRect.Height - fixedH)
            Dim viewW As Integer = Math.Max(1, _dataRect.Width - fixedW)
            Dim contentH As Integer = totalH - fixedH
            Dim contentW As Integer = totalW - fixedW
            _sy = Math.Max(0, Math.Min(_sy, contentH - viewH))
            _sx = Math.Max(0, Math.Min(_sx, contentW - viewW))
            If needV Then
                _vbar.SetBounds(inner.Right - vw, inner.Y, vw, _dataRect.Height)
                _vbar.Minimum = 0
                _vbar.Maximum = Math.Max(0, contentH - 1)
                _vbar.LargeChange = viewH
                _vbar.SmallChange = DefaultRowHeight()
                _vbar.Value = Math.Min(_sy, Math.Max(0, _vbar.Maximum))
                _vbar.Enabled = contentH > viewH
            End If
            If needH Then
                _hbar.SetBounds(inner.X, inner.Bottom - hh, _dataRect.Width, hh)
                _hbar.Minimum = 0
                _hbar.Maximum = Math.Max(0, contentW - 1)
                _hbar.LargeChange = viewW
                _hbar.SmallChange = 20
                _hbar.Value = Math.Min(_sx, Math.Max(0, _hbar.Maximum))
                _hbar.Enabled = contentW > viewW
            End If
            If _vbar.Visible <> needV Then _vbar.Visible = needV
            If _hbar.Visible <> needH Then _hbar.Visible = needH
        End Sub

        Protected Overrides Sub OnResize(e As EventArgs)
            FinishEditing(False)
            MyBase.OnResize(e)
            InvalidateLayout()
        End Sub

        Protected Overrides Sub OnFontChanged(e As EventArgs)
            MyBase.OnFontChanged(e)
            InvalidateLayout()
        End Sub

        ''' <summary>Screen rectangle of a block of cells (may lie partly outside the grid).</summary>
        Private Function RangeRect(r1 As Integer, c1 As Integer, r2 As Integer, c2 As Integer) As Rectangle
            Dim offY As Integer = If(r1 < _fixedRowsShown, 0, _sy)
            Dim offX As Integer = If(c1 < _fixedColsShown, 0, _sx)
            Dim x As Integer = _dataRect.Left + _colPos(c1) - offX
            Dim y As Integer = _dataRect.Top + _rowPos(r1) - offY
            Return New Rectangle(x, y, _colPos(c2 + 1) - _colPos(c1), _rowPos(r2 + 1) - _rowPos(r1))
        End Function

        ''' <summary>Screen rectangle of a cell (its merged block).</summary>
        Public Function GetCellRect(row As Integer, col As Integer) As Rectangle
            EnsureLayout()
            Dim m As CellRange = GetMergedRange(row, col)
            Return RangeRect(m.TopRow, m.LeftCol, m.BottomRow, m.RightCol)
        End Function

        ' Largest index i in [lo, hi] with pos(i) <= v < pos(i + 1); -1 when none.
        Private Shared Function FindIndex(pos() As Integer, v As Integer, lo As Integer, hi As Integer) As Integer
            If hi < lo OrElse v < pos(lo) OrElse v >= pos(hi + 1) Then Return -1
            Dim a As Integer = lo, b As Integer = hi
            Do While a < b
                Dim mid As Integer = (a + b + 1) \ 2
                If pos(mid) <= v Then a = mid Else b = mid - 1
            Loop
            Return a
        End Function

        Private Function HitRow(y As Integer) As Integer
            Dim ry As Integer = y - _dataRect.Top
            If ry < 0 OrElse y >= _dataRect.Bottom Then Return -1
            If ry < _rowPos(_fixedRowsShown) Then Return FindIndex(_rowPos, ry, 0, _fixedRowsShown - 1)
            Return FindIndex(_rowPos, ry + _sy, _fixedRowsShown, _rows.Count - 1)
        End Function

        Private Function HitCol(x As Integer) As Integer
            Dim rx As Integer = x - _dataRect.Left
            If rx < 0 OrElse x >= _dataRect.Right Then Return -1
            If rx < _colPos(_fixedColsShown) Then Return FindIndex(_colPos, rx, 0, _fixedColsShown - 1)
            Return FindIndex(_colPos, rx + _sx, _fixedColsShown, _cols.Count - 1)
        End Function
#End Region

#Region "Scrolling"
        ''' <summary>Scroll offset as a point with negative coordinates (0,0 = top left).</summary>
        Public Property ScrollPosition As Point
            Get
                EnsureLayout()
                Return New Point(-_sx, -_sy)
            End Get
            Set(value As Point)
                ScrollTo(-value.X, -value.Y, False)
            End Set
        End Property

        ''' <summary>First scrolling row in view.</summary>
        Public Property TopRow As Integer
            Get
                EnsureLayout()
                Dim r As Integer = FindIndex(_rowPos, _rowPos(_fixedRowsShown) + _sy, _fixedRowsShown, _rows.Count - 1)
                Return If(r < 0, _fixedRowsShown, r)
            End Get
            Set(value As Integer)
                EnsureLayout()
                If value < _fixedRowsShown OrElse value >= _rows.Count Then Return
                ScrollTo(_sx, _rowPos(value) - _rowPos(_fixedRowsShown), False)
            End Set
        End Property

        ''' <summary>Last scrolling row in view.</summary>
        Public ReadOnly Property BottomRow As Integer
            Get
                EnsureLayout()
                Dim r As Integer = FindIndex(_rowPos, _sy + _dataRect.Height - 1, _fixedRowsShown, _rows.Count - 1)
                Return If(r < 0, _rows.Count - 1, r)
            End Get
        End Property

        Public Property LeftCol As Integer
            Get
                EnsureLayout()
                Dim c As Integer = FindIndex(_colPos, _colPos(_fixedColsShown) + _sx, _fixedColsShown, _cols.Count - 1)
                Return If(c < 0, _fixedColsShown, c)
            End Get
            Set(value As Integer)
                EnsureLayout()
                If value < _fixedColsShown OrElse value >= _cols.Count Then Return
                ScrollTo(_colPos(value) - _colPos(_fixedColsShown), _sy, False)
            End Set
        End Property

        Private _scrollNotifying As Boolean

        ''' <summary>Scrolls to the given offsets. A scroll the user causes raises BeforeScroll first; it is dropped when the handler cancels it or scrolls by itself.</summary>
        Private Sub ScrollTo(x As Integer, y As Integer, fromUser As Boolean)
            EnsureLayout()
            Dim contentH As Integer = _rowPos(_rows.Count) - _rowPos(_fixedRowsShown)
            Dim contentW As Integer = _colPos(_cols.Count) - _colPos(_fixedColsShown)
            Dim viewH As Integer = Math.Max(1, _dataRect.Height - _rowPos(_fixedRowsShown))
            Dim viewW As Integer = Math.Max(1, _dataRect.Width - _colPos(_fixedColsShown))
            x = Math.Max(0, Math.Min(x, contentW - viewW))
            y = Math.Max(0, Math.Min(y, contentH - viewH))
            If x = _sx AndAlso y = _sy Then Return
            If fromUser AndAlso Not _scrollNotifying Then
                Dim e As New RangeEventArgs(VisibleRange(_sx, _sy), VisibleRange(x, y))
                Dim beforeX As Integer = _sx, beforeY As Integer = _sy
                _scrollNotifying = True
                Try
                    OnBeforeScroll(e)
                Finally
                    _scrollNotifying = False
                End Try
                If e.Cancel OrElse beforeX <> _sx OrElse beforeY <> _sy Then
                    SyncBars()
                    Return
                End If
            End If
            FinishEditing(False)
            _sx = x
            _sy = y
            SyncBars()
            Invalidate()
        End Sub

        Private Function VisibleRange(x As Integer, y As Integer) As CellRange
            Dim fixedH As Integer = _rowPos(_fixedRowsShown), fixedW As Integer = _colPos(_fixedColsShown)
            Dim r1 As Integer = FindIndex(_rowPos, fixedH + y, _fixedRowsShown, _rows.Count - 1)
            Dim r2 As Integer = FindIndex(_rowPos, y + _dataRect.Height - 1, _fixedRowsShown, _rows.Count - 1)
            Dim c1 As Integer = FindIndex(_colPos, fixedW + x, _fixedColsShown, _cols.Count - 1)
            Dim c2 As Integer = FindIndex(_colPos, x + _dataRect.Width - 1, _fixedColsShown, _cols.Count - 1)
            If r2 < 0 Then r2 = _rows.Count - 1
            If c2 < 0 Then c2 = _cols.Count - 1
            Return New CellRange(Me, r1, c1, r2, c2)
        End Function

        Private Sub SyncBars()
            If _vbar.Visible AndAlso _vbar.Value <> _sy Then _vbar.Value = Math.Max(_vbar.Minimum, Math.Min(_sy, _vbar.Maximum))
            If _hbar.Visible AndAlso _hbar.Value <> _sx Then _hbar.Value = Math.Max(_hbar.Minimum, Math.Min(_sx, _hbar.Maximum))
        End Sub

        Private Sub OnBarScroll(sender As Object, e As ScrollEventArgs)
            If e.Type = ScrollEventType.EndScroll Then Return
            If sender Is _vbar Then
                ScrollTo(_sx, e.NewValue, True)
            Else
                ScrollTo(e.NewValue, _sy, True)
            End If
            e.NewValue = If(sender Is _vbar, _sy, _sx)
        End Sub

        Protected Overrides Sub OnMouseWheel(e As MouseEventArgs)
            MyBase.OnMouseWheel(e)
            EnsureLayout()
            If Not _vbar.Visible Then Return
            Dim lines As Integer = -Math.Sign(e.Delta) * Math.Max(1, SystemInformation.MouseWheelScrollLines)
            ScrollTo(_sx, _sy + lines * DefaultRowHeight(), True)
        End Sub

        ''' <summary>Scrolls so that a cell is in view.</summary>
        Public Sub ShowCell(row As Integer, col As Integer)
            EnsureVisible(row, col, False)
        End Sub

        Private Sub EnsureVisible(row As Integer, col As Integer, fromUser As Boolean)
            EnsureLayout()
            Dim nx As Integer = _sx, ny As Integer = _sy
            Dim fixedH As Integer = _rowPos(_fixedRowsShown), fixedW As Integer = _colPos(_fixedColsShown)
            If row >= _fixedRowsShown AndAlso row < _rows.Count Then
                Dim top As Integer = _rowPos(row) - fixedH, bottom As Integer = _rowPos(row + 1) - fixedH
                Dim viewH As Integer = _dataRect.Height - fixedH
                If top < ny Then
                    ny = top
                ElseIf bottom > ny + viewH Then
                    ny = Math.Min(top, bottom - viewH)
                End If
            End If
            If col >= _fixedColsShown AndAlso col < _cols.Count Then
                Dim left As Integer = _colPos(col) - fixedW, right As Integer = _colPos(col + 1) - fixedW
                Dim viewW As Integer = _dataRect.Width - fixedW
                If left < nx Then
                    nx = left
                ElseIf right > nx + viewW Then
                    nx = Math.Min(left, right - viewW)
                End If
            End If
            ScrollTo(nx, ny, fromUser)
        End Sub
#End Region

#Region "Selection"
        Public Property Row As Integer
            Get
                EnsureData()
                Return _row
            End Get
            Set(value As Integer)
                EnsureData()
                Dim c As Integer = If(_col < 0, FirstCol(), _col)
                DoSelect(value, c, value, c, False)
            End Set
        End Property

        Public Property Col As Integer
            Get
                EnsureData()
                Return _col
            End Get
            Set(value As Integer)
                EnsureData()
                Dim r As Integer = If(_row < 0, FirstRow(), _row)
                DoSelect(r, value, r, value, False)
            End Set
        End Property

        Public Property RowSel As Integer
            Get
                EnsureData()
                Return _rowSel
            End Get
            Set(value As Integer)
                EnsureData()
                DoSelect(_row, _col, value, _colSel, False)
            End Set
        End Property

        Public Property ColSel As Integer
            Get
                EnsureData()
                Return _colSel
            End Get
            Set(value As Integer)
                EnsureData()
                DoSelect(_row, _col, _rowSel, value, False)
            End Set
        End Property

        Public Overloads Sub [Select](row As Integer, col As Integer)
            DoSelect(row, col, row, col, False)
        End Sub

        Public Overloads Sub [Select](row As Integer, col As Integer, show As Boolean)
            DoSelect(row, col, row, col, Not show)
        End Sub

        Public Overloads Sub [Select](r1 As Integer, c1 As Integer, r2 As Integer, c2 As Integer)
            DoSelect(r1, c1, r2, c2, False)
        End Sub

        Public Overloads Sub [Select](rg As CellRange)
            DoSelect(rg.r1, rg.c1, rg.r2, rg.c2, False)
        End Sub

        Public ReadOnly Property Selection As CellRange
            Get
                EnsureData()
                Dim rg As New CellRange(Me, _row, _col, _rowSel, _colSel)
                If IsRowMode() AndAlso _cols.Count > 0 Then rg.c1 = _cols.Fixed : rg.c2 = _cols.Count - 1
                Return rg
            End Get
        End Property

        Private Function IsRowMode() As Boolean
            Return _selectionMode = SelectionModeEnum.Row OrElse _selectionMode = SelectionModeEnum.RowRange OrElse _selectionMode = SelectionModeEnum.ListBox
        End Function

        Private Function FirstRow() As Integer
            Return If(_rows.Count > _rows.Fixed, _rows.Fixed, -1)
        End Function

        Private Function FirstCol() As Integer
            For c As Integer = _cols.Fixed To _cols.Count - 1
                If _cols.ItemAt(c)._visible Then Return c
            Next
            Return If(_cols.Count > _cols.Fixed, _cols.Fixed, -1)
        End Function

        ''' <summary>
        ''' Moves the cursor (Row, Col) and the selection's far corner (RowSel, ColSel). Ends a cell edit
        ''' first; BeforeRowColChange may cancel the move. Then LeaveCell, RowColChange, SelChange,
        ''' AfterSelChange and EnterCell, and the cursor is scrolled into view.
        ''' </summary>
        Private Function DoSelect(newRow As Integer, newCol As Integer, newRowSel As Integer, newColSel As Integer, noScroll As Boolean) As Boolean
            EnsureData()
            newRow = ClampRow(newRow)
            newRowSel = ClampRow(newRowSel)
            newCol = ClampColumn(newCol)
            newColSel = ClampColumn(newColSel)
            If newRow < 0 Then newRowSel = -1
            If newCol < 0 Then newColSel = -1
            Dim cursorChanged As Boolean = newRow <> _row OrElse newCol <> _col
            Dim selChanged As Boolean = cursorChanged OrElse newRowSel <> _rowSel OrElse newColSel <> _colSel
            If Not selChanged Then Return True
            If _editing AndAlso Not FinishEditing(False) Then Return False
            ' No BeforeSelChange is raised here, so a handler can cancel a cursor move through
            ' BeforeRowColChange but not a change of the selected block. C1FlexGrid raises
            ' BeforeSelChange, which can cancel the selection change.
            Dim oldSel As CellRange = Selection
            Dim hadCell As Boolean = _row >= 0 AndAlso _col >= 0
            If cursorChanged AndAlso hadCell Then
                Dim e As New RangeEventArgs(New CellRange(Me, _row, _col, _row, _col), New CellRange(Me, newRow, newCol, newRow, newCol))
                OnBeforeRowColChange(e)
                If e.Cancel Then Invalidate() : Return False
            End If
            If cursorChanged AndAlso hadCell Then OnLeaveCell(EventArgs.Empty)
            _row = ClampRow(newRow) : _col = ClampColumn(newCol)
            _rowSel = ClampRow(newRowSel) : _colSel = ClampColumn(newColSel)
            If Not noScroll AndAlso _row >= 0 Then EnsureVisible(_rowSel, _colSel, True)
            Invalidate()
            If cursorChanged Then OnRowColChange(EventArgs.Empty)
            OnSelChange(EventArgs.Empty)
            OnAfterSelChange(New RangeEventArgs(oldSel, Selection))
            If cursorChanged AndAlso _row >= 0 AndAlso _col >= 0 Then OnEnterCell(EventArgs.Empty)
            Return True
        End Function

        Private Shared Function ClampIndex(i As Integer, count As Integer) As Integer
            If count = 0 OrElse i < 0 Then Return -1
            Return Math.Min(i, count - 1)
        End Function

        ' The cursor is on a scrolling row (or -1 when there is none).
        Private Function ClampRow(i As Integer) As Integer
            If i < 0 OrElse _rows.Count <= _rows.Fixed Then Return -1
            Return Math.Max(_rows.Fixed, Math.Min(i, _rows.Count - 1))
        End Function

        Private Function ClampColumn(i As Integer) As Integer
            If i < 0 OrElse _cols.Count = 0 Then Return -1
            If _cols.Count <= _cols.Fixed Then Return Math.Min(i, _cols.Count - 1)
            Return Math.Max(_cols.Fixed, Math.Min(i, _cols.Count - 1))
        End Function

        ''' <summary>Puts the cursor on a cell; with raise, as a user move (events), else silently.</summary>
        Friend Sub SetCursor(row As Integer, col As Integer, raise As Boolean)
            If raise Then
                DoSelect(row, col, row, col, False)
            Else
                _row = ClampRow(row) : _col = ClampColumn(col)
                _rowSel = _row : _colSel = _col
                Invalidate()
            End If
        End Sub

        ''' <summary>Keeps the cursor inside the grid after rows or columns went away.</summary>
        Friend Sub ClampCursor()
            If _rows Is Nothing OrElse _cols Is Nothing Then Return
            Dim n As Integer = _rows.Count, m As Integer = _cols.Count
            If _row >= n Then _row = If(n > _rows.Fixed, n - 1, -1)
            If _row >= 0 AndAlso _row < _rows.Fixed Then _row = If(n > _rows.Fixed, _rows.Fixed, -1)
            If _rowSel >= 0 AndAlso _rowSel < _rows.Fixed Then _rowSel = _row
            If _rowSel >= n OrElse _row < 0 Then _rowSel = _row
            If _col >= m Then _col = If(m > 0, m - 1, -1)
            If _colSel >= m OrElse _col < 0 Then _colSel = _col
            If _row < 0 AndAlso n > _rows.Fixed AndAlso m > 0 Then
                _row = _rows.Fixed : _rowSel = _row
            End If
            If _col < 0 AndAlso m > 0 AndAlso _row >= 0 Then
                _col = FirstCol() : _colSel = _col
            End If
        End Sub

        Friend Sub ShiftCursorForInsert(index As Integer)
            If _row >= index Then _row += 1
            If _rowSel >= index Then _rowSel += 1
            ClampCursor()
        End Sub

        Friend Sub ShiftCursorForRemove(index As Integer)
            If _row > index Then _row -= 1
            If _rowSel > index Then _rowSel -= 1
            ClampCursor()
        End Sub

        Private Function IsSelectedCell(r As Integer, c As Integer) As Boolean
            If _row < 0 OrElse _col < 0 Then Return False
            Dim r1 As Integer = Math.Min(_row, _rowSel), r2 As Integer = Math.Max(_row, _rowSel)
            If r < r1 OrElse r > r2 Then Return False
            If IsRowMode() Then Return True
            Dim c1 As Integer = Math.Min(_col, _colSel), c2 As Integer = Math.Max(_col, _colSel)
            If c < c1 OrElse c > c2 Then Return False
            ' The cursor cell itself shows its focus frame, not the highlight, unless a block is selected.
            Return Not (r1 = r2 AndAlso c1 = c2)
        End Function

        Private Function NextVisibleRow(r As Integer, dirn As Integer) As Integer
            Dim i As Integer = r + dirn
            Do While i >= _rows.Fixed AndAlso i < _rows.Count
                If RowHeightDisplay(_rows.ItemAt(i)) > 0 Then Return i
                i += dirn
            Loop
            Return r
        End Function

        Private Function NextVisibleCol(c As Integer, dirn As Integer) As Integer
            Dim i As Integer = c + dirn
            Do While i >= _cols.Fixed AndAlso i < _cols.Count
                If _cols.ItemAt(i).WidthDisplay > 0 Then Return i
                i += dirn
            Loop
            Return c
        End Function

        ''' <summary>The move Enter makes: down, or across (wrapping to the next row).</summary>
        Private Sub MoveByEnter()
            If _row < 0 OrElse _col < 0 Then Return
            Select Case KeyActionEnter
                Case KeyActionEnum.MoveDown
                    DoSelect(NextVisibleRow(_row, 1), _col, NextVisibleRow(_row, 1), _col, False)
                Case KeyActionEnum.MoveAcross
                    Dim c As Integer = NextVisibleCol(_col, 1)
                    If c <> _col Then
                        DoSelect(_row, c, _row, c, False)
                    Else
                        Dim r As Integer = NextVisibleRow(_row, 1)
                        If r <> _row Then
                            Dim fc As Integer = FirstCol()
                            DoSelect(r, fc, r, fc, False)
                        End If
                    End If
            End Select
        End Sub

        Private Sub MoveCursor(r As Integer, c As Integer, extend As Boolean)
            If extend AndAlso _selectionMode <> SelectionModeEnum.Cell AndAlso _selectionMode <> SelectionModeEnum.Row Then
                DoSelect(_row, _col, r, If(IsRowMode(), _col, c), False)
            Else
                DoSelect(r, c, r, c, False)
            End If
        End Sub
#End Region

#Region "Keys"
        Protected Overrides Function IsInputKey(keyData As Keys) As Boolean
            Select Case keyData And Keys.KeyCode
                Case Keys.Up, Keys.Down, Keys.Left, Keys.Right, Keys.PageUp, Keys.PageDown, Keys.Home, Keys.End, Keys.Enter, Keys.Escape, Keys.F2
                    Return True
            End Select
            Return MyBase.IsInputKey(keyData)
        End Function

        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            If e.Handled OrElse _editing Then Return
            EnsureLayout()
            If _rows.Count <= _rows.Fixed OrElse _cols.Count <= _cols.Fixed Then Return
            Dim r As Integer = If(_row < 0, FirstRow(), If(e.Shift, _rowSel, _row))
            Dim c As Integer = If(_col < 0, FirstCol(), If(e.Shift, _colSel, _col))
            Dim pageRows As Integer = Math.Max(1, (_dataRect.Height - _rowPos(_fixedRowsShown)) \ DefaultRowHeight() - 1)
            Select Case e.KeyCode
                Case Keys.Up : MoveCursor(NextVisibleRow(r, -1), c, e.Shift)
                Case Keys.Down : MoveCursor(NextVisibleRow(r, 1), c, e.Shift)
                Case Keys.Left : MoveCursor(r, NextVisibleCol(c, -1), e.Shift)
                Case Keys.Right : MoveCursor(r, NextVisibleCol(c, 1), e.Shift)
                Case Keys.PageUp : MoveCursor(Math.Max(_rows.Fixed, r - pageRows), c, e.Shift)
                Case Keys.PageDown : MoveCursor(Math.Min(_rows.Count - 1, r + pageRows), c, e.Shift)
                Case Keys.Home
                    If e.Control Then MoveCursor(_rows.Fixed, c, e.Shift) Else MoveCursor(r, FirstCol(), e.Shift)
                Case Keys.End
                    If e.Control Then MoveCursor(_rows.Count - 1, c, e.Shift) Else MoveCursor(r, _cols.Count - 1, e.Shift)
                Case Keys.Enter
                    If Not StartEditingCore(_row, _col, Nothing) Then MoveByEnter()
                Case Keys.F2
                    StartEditingCore(_row, _col, Nothing)
                Case Keys.Space
                    If IsBooleanCell(_row, _col) AndAlso CanEdit(_row, _col) Then ToggleBoolean(_row, _col) Else Return
                Case Else
                    Return
            End Select
            e.Handled = True
        End Sub

        Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
            MyBase.OnKeyPress(e)
            If e.Handled OrElse _editing Then Return
            If e.KeyChar < " "c OrElse e.KeyChar = " "c AndAlso IsBooleanCell(_row, _col) Then Return
            If StartEditingCore(_row, _col, e.KeyChar) Then e.Handled = True
        End Sub
#End Region

#Region "Mouse"
        Private _resizeCol As Integer = -1
        Private _resizeStartX As Integer, _resizeStartW As Integer
        Private _mouseSelecting As Boolean
        Private _cursorBeforeResize As Cursor

        ' Column whose right edge is under x in the fixed rows (for resizing); -1 when none.
        Private Function ResizeColAt(x As Integer, y As Integer) As Integer
            ' In this stub only column edges can be dragged: AllowResizing set to Rows or Both
            ' never resizes a row. In C1FlexGrid those settings also let the user drag row edges
            ' in the fixed columns.
            If AllowResizing <> AllowResizingEnum.Columns AndAlso AllowResizing <> AllowResizingEnum.Both Then Return -1
            If y < _dataRect.Top OrElse y >= _dataRect.Top + _rowPos(_rows.Fixed) Then Return -1
            For c As Integer = 0 To _cols.Count - 1
                If _cols.ItemAt(c).WidthDisplay = 0 OrElse Not _cols.ItemAt(c).AllowResizing Then Continue For
                Dim offX As Integer = If(c < _fixedColsShown, 0, _sx)
                Dim edge As Integer = _dataRect.Left + _colPos(c + 1) - offX
                If Math.Abs(x - edge) <= 3 Then Return c
            Next
            Return -1
        End Function

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            If Not Focused AndAlso CanFocus Then Focus()
            MyBase.OnMouseDown(e)
            If e.Button <> MouseButtons.Left Then Return
            EnsureLayout()
            Dim rc As Integer = ResizeColAt(e.X, e.Y)
            If rc >= 0 Then
                FinishEditing(False)
                _resizeCol = rc
                _resizeStartX = e.X
                _resizeStartW = _cols.ItemAt(rc).Width
                Return
            End If
            Dim r As Integer = HitRow(e.Y), c As Integer = HitCol(e.X)
            ' A click in a fixed row does nothing in this stub, so a column header click never
            ' sorts. C1FlexGrid sorts on a header click when AllowSorting permits it.
            If r < 0 OrElse c < 0 OrElse r < _rows.Fixed Then Return
            If c < _cols.Fixed Then c = FirstCol()
            If c < 0 Then Return
            If _editing AndAlso Not FinishEditing(False) Then Return
            Dim wasCursor As Boolean = (r = _row AndAlso c = _col)
            Dim extend As Boolean = (ModifierKeys And Keys.Shift) <> 0
            MoveCursor(r, c, extend)
            _mouseSelecting = True
            If wasCursor OrElse (r = _row AndAlso c = _col) Then
                If IsBooleanCell(r, c) AndAlso CanEdit(r, c) AndAlso _row = r AndAlso _col = c Then ToggleBoolean(r, c)
            End If
        End Sub

        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            If _resizeCol >= 0 Then
                _cols.ItemAt(_resizeCol).Width = Math.Max(1, _resizeStartW + e.X - _resizeStartX)
                Return
            End If
            If _mouseSelecting AndAlso e.Button = MouseButtons.Left Then
                If _selectionMode = SelectionModeEnum.CellRange OrElse _selectionMode = SelectionModeEnum.RowRange OrElse _selectionMode = SelectionModeEnum.Default OrElse _selectionMode = SelectionModeEnum.ListBox Then
                    Dim r As Integer = HitRow(e.Y), c As Integer = HitCol(e.X)
                    If r >= _rows.Fixed AndAlso c >= _cols.Fixed AndAlso (r <> _rowSel OrElse c <> _colSel) Then MoveCursor(r, c, True)
                End If
                Return
            End If
            If e.Button = MouseButtons.None AndAlso AllowResizing <> AllowResizingEnum.None Then
                EnsureLayout()
                If ResizeColAt(e.X, e.Y) >= 0 Then
                    If _cursorBeforeResize Is Nothing Then _cursorBeforeResize = Cursor : Cursor = Cursors.VSplit
                ElseIf _cursorBeforeResize IsNot Nothing Then
                    Cursor = _cursorBeforeResize : _cursorBeforeResize = Nothing
                End If
            End If
        End Sub

        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            _mouseSelecting = False
            If _resizeCol >= 0 Then
                Dim c As Integer = _resizeCol
                _resizeCol = -1
                OnAfterResizeColumn(New RowColEventArgs(-1, c))
            End If
        End Sub

        Protected Overrides Sub OnDoubleClick(e As EventArgs)
            MyBase.OnDoubleClick(e)
            If _editing OrElse _row < _rows.Fixed OrElse _col < 0 Then Return
            Dim p As Point = PointToClient(MousePosition)
            If HitRow(p.Y) <> _row OrElse HitCol(p.X) < 0 Then Return
            If Not IsBooleanCell(_row, _col) Then StartEditingCore(_row, _col, Nothing)
        End Sub

        Protected Overrides Sub OnGotFocus(e As EventArgs)
            MyBase.OnGotFocus(e)
            Invalidate()
        End Sub

        Protected Overrides Sub OnLostFocus(e As EventArgs)
            MyBase.OnLostFocus(e)
            Invalidate()
        End Sub
#End Region

#Region "Editing"
        Private _textEditor As TextBox
        Private _editor As Control
        Private _editing As Boolean
        Private _finishing As Boolean
        Private _editRow As Integer, _editCol As Integer
        Private ReadOnly _hooked As New HashSet(Of Control)

        ''' <summary>The control editing a cell now (Nothing when no cell is being edited).</summary>
        Public ReadOnly Property Editor As Control
            Get
                Return If(_editing, _editor, Nothing)
            End Get
        End Property

        Friend Function CanEdit(r As Integer, c As Integer) As Boolean
            EnsureData()
            If Not _allowEditing OrElse r < _rows.Fixed OrElse c < _cols.Fixed OrElse r >= _rows.Count OrElse c >= _cols.Count Then Return False
            Dim row As GridRow = _rows.ItemAt(r)
            Dim col As Column = _cols.ItemAt(c)
            If Not row._allowEditing OrElse Not col._allowEditing OrElse Not row._visible OrElse Not col._visible Then Return False
            If row._dataRow IsNot Nothing AndAlso col._dataColumn IsNot Nothing AndAlso (col._dataColumn.ReadOnly OrElse col._dataColumn.Expression <> "") Then Return False
            Return True
        End Function

        Private Function IsBooleanCell(r As Integer, c As Integer) As Boolean
            If r < _rows.Fixed OrElse c < _cols.Fixed OrElse r >= _rows.Count OrElse c >= _cols.Count Then Return False
            Dim own As CellStyle = CellOwnStyle(r, c)
            If own IsNot Nothing AndAlso own._hasDataType Then Return own._dataType Is GetType(Boolean)
            Dim rs As CellStyle = _rows.ItemAt(r)._style
            If rs IsNot Nothing AndAlso rs._hasDataType Then Return rs._dataType Is GetType(Boolean)
            Dim col As Column = _cols.ItemAt(c)
            If col._style IsNot Nothing AndAlso col._style._hasDataType Then Return col._style._dataType Is GetType(Boolean)
            Return col._dataType Is GetType(Boolean)
        End Function

        Private Shared Function ToBool(v As Object) As Boolean
            If v Is Nothing OrElse TypeOf v Is DBNull Then Return False
            If TypeOf v Is Boolean Then Return CBool(v)
            Dim s As String = v.ToString().Trim()
            If s = "√" OrElse s = "是" Then Return True
            Dim b As Boolean
            If Boolean.TryParse(s, b) Then Return b
            Dim d As Double
            If Double.TryParse(s, d) Then Return d <> 0
            Return False
        End Function

        Private Sub ToggleBoolean(r As Integer, c As Integer)
            Dim e As New RowColEventArgs(r, c)
            OnStartEdit(e)
            If e.Cancel Then Return
            SetCellValue(r, c, Not ToBool(GetCellValue(r, c)))
            OnAfterEdit(New RowColEventArgs(r, c))
        End Sub

        Friend Sub PrepareHostedEditor(ctl As Control)
            If ctl Is _textEditor Then Return
            If Not (_editing AndAlso ctl Is _editor) Then ctl.Visible = False
            HookEditor(ctl)
        End Sub

        Friend Sub EditorReplaced(col As Column, oldEditor As Control)
            If _editing AndAlso oldEditor IsNot Nothing AndAlso oldEditor Is _editor Then FinishEditing(False)
        End Sub

        ' Key and focus events of an editor and of every control inside it (a drop-down box keeps its text box inside).
        Private Sub HookEditor(ctl As Control)
            If _hooked.Contains(ctl) Then Return
            _hooked.Add(ctl)
            AddHandler ctl.PreviewKeyDown, AddressOf EditorPreviewKeyDown
            AddHandler ctl.KeyDown, AddressOf EditorKeyDown
            AddHandler ctl.KeyPress, AddressOf EditorKeyPress
            AddHandler ctl.ControlAdded, AddressOf EditorControlAdded
            For Each child As Control In ctl.Controls
                HookEditor(child)
            Next
            If _hooked.Count = 1 OrElse ctl.Parent Is Nothing OrElse Not _hooked.Contains(ctl.Parent) Then
                AddHandler ctl.Leave, AddressOf EditorLeave
            End If
        End Sub

        Private Sub EditorControlAdded(sender As Object, e As ControlEventArgs)
            HookEditor(e.Control)
        End Sub

        Private Shared Function ValueProperty(ctl As Control) As Reflection.PropertyInfo
            If TypeOf ctl Is ComboBox OrElse TypeOf ctl Is TextBoxBase Then Return Nothing
            For Each p As Reflection.PropertyInfo In ctl.GetType().GetProperties()
                If p.Name = "Value" AndAlso p.GetIndexParameters().Length = 0 AndAlso p.CanRead AndAlso p.CanWrite Then Return p
            Next
            Return Nothing
        End Function

        Private Shared Function InnerTextBox(ctl As Control) As TextBoxBase
            If TypeOf ctl Is TextBoxBase Then Return DirectCast(ctl, TextBoxBase)
            For Each child As Control In ctl.Controls
                Dim t As TextBoxBase = InnerTextBox(child)
                If t IsNot Nothing Then Return t
            Next
            Return Nothing
        End Function

        Private Function EditText(r As Integer, c As Integer) As String
            Dim v As Object = GetCellValue(r, c)
            If v Is Nothing OrElse TypeOf v Is DBNull Then Return ""
            If TypeOf v Is DateTime Then
                Dim d As DateTime = DirectCast(v, DateTime)
                Return If(d.TimeOfDay = TimeSpan.Zero, d.ToShortDateString(), d.ToString())
            End If
            If IsNumericType(v.GetType()) Then Return v.ToString()
            Return GetDataDisplay(r, c)
        End Function

        Private Function StartEditingCore(r As Integer, c As Integer, firstChar As Char?) As Boolean
            If _editing Then
                If r = _editRow AndAlso c = _editCol Then Return True
                If Not FinishEditing(False) Then Return False
            End If
            If r < 0 OrElse c < 0 OrElse Not CanEdit(r, c) OrElse IsBooleanCell(r, c) Then Return False
            Dim e As New RowColEventArgs(r, c)
            OnStartEdit(e)
            If e.Cancel Then Return False
            EnsureVisible(r, c, True)
            EnsureLayout()
            Dim rect As Rectangle = GetCellRect(r, c)
            Dim visibleArea As Rectangle = _dataRect
            visibleArea.Intersect(rect)
            If visibleArea.Width <= 0 OrElse visibleArea.Height <= 0 Then Return False
            Dim ed As Control = _cols.ItemAt(c).Editor
            Dim st As CellStyle = GetCellStyleDisplay(r, c)
            If ed Is Nothing Then
                ed = _textEditor
                _textEditor.Font = If(st.Font, Font)
                _textEditor.BackColor = If(st.BackColor.A = 255, st.BackColor, SystemColors.Window)
                _textEditor.ForeColor = st.ForeColor
                Select Case st.TextAlign
                    Case TextAlignEnum.RightTop, TextAlignEnum.RightCenter, TextAlignEnum.RightBottom
                        _textEditor.TextAlign = HorizontalAlignment.Right
                    Case TextAlignEnum.CenterTop, TextAlignEnum.CenterCenter, TextAlignEnum.CenterBottom
                        _textEditor.TextAlign = HorizontalAlignment.Center
                    Case Else
                        _textEditor.TextAlign = HorizontalAlignment.Left
                End Select
                _textEditor.Text = EditText(r, c)
                Dim h As Integer = _textEditor.PreferredHeight
                rect = New Rectangle(rect.X + 2, rect.Y + Math.Max(0, (rect.Height - h) \ 2), Math.Max(4, rect.Width - 4), Math.Min(h, rect.Height))
            Else
                HookEditor(ed)
                If ed.Parent IsNot Me Then
                    If ed.Parent IsNot Nothing Then ed.Parent.Controls.Remove(ed)
                    Controls.Add(ed)
                End If
                Dim vp As Reflection.PropertyInfo = ValueProperty(ed)
                Dim v As Object = GetCellValue(r, c)
                Dim done As Boolean = False
                If vp IsNot Nothing Then
                    Try
                        vp.SetValue(ed, If(v Is Nothing, DBNull.Value, v), Nothing)
                        done = True
                    Catch ex As Exception
                    End Try
                End If
                If Not done Then
                    Try
                        ed.Text = GetDataDisplay(r, c)
                    Catch ex As Exception
                    End Try
                End If
                rect = New Rectangle(rect.X, rect.Y, Math.Max(4, rect.Width - 1), Math.Max(4, rect.Height - 1))
            End If
            _editor = ed
            _editRow = r
            _editCol = c
            _editing = True
            ed.Bounds = rect
            ed.Visible = True
            ed.BringToFront()
            ed.Focus()
            Dim tb As TextBoxBase = InnerTextBox(ed)
            If firstChar.HasValue Then
                If tb IsNot Nothing Then
                    tb.Text = firstChar.Value.ToString()
                    tb.SelectionStart = tb.TextLength
                Else
                    ed.Text = firstChar.Value.ToString()
                End If
            ElseIf tb IsNot Nothing Then
                tb.SelectAll()
            End If
            Return True
        End Function

        Private Function ReadEditor(ed As Control) As Object
            If ed Is _textEditor Then Return _textEditor.Text
            Dim vp As Reflection.PropertyInfo = ValueProperty(ed)
            If vp IsNot Nothing Then
                Dim v As Object = Nothing
                Try
                    v = vp.GetValue(ed, Nothing)
                Catch ex As Exception
                End Try
                If v IsNot Nothing AndAlso Not TypeOf v Is DBNull Then Return v
                Return If(ed.Text = "", Nothing, ed.Text)
            End If
            Return ed.Text
        End Function

        ''' <summary>Ends the cell edit in progress: writes the editor's value to the cell (unless cancel), hides the editor. False when the value was refused.</summary>
        Public Function FinishEditing(cancel As Boolean) As Boolean
            If Not _editing OrElse _finishing Then Return True
            _finishing = True
            Try
                Dim ed As Control = _editor
                Dim r As Integer = _editRow, c As Integer = _editCol
                If Not cancel AndAlso r < _rows.Count AndAlso c < _cols.Count Then
                    Dim v As Object = ReadEditor(ed)
                    Dim old As Object = GetCellValue(r, c)
                    Dim same As Boolean = Object.Equals(old, v) OrElse
                        ((old Is Nothing OrElse TypeOf old Is DBNull) AndAlso (v Is Nothing OrElse v.Equals(""))) OrElse
                        (TypeOf v Is String AndAlso v.Equals(EditText(r, c)) AndAlso Not TypeOf old Is DBNull AndAlso old IsNot Nothing AndAlso Not TypeOf old Is String)
                    ' No ValidateEdit is raised before the value is written. The value is refused
                    ' only when SetCellValue throws, and the user then hears a beep. In C1FlexGrid
                    ' a ValidateEdit handler can cancel the commit and keep the editor open.
                    If Not same Then
                        Try
                            SetCellValue(r, c, v)
                        Catch ex As Exception
                            Beep()
                            Return False
                        End Try
                    End If
                End If
                Dim hadFocus As Boolean = ed.ContainsFocus
                _editing = False
                If hadFocus AndAlso CanFocus Then Focus()
                ed.Visible = False
                If Not cancel Then OnAfterEdit(New RowColEventArgs(r, c))
                OnLeaveEdit(New RowColEventArgs(r, c))
                Invalidate()
                Return True
            Finally
                _finishing = False
            End Try
        End Function

        Private Function EditorIsActive(sender As Object) As Boolean
            If Not _editing OrElse _editor Is Nothing Then Return False
            Dim ctl As Control = TryCast(sender, Control)
            Do While ctl IsNot Nothing
                If ctl Is _editor Then Return True
                ctl = ctl.Parent
            Loop
            Return False
        End Function

        Private Sub EditorPreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs)
            If Not EditorIsActive(sender) Then Return
            Select Case e.KeyCode
                Case Keys.Enter, Keys.Escape
                    e.IsInputKey = True
                Case Keys.Up, Keys.Down
                    If _editor Is _textEditor Then e.IsInputKey = True
            End Select
        End Sub

        Private Sub EditorKeyDown(sender As Object, e As KeyEventArgs)
            If Not EditorIsActive(sender) OrElse e.Handled Then Return
            Dim ke As New KeyEditEventArgs(_editRow, _editCol, e.KeyData)
            OnKeyDownEdit(ke)
            If ke.Handled Then e.Handled = True : Return
            Select Case e.KeyCode
                Case Keys.Enter
                    e.Handled = True
                    e.SuppressKeyPress = True
                    If FinishEditing(False) Then MoveByEnter()
                Case Keys.Escape
                    e.Handled = True
                    e.SuppressKeyPress = True
                    FinishEditing(True)
                Case Keys.Up, Keys.Down
                    If _editor Is _textEditor Then
                        e.Handled = True
                        Dim dirn As Integer = If(e.KeyCode = Keys.Up, -1, 1)
                        If FinishEditing(False) Then
                            Dim r As Integer = NextVisibleRow(_row, dirn)
                            DoSelect(r, _col, r, _col, False)
                        End If
                    End If
            End Select
        End Sub

        Private Sub EditorKeyPress(sender As Object, e As KeyPressEventArgs)
            If Not EditorIsActive(sender) OrElse e.Handled Then Return
            If e.KeyChar = ControlChars.Cr OrElse e.KeyChar = ChrW(27) Then e.Handled = True
        End Sub

        Private Sub EditorLeave(sender As Object, e As EventArgs)
            If Not _editing OrElse _finishing OrElse Not EditorIsActive(sender) Then Return
            If _editor.ContainsFocus Then Return
            FinishEditing(False)
        End Sub
#End Region

#Region "Drawing"
        Private Shared ReadOnly _formats As New Dictionary(Of Integer, StringFormat)

        Private Shared Function FormatFor(a As TextAlignEnum, wrap As Boolean) As StringFormat
            Dim key As Integer = CInt(a) * 2 + If(wrap, 1, 0)
            Dim sf As StringFormat = Nothing
            If _formats.TryGetValue(key, sf) Then Return sf
            sf = New StringFormat(StringFormat.GenericDefault)
            If Not wrap Then sf.FormatFlags = sf.FormatFlags Or StringFormatFlags.NoWrap
            sf.Trimming = StringTrimming.None
            Select Case a
                Case TextAlignEnum.LeftTop, TextAlignEnum.LeftCenter, TextAlignEnum.LeftBottom, TextAlignEnum.GeneralTop, TextAlignEnum.GeneralCenter, TextAlignEnum.GeneralBottom
                    sf.Alignment = StringAlignment.Near
                Case TextAlignEnum.CenterTop, TextAlignEnum.CenterCenter, TextAlignEnum.CenterBottom
                    sf.Alignment = StringAlignment.Center
                Case Else
                    sf.Alignment = StringAlignment.Far
            End Select
            Select Case a
                Case TextAlignEnum.LeftTop, TextAlignEnum.CenterTop, TextAlignEnum.RightTop, TextAlignEnum.GeneralTop
                    sf.LineAlignment = StringAlignment.Near
                Case TextAlignEnum.LeftBottom, TextAlignEnum.CenterBottom, TextAlignEnum.RightBottom, TextAlignEnum.GeneralBottom
                    sf.LineAlignment = StringAlignment.Far
                Case Else
                    sf.LineAlignment = StringAlignment.Center
            End Select
            _formats(key) = sf
            Return sf
        End Function

        Private Structure SpillText
            Public Text As String
            Public Rect As Rectangle
            Public Style As CellStyle
        End Structure

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            EnsureLayout()
            Dim g As Graphics = e.Graphics
            Dim n As Integer = _rows.Count, m As Integer = _cols.Count
            Dim fr As Integer = _fixedRowsShown, fc As Integer = _fixedColsShown
            Dim fixedH As Integer = _rowPos(fr), fixedW As Integer = _colPos(fc)
            Dim d As Rectangle = _dataRect
            ' Visible scrolling rows and columns.
            Dim sr1 As Integer = FindIndex(_rowPos, fixedH + _sy, fr, n - 1)
            Dim sr2 As Integer = FindIndex(_rowPos, _sy + d.Height - 1, fr, n - 1)
            If sr1 >= 0 AndAlso sr2 < 0 Then sr2 = n - 1
            Dim sc1 As Integer = FindIndex(_colPos, fixedW + _sx, fc, m - 1)
            Dim sc2 As Integer = FindIndex(_colPos, _sx + d.Width - 1, fc, m - 1)
            If sc1 >= 0 AndAlso sc2 < 0 Then sc2 = m - 1
            Dim spills As New List(Of SpillText)
            Dim state As Drawing2D.GraphicsState = g.Save()
            If fr > 0 AndAlso fc > 0 Then PaintBlock(g, 0, fr - 1, 0, fc - 1, New Rectangle(d.X, d.Y, Math.Min(fixedW, d.Width), Math.Min(fixedH, d.Height)), spills)
            If fr > 0 AndAlso sc1 >= 0 Then PaintBlock(g, 0, fr - 1, sc1, sc2, New Rectangle(d.X + fixedW, d.Y, d.Width - fixedW, Math.Min(fixedH, d.Height)), spills)
            If sr1 >= 0 AndAlso fc > 0 Then PaintBlock(g, sr1, sr2, 0, fc - 1, New Rectangle(d.X, d.Y + fixedH, Math.Min(fixedW, d.Width), d.Height - fixedH), spills)
            If sr1 >= 0 AndAlso sc1 >= 0 Then PaintBlock(g, sr1, sr2, sc1, sc2, New Rectangle(d.X + fixedW, d.Y + fixedH, d.Width - fixedW, d.Height - fixedH), spills)
            g.Restore(state)
            ' Focus frame around the cursor cell.
            If _focusRect <> FocusRectEnum.None AndAlso _row >= _rows.Fixed AndAlso _col >= 0 AndAlso _row < n AndAlso _col < m AndAlso Not _editing Then
                Dim rc As Rectangle = GetCellRect(_row, _col)
                Dim clip As Rectangle = d
                If _row >= fr Then clip = Rectangle.FromLTRB(clip.Left, d.Top + fixedH, clip.Right, clip.Bottom)
                If _col >= fc Then clip = Rectangle.FromLTRB(d.Left + fixedW, clip.Top, clip.Right, clip.Bottom)
                g.SetClip(clip)
                rc.Width -= 1 : rc.Height -= 1
                If _focusRect = FocusRectEnum.Light Then
                    ControlPaint.DrawFocusRectangle(g, rc)
                Else
                    Using p As New Pen(Color.Black, If(_focusRect = FocusRectEnum.Heavy OrElse _focusRect = FocusRectEnum.Solid, 2, 1))
                        g.DrawRectangle(p, rc)
                    End Using
                End If
                g.ResetClip()
            End If
            ' Outer border and the corner between the scroll bars.
            If _vbar.Visible AndAlso _hbar.Visible Then
                Using b As New SolidBrush(SystemColors.Control)
                    g.FillRectangle(b, New Rectangle(_vbar.Left, _hbar.Top, _vbar.Width, _hbar.Height))
                End Using
            End If
            If _borderStyle <> Util.BaseControls.BorderStyleEnum.None Then
                Using p As New Pen(SystemColors.ControlDark)
                    g.DrawRectangle(p, 0, 0, ClientSize.Width - 1, ClientSize.Height - 1)
                End Using
            End If
        End Sub

        ''' <summary>Draws one block (fixed/scrolling rows x fixed/scrolling columns); a merged range is drawn once.</summary>
        Private Sub PaintBlock(g As Graphics, r1 As Integer, r2 As Integer, c1 As Integer, c2 As Integer, clip As Rectangle, spills As List(Of SpillText))
            If clip.Width <= 0 OrElse clip.Height <= 0 OrElse r1 < 0 OrElse c1 < 0 Then Return
            g.SetClip(clip)
            Dim drawn As New HashSet(Of Long)
            Dim runs(c2 - c1) As CellRange
            Dim haveRun(c2 - c1) As Boolean
            Dim merging As Boolean = _allowMerging <> AllowMergingEnum.None OrElse _merged.Count > 0
            For r As Integer = r1 To r2
                If _rowPos(r + 1) = _rowPos(r) Then Continue For
                For c As Integer = c1 To c2
                    If _colPos(c + 1) = _colPos(c) Then Continue For
                    Dim mr As CellRange
                    If merging Then
                        If haveRun(c - c1) AndAlso runs(c - c1).Contains(r, c) Then
                            mr = runs(c - c1)
                        Else
                            mr = GetMergedRange(r, c)
                        End If
                        If Not mr.IsSingleCell Then
                            If mr.r1 <> mr.r2 AndAlso mr.c1 = mr.c2 Then runs(c - c1) = mr : haveRun(c - c1) = True
                            Dim key As Long = CLng(mr.TopRow) * 100000L + mr.LeftCol
                            If drawn.Contains(key) Then Continue For
                            drawn.Add(key)
                        End If
                    Else
                        mr = New CellRange(Me, r, c, r, c)
                    End If
                    DrawCell(g, mr, spills)
                Next
            Next
            For Each s As SpillText In spills
                DrawText(g, s.Text, s.Rect, s.Style)
            Next
            spills.Clear()
        End Sub

        Private Sub DrawCell(g As Graphics, mr As CellRange, spills As List(Of SpillText))
            Dim r As Integer = mr.TopRow, c As Integer = mr.LeftCol
            Dim rect As Rectangle = RangeRect(mr.TopRow, mr.LeftCol, mr.BottomRow, mr.RightCol)
            Dim st As CellStyle = GetCellStyleDisplay(r, c)
            Dim fixedCell As Boolean = IsFixedCell(r, c)
            Dim highlighted As Boolean = False
            If Not fixedCell AndAlso _highLight <> HighLightEnum.Never AndAlso (_highLight = HighLightEnum.Always OrElse ContainsFocus) Then
                highlighted = IsSelectedCell(r, c)
            End If
            Dim back As Color = If(highlighted, _styles.Highlight.BackColor, st.BackColor)
            Dim transparent As Boolean = Me.BackColor.A < 255
            If back.A > 0 AndAlso Not (transparent AndAlso Not highlighted AndAlso Not st._hasBackColor) Then
                Using b As New SolidBrush(back)
                    g.FillRectangle(b, rect)
                End Using
            End If
            If highlighted Then st.ForeColor = _styles.Highlight.ForeColor
            Dim img As Image = _rows.ItemAt(r).GetImage(_cols.ItemAt(c))
            If img IsNot Nothing Then
                Dim align As ImageAlignEnum = If(GetDataDisplay(r, c) = "", ImageAlignEnum.CenterCenter, ImageAlignEnum.LeftCenter)
                DrawImage(g, img, rect, If(st._hasImageAlign, st.ImageAlign, align))
            End If
            If Not fixedCell AndAlso st.DataType Is GetType(Boolean) Then
                Dim box As New Rectangle(rect.X + (rect.Width - 13) \ 2, rect.Y + (rect.Height - 13) \ 2, 13, 13)
                ControlPaint.DrawCheckBox(g, box, If(ToBool(GetCellValue(r, c)), ButtonState.Checked Or ButtonState.Flat, ButtonState.Flat))
            Else
                Dim text As String = GetDataDisplay(r, c)
                If text <> "" Then
                    If _allowMerging = AllowMergingEnum.Spill AndAlso Not fixedCell AndAlso mr.IsSingleCell Then
                        Dim wide As Rectangle = SpillRect(g, text, rect, r, c, st)
                        If wide.Width > rect.Width Then
                            spills.Add(New SpillText With {.Text = text, .Rect = wide, .Style = st})
                            text = ""
                        End If
                    End If
                    If text <> "" Then
                        If _cols.ItemAt(c)._digitWidth > 0 AndAlso Not fixedCell Then
                            DrawSlots(g, text, rect, st, _cols.ItemAt(c)._digitWidth)
                        Else
                            DrawText(g, text, rect, st)
                        End If
                    End If
                End If
            End If
            If Not transparent Then
                Using p As New Pen(If(st.Border._hasColor, st.Border.Color, SystemColors.ControlDark))
                    Dim dirn As BorderDirEnum = st.Border.Direction
                    If dirn = BorderDirEnum.Both OrElse dirn = BorderDirEnum.Vertical Then g.DrawLine(p, rect.Right - 1, rect.Top, rect.Right - 1, rect.Bottom - 1)
                    If dirn = BorderDirEnum.Both OrElse dirn = BorderDirEnum.Horizontal Then g.DrawLine(p, rect.Left, rect.Bottom - 1, rect.Right - 1, rect.Bottom - 1)
                End Using
            End If
        End Sub

        Private Sub DrawText(g As Graphics, text As String, rect As Rectangle, st As CellStyle)
            Dim box As New RectangleF(rect.X + 2, rect.Y + 1, rect.Width - 4, rect.Height - 2)
            If box.Width <= 0 OrElse box.Height <= 0 Then Return
            Dim wrap As Boolean = st._hasWordWrap AndAlso st.WordWrap OrElse text.Contains(ControlChars.Lf)
            Using b As New SolidBrush(st.ForeColor)
                g.DrawString(text, If(st.Font, Font), b, box, FormatFor(st.TextAlign, wrap))
            End Using
        End Sub

        ' One character a slot of w pixels, the last character in the slot at the cell's right edge.
        Private Sub DrawSlots(g As Graphics, text As String, rect As Rectangle, st As CellStyle, w As Integer)
            Dim sf As StringFormat = FormatFor(TextAlignEnum.CenterCenter, False)
            Using b As New SolidBrush(st.ForeColor)
                For i As Integer = 0 To text.Length - 1
                    Dim x As Integer = rect.Right - (text.Length - i) * w
                    If x < rect.Left Then Continue For
                    g.DrawString(text(i).ToString(), If(st.Font, Font), b, New RectangleF(x - 2, rect.Y, w + 4, rect.Height), sf)
                Next
            End Using
        End Sub

        ' A left-aligned text longer than its cell runs on over the empty cells to its right.
        Private Function SpillRect(g As Graphics, text As String, rect As Rectangle, r As Integer, c As Integer, st As CellStyle) As Rectangle
            Select Case st.TextAlign
                Case TextAlignEnum.LeftTop, TextAlignEnum.LeftCenter, TextAlignEnum.LeftBottom
                Case Else
                    Return rect
            End Select
            If text.Length * (If(st.Font, Font).Size * 0.7) < rect.Width - 4 Then Return rect
            Dim need As Single = g.MeasureString(text, If(st.Font, Font)).Width + 4
            Dim wide As Rectangle = rect
            Dim k As Integer = c + 1
            Do While wide.Width < need AndAlso k < _cols.Count AndAlso (k < _fixedColsShown) = (c < _fixedColsShown)
                If GetDataDisplay(r, k) <> "" Then Exit Do
                wide.Width += _colPos(k + 1) - _colPos(k)
                k += 1
            Loop
            Return wide
        End Function

        Private Shared Sub DrawImage(g As Graphics, img As Image, rect As Rectangle, align As ImageAlignEnum)
            Dim w As Integer = img.Width, h As Integer = img.Height
            If align = ImageAlignEnum.Stretch Then
                g.DrawImage(img, rect)
                Return
            End If
            If w > rect.Width - 2 OrElse h > rect.Height - 2 OrElse align = ImageAlignEnum.Scale Then
                Dim f As Double = Math.Min((rect.Width - 2) / CDbl(w), (rect.Height - 2) / CDbl(h))
                w = Math.Max(1, CInt(w * f)) : h = Math.Max(1, CInt(h * f))
            End If
            Dim x As Integer, y As Integer
            Select Case align
                Case ImageAlignEnum.LeftTop, ImageAlignEnum.LeftCenter, ImageAlignEnum.LeftBottom
                    x = rect.X + 1
                Case ImageAlignEnum.RightTop, ImageAlignEnum.RightCenter, ImageAlignEnum.RightBottom
                    x = rect.Right - w - 1
                Case Else
                    x = rect.X + (rect.Width - w) \ 2
            End Select
            Select Case align
                Case ImageAlignEnum.LeftTop, ImageAlignEnum.CenterTop, ImageAlignEnum.RightTop
                    y = rect.Y + 1
                Case ImageAlignEnum.LeftBottom, ImageAlignEnum.CenterBottom, ImageAlignEnum.RightBottom
                    y = rect.Bottom - h - 1
                Case Else
                    y = rect.Y + (rect.Height - h) \ 2
            End Select
            g.DrawImage(img, New Rectangle(x, y, w, h))
        End Sub
#End Region

        ''' <summary>Adds a data row to the bound source, at the end or before data row dataIndex.</summary>
        Friend Sub AddDataRow(dataIndex As Integer)
            If _view IsNot Nothing Then
                Dim drv As DataRowView = _view.AddNew()
                drv.EndEdit()
            ElseIf _table IsNot Nothing Then
                Dim dr As DataRow = _table.NewRow()
                If dataIndex < 0 OrElse dataIndex >= _rows.Count - _rows.Fixed Then
                    _table.Rows.Add(dr)
                Else
                    _table.Rows.InsertAt(dr, _table.Rows.IndexOf(_rows.ItemAt(dataIndex + _rows.Fixed)._dataRow))
                End If
            End If
            _dataDirty = True
        End Sub
    End Class
End Namespace
