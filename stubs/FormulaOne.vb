' Stand-in for the Formula One spreadsheet control (the ActiveX control wrapped as AxTTF160.AxF1Book, with its
' type library TTF160) in which the report window, Frm报表_主窗体, shows a report's sheet and which the cell
' format dialog, Frm报表_单元格格式, reads. Written from the program's calls, on plain WinForms: a drawn sheet of
' 200 rows and 26 columns (A-Z) with scroll bars, selection, in-cell editing and resizable rows and columns;
' each cell holds an entry, a constant or a formula after "=", evaluated with + - * / ( ), comparisons,
' cell references and ranges (A1, $A$1, A1:B3) and the functions ABS, AVERAGE, COUNT, IF, MAX, MIN, ROUND, SUM
' and TODAY; any other function is asked of the owner through the CustomFunction event (the report window's
' ACCT and GETSHEET); cell formats (borders in the dialog's line styles, number format, alignment, merged
' cells, wrapping, font); printing; and its own saved form, a text (SaveToText / LoadFromText).
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Globalization
Imports System.Text
Imports System.Windows.Forms

Namespace TTF160

    ''' <summary>The sides GetCellFormat / SetCellFormat read and set: the outer sides of the selection and its
    ''' inner lines (MiddleH between its rows, MiddleV between its columns).</summary>
    Public Enum F1BorderConstants
        F1BorderLeft = 0
        F1BorderRight = 1
        F1BorderTop = 2
        F1BorderBottom = 3
        F1BorderMiddleH = 4
        F1BorderMiddleV = 5
    End Enum

    ''' <summary>Horizontal alignment, in the order of the format dialog's list (常规, 靠左, 居中, 靠右); General
    ''' puts numbers and dates to the right and text to the left.</summary>
    Public Enum F1HAlign
        General = 0
        Left = 1
        Center = 2
        Right = 3
    End Enum

    ''' <summary>Vertical alignment, in the order of the format dialog's list (靠上, 居中, 靠下).</summary>
    Public Enum F1VAlign
        Top = 0
        Center = 1
        Bottom = 2
    End Enum

    ''' <summary>The format of a cell or of a selection. A border is a line style, 0 (none) to 12, the row numbers
    ''' of the format dialog's line list: 1 thin, 2 medium, 5 thick solid lines, the others dashed or dotted.</summary>
    Public Class F1CellFormat
        Private ReadOnly _borders(5) As Integer
        Private _numberFormat As String = "General"

        Public Property BorderStyle(ByVal side As F1BorderConstants) As Integer
            Get
                Return _borders(side)
            End Get
            Set(ByVal value As Integer)
                _borders(side) = value
            End Set
        End Property

        ''' <summary>The number format: "General" or a pattern such as "#,##0.00", "0.00%", "yyyy年m月d日"
        ''' (m is the month). The stand-in keeps one section; every index reads and sets it.</summary>
        Public Property NumberFormat(ByVal index As Integer) As String
            Get
                Return _numberFormat
            End Get
            Set(ByVal value As String)
                _numberFormat = If(String.IsNullOrEmpty(value), "General", value)
            End Set
        End Property

        Public Property MergeCells As Boolean
        Public Property WordWrap As Boolean
        Public Property AlignHorizontal As F1HAlign = F1HAlign.General
        Public Property AlignVertical As F1VAlign = F1VAlign.Center
        ''' <summary>The font; Nothing is the control's own font.</summary>
        Public Property Font As Font
        Public Property ForeColor As Color = Color.Black

        Friend Function Clone() As F1CellFormat
            Dim F As New F1CellFormat With {._numberFormat = _numberFormat, .MergeCells = MergeCells, .WordWrap = WordWrap,
                .AlignHorizontal = AlignHorizontal, .AlignVertical = AlignVertical, .Font = Font, .ForeColor = ForeColor}
            F.CopyBordersFrom(Me)
            Return F
        End Function

        Friend Sub CopyBordersFrom(ByVal other As F1CellFormat)
            Array.Copy(other._borders, _borders, 6)
        End Sub
    End Class

End Namespace

Namespace AxTTF160

    ''' <summary>A function the sheet does not know (ACCT, GETSHEET …): the owner sets Result and Handled; an
    ''' unhandled name gives #NAME?.</summary>
    Public Class F1CustomFunctionEventArgs
        Inherits EventArgs

        Public ReadOnly Property Name As String
        ''' <summary>The evaluated arguments; a range gives its cells' values one by one.</summary>
        Public ReadOnly Property Args As Object()
        Public Property Result As Object
        Public Property Handled As Boolean

        Friend Sub New(ByVal name As String, ByVal args As Object())
            Me.Name = name
            Me.Args = args
        End Sub
    End Class

    ''' <summary>The spreadsheet control. Rows and columns count from 1.</summary>
    Public Class AxF1Book
        Inherits Control

        ''' <summary>
        ''' The sheet here stops at 200 rows and 26 columns (A to Z). The Formula One control's
        ''' sheet is Excel-sized and far larger. Here, a reference past row 200 or column Z cannot
        ''' be parsed: CellValue("AA1") gives #REF!, and inside a formula it gives #NAME?.
        ''' </summary>
        Private Const MaxRow As Integer = 200
        Private Const MaxCol As Integer = 26
        Private Const HeaderW As Integer = 40
        Private Const HeaderH As Integer = 20
        Private Const DefaultColW As Integer = 72
        Private Const DefaultRowH As Integer = 20

        ''' <summary>One cell: its entry, its value (a formula's last result) and its own format.</summary>
        Private Class Cell
            Public Entry As String = ""
            Public Value As Object
            Public Format As TTF160.F1CellFormat
            Public Pass As Integer
            Public Busy As Boolean
            Public ReadOnly Property IsFormula As Boolean
                Get
                    Return Entry.StartsWith("=")
                End Get
            End Property
        End Class

        ''' <summary>A formula's error (#DIV/0!, #VALUE!, #NAME?, #REF!), shown in place of a value.</summary>
        Private Class ErrorValue
            Public ReadOnly Code As String
            Public Sub New(ByVal code As String)
                Me.Code = code
            End Sub
            Public Overrides Function ToString() As String
                Return Code
            End Function
        End Class

        Private Class FormulaException
            Inherits Exception
            Public ReadOnly Code As String
            Public Sub New(ByVal code As String)
                MyBase.New(code)
                Me.Code = code
            End Sub
        End Class

        ''' <summary>A range argument: its cells' values, row by row.</summary>
        Private Class RangeValue
            Public ReadOnly Values As New List(Of Object)
        End Class

        Private Structure Area
            Public R1, C1, R2, C2 As Integer
            Public Sub New(ByVal r1 As Integer, ByVal c1 As Integer, ByVal r2 As Integer, ByVal c2 As Integer)
                Me.R1 = Math.Min(r1, r2) : Me.R2 = Math.Max(r1, r2)
                Me.C1 = Math.Min(c1, c2) : Me.C2 = Math.Max(c1, c2)
            End Sub
            Public Function Contains(ByVal r As Integer, ByVal c As Integer) As Boolean
                Return r >= R1 AndAlso r <= R2 AndAlso c >= C1 AndAlso c <= C2
            End Function
            Public Function Intersects(ByVal a As Area) As Boolean
                Return a.R1 <= R2 AndAlso a.R2 >= R1 AndAlso a.C1 <= C2 AndAlso a.C2 >= C1
            End Function
        End Structure

        Private ReadOnly _cells As New Dictionary(Of Integer, Cell)
        Private ReadOnly _merges As New List(Of Area)
        Private ReadOnly _colW(MaxCol) As Integer
        Private ReadOnly _rowH(MaxRow) As Integer
        Private ReadOnly _xs(MaxCol + 1) As Integer
        Private ReadOnly _ys(MaxRow + 1) As Integer
        Private _topRow As Integer = 1
        Private _leftCol As Integer = 1
        Private _row As Integer = 1, _col As Integer = 1
        Private _endRow As Integer = 1, _endCol As Integer = 1
        Private _sel As New Area(1, 1, 1, 1)
        Private _pass As Integer
        Private _calculating As Boolean
        Private _resizeCol, _resizeRow As Integer
        Private _dragging As Boolean
        Private ReadOnly _vs As New VScrollBar
        Private ReadOnly _hs As New HScrollBar
        Private WithEvents _editor As New CellEditor

        ''' <summary>The in-cell editor: Enter, Tab and Escape are the sheet's keys, not the text box's.</summary>
        Private Class CellEditor
            Inherits TextBox
            Protected Overrides Function IsInputKey(ByVal keyData As Keys) As Boolean
                Select Case keyData And Keys.KeyCode
                    Case Keys.Enter, Keys.Tab, Keys.Escape
                        Return True
                End Select
                Return MyBase.IsInputKey(keyData)
            End Function
        End Class

        Public Event SelChange As EventHandler
        Public Event CustomFunction As EventHandler(Of F1CustomFunctionEventArgs)

        Public Sub New()
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or
                     ControlStyles.ResizeRedraw Or ControlStyles.Selectable, True)
            BackColor = Color.White
            TabStop = True
            For c As Integer = 1 To MaxCol : _colW(c) = DefaultColW : Next
            For r As Integer = 1 To MaxRow : _rowH(r) = DefaultRowH : Next
            Measure()
            _vs.Dock = DockStyle.Right : _vs.Minimum = 1 : _vs.LargeChange = 10 : _vs.Maximum = MaxRow + 9
            _hs.Dock = DockStyle.Bottom : _hs.Minimum = 1 : _hs.LargeChange = 3 : _hs.Maximum = MaxCol + 2
            AddHandler _vs.ValueChanged, Sub() ScrollTo(_vs.Value, _leftCol)
            AddHandler _hs.ValueChanged, Sub() ScrollTo(_topRow, _hs.Value)
            _editor.Visible = False
            _editor.BorderStyle = Windows.Forms.BorderStyle.None
            Controls.Add(_editor)
            Controls.Add(_vs)
            Controls.Add(_hs)
        End Sub

#Region "Selection"
        ''' <summary>The active cell's row; setting it selects that one cell.</summary>
        Public Property Row As Integer
            Get
                Return _row
            End Get
            Set(ByVal value As Integer)
                SetSelection(value, _col, value, _col)
            End Set
        End Property

        Public Property Col As Integer
            Get
                Return _col
            End Get
            Set(ByVal value As Integer)
                SetSelection(_row, value, _row, value)
            End Set
        End Property

        Public ReadOnly Property SelStartRow As Integer
            Get
                Return _sel.R1
            End Get
        End Property

        Public ReadOnly Property SelEndRow As Integer
            Get
                Return _sel.R2
            End Get
        End Property

        Public ReadOnly Property SelStartCol As Integer
            Get
                Return _sel.C1
            End Get
        End Property

        Public ReadOnly Property SelEndCol As Integer
            Get
                Return _sel.C2
            End Get
        End Property

        ''' <summary>Selects the block from (row1, col1), the active cell, to (row2, col2), widened to whole
        ''' merged ranges.</summary>
        Public Sub SetSelection(ByVal row1 As Integer, ByVal col1 As Integer, ByVal row2 As Integer, ByVal col2 As Integer)
            CommitEdit()
            _row = Clamp(row1, MaxRow) : _col = Clamp(col1, MaxCol)
            _endRow = Clamp(row2, MaxRow) : _endCol = Clamp(col2, MaxCol)
            Dim A As New Area(_row, _col, _endRow, _endCol)
            Dim Grown As Boolean = True
            While Grown
                Grown = False
                For Each M As Area In _merges
                    If M.Intersects(A) AndAlso Not (A.R1 <= M.R1 AndAlso A.R2 >= M.R2 AndAlso A.C1 <= M.C1 AndAlso A.C2 >= M.C2) Then
                        A = New Area(Math.Min(A.R1, M.R1), Math.Min(A.C1, M.C1), Math.Max(A.R2, M.R2), Math.Max(A.C2, M.C2))
                        Grown = True
                    End If
                Next
            End While
            _sel = A
            Dim Own As Area = MergeAt(_row, _col)
            _row = Own.R1 : _col = Own.C1
            ShowCell(_endRow, _endCol)
            Invalidate()
            RaiseEvent SelChange(Me, EventArgs.Empty)
        End Sub

        Private Shared Function Clamp(ByVal v As Integer, ByVal max As Integer) As Integer
            Return Math.Max(1, Math.Min(max, v))
        End Function

        ''' <summary>The merged range holding the cell, or the cell alone.</summary>
        Private Function MergeAt(ByVal r As Integer, ByVal c As Integer) As Area
            For Each M As Area In _merges
                If M.Contains(r, c) Then Return M
            Next
            Return New Area(r, c, r, c)
        End Function

        Private Function Merged(ByVal r As Integer, ByVal c As Integer) As Boolean
            Dim M As Area = MergeAt(r, c)
            Return M.R2 > M.R1 OrElse M.C2 > M.C1
        End Function

        Private Sub MoveBy(ByVal dr As Integer, ByVal dc As Integer, ByVal extend As Boolean)
            Dim R As Integer = If(extend, _endRow, _row), C As Integer = If(extend, _endCol, _col)
            Dim M As Area = MergeAt(R, C)
            If dr > 0 Then R = M.R2 + dr
            If dr < 0 Then R = M.R1 + dr
            If dc > 0 Then C = M.C2 + dc
            If dc < 0 Then C = M.C1 + dc
            If extend Then
                SetSelection(_row, _col, R, C)
            Else
                SetSelection(R, C, R, C)
            End If
        End Sub
#End Region

#Region "Cells and calculation"
        Private Shared Function Key(ByVal r As Integer, ByVal c As Integer) As Integer
            Return r * 1000 + c
        End Function

        Private Function GetCell(ByVal r As Integer, ByVal c As Integer, ByVal create As Boolean) As Cell
            Dim C1 As Cell = Nothing
            If Not _cells.TryGetValue(Key(r, c), C1) AndAlso create Then
                C1 = New Cell
                _cells.Add(Key(r, c), C1)
            End If
            Return C1
        End Function

        ''' <summary>What the cell holds as typed: a constant, or a formula starting with "=". Setting it
        ''' recalculates the sheet.</summary>
        Public Property CellEntry(ByVal r As Integer, ByVal c As Integer) As String
            Get
                Dim C1 As Cell = GetCell(r, c, False)
                Return If(C1 Is Nothing, "", C1.Entry)
            End Get
            Set(ByVal value As String)
                SetEntry(r, c, value)
                Recalc()
            End Set
        End Property

        Private Sub SetEntry(ByVal r As Integer, ByVal c As Integer, ByVal value As String)
            If r < 1 OrElse r > MaxRow OrElse c < 1 OrElse c > MaxCol Then Exit Sub
            Dim C1 As Cell = GetCell(r, c, True)
            C1.Entry = If(value, "")
            C1.Value = Nothing
            If C1.Entry <> "" AndAlso Not C1.IsFormula Then
                Dim D As Double
                If Double.TryParse(C1.Entry, NumberStyles.Float Or NumberStyles.AllowThousands, CultureInfo.InvariantCulture, D) Then
                    C1.Value = D
                Else
                    C1.Value = C1.Entry
                End If
            End If
        End Sub

        ''' <summary>The cell's value: a Double, String, Boolean or Date, an error (#VALUE! …), or Nothing when
        ''' empty.</summary>
        Public ReadOnly Property CellValue(ByVal r As Integer, ByVal c As Integer) As Object
            Get
                Return ValueAt(r, c)
            End Get
        End Property

        ''' <summary>The value of the cell named like "B3".</summary>
        Public ReadOnly Property CellValue(ByVal name As String) As Object
            Get
                Dim R, C As Integer
                If Not ParseRef(name.Trim.ToUpper.Replace("$", ""), R, C) Then Return New ErrorValue("#REF!")
                Return ValueAt(R, C)
            End Get
        End Property

        ''' <summary>Evaluates every formula again (ACCT and GETSHEET are asked again too).</summary>
        Public Sub Recalc()
            CommitEdit()
            If _calculating Then Exit Sub
            _pass += 1
            _calculating = True
            Try
                For Each C1 As KeyValuePair(Of Integer, Cell) In _cells.ToList
                    ValueAt(C1.Key \ 1000, C1.Key Mod 1000)
                Next
            Finally
                _calculating = False
            End Try
            Invalidate()
        End Sub

        ''' <summary>During a recalculation a formula is worked out the first time its value is asked for.</summary>
        Private Function ValueAt(ByVal r As Integer, ByVal c As Integer) As Object
            Dim C1 As Cell = GetCell(r, c, False)
            If C1 Is Nothing Then Return Nothing
            If C1.IsFormula AndAlso _calculating AndAlso C1.Pass <> _pass Then
                If C1.Busy Then Throw New FormulaException("#REF!")
                C1.Busy = True
                Try
                    Dim V As Object = New Formula(Me, C1.Entry.Substring(1)).Evaluate()
                    If TypeOf V Is RangeValue Then Throw New FormulaException("#VALUE!")
                    C1.Value = If(V, 0.0)
                Catch ex As FormulaException
                    C1.Value = New ErrorValue(ex.Code)
                Catch ex As Exception
                    C1.Value = New ErrorValue("#VALUE!")
                Finally
                    C1.Busy = False
                    C1.Pass = _pass
                End Try
            End If
            Return C1.Value
        End Function

        Private Function CallCustom(ByVal name As String, ByVal args As Object()) As Object
            Dim E As New F1CustomFunctionEventArgs(name, args)
            RaiseEvent CustomFunction(Me, E)
            If Not E.Handled Then Throw New FormulaException("#NAME?")
            Return Normalize(E.Result)
        End Function

        Private Shared Function Normalize(ByVal v As Object) As Object
            If v Is Nothing OrElse IsDBNull(v) Then Return Nothing
            If TypeOf v Is String OrElse TypeOf v Is Boolean OrElse TypeOf v Is Date OrElse TypeOf v Is ErrorValue Then Return v
            If IsNumeric(v) Then Return CDbl(v)
            Return v.ToString
        End Function

        ''' <summary>"B3" → row 3, column 2.</summary>
        Private Shared Function ParseRef(ByVal name As String, ByRef r As Integer, ByRef c As Integer) As Boolean
            Dim I As Integer = 0
            c = 0
            While I < name.Length AndAlso name(I) >= "A"c AndAlso name(I) <= "Z"c
                c = c * 26 + AscW(name(I)) - 64
                I += 1
            End While
            If I = 0 OrElse I = name.Length OrElse Not Integer.TryParse(name.Substring(I), NumberStyles.None, CultureInfo.InvariantCulture, r) Then Return False
            Return r >= 1 AndAlso r <= MaxRow AndAlso c >= 1 AndAlso c <= MaxCol
        End Function

        ''' <summary>A formula, evaluated while it is read (recursive descent). Inside an IF branch not taken it is
        ''' only read (_skip > 0).</summary>
        Private Class Formula
            Private ReadOnly _book As AxF1Book
            Private ReadOnly _s As String
            Private _p As Integer
            Private _skip As Integer

            Public Sub New(ByVal book As AxF1Book, ByVal s As String)
                _book = book
                _s = s
            End Sub

            Public Function Evaluate() As Object
                Dim V As Object = Comparison()
                Spaces()
                If _p < _s.Length Then Throw New FormulaException("#VALUE!")
                Return V
            End Function

            Private Sub Spaces()
                While _p < _s.Length AndAlso Char.IsWhiteSpace(_s(_p))
                    _p += 1
                End While
            End Sub

            Private Function Peek() As Char
                Spaces()
                Return If(_p < _s.Length, _s(_p), ChrW(0))
            End Function

            Private Sub Expect(ByVal ch As Char)
                If Peek() <> ch Then Throw New FormulaException("#VALUE!")
                _p += 1
            End Sub

            Private Function Comparison() As Object
                Dim Left As Object = Additive()
                Do
                    Spaces()
                    Dim Op As String = Nothing
                    For Each O As String In {"<=", ">=", "<>", "=", "<", ">"}
                        If String.CompareOrdinal(_s, _p, O, 0, O.Length) = 0 Then Op = O : Exit For
                    Next
                    If Op Is Nothing Then Return Left
                    _p += Op.Length
                    Dim Right As Object = Additive()
                    If _skip = 0 Then Left = Compare(Left, Right, Op)
                Loop
            End Function

            Private Function Additive() As Object
                Dim Left As Object = Term()
                Do
                    Dim Ch As Char = Peek()
                    If Ch <> "+"c AndAlso Ch <> "-"c Then Return Left
                    _p += 1
                    Dim Right As Object = Term()
                    If _skip = 0 Then Left = If(Ch = "+"c, Num(Left) + Num(Right), Num(Left) - Num(Right))
                Loop
            End Function

            Private Function Term() As Object
                Dim Left As Object = Unary()
                Do
                    Dim Ch As Char = Peek()
                    If Ch <> "*"c AndAlso Ch <> "/"c Then Return Left
                    _p += 1
                    Dim Right As Object = Unary()
                    If _skip = 0 Then
                        If Ch = "*"c Then
                            Left = Num(Left) * Num(Right)
                        Else
                            Dim D As Double = Num(Right)
                            If D = 0 Then Throw New FormulaException("#DIV/0!")
                            Left = Num(Left) / D
                        End If
                    End If
                Loop
            End Function

            Private Function Unary() As Object
                Select Case Peek()
                    Case "-"c
                        _p += 1
                        Dim V As Object = Unary()
                        Return If(_skip > 0, Nothing, CObj(-Num(V)))
                    Case "+"c
                        _p += 1
                        Return Unary()
                End Select
                Return Primary()
            End Function

            Private Function Primary() As Object
                Dim Ch As Char = Peek()
                If Ch = "("c Then
                    _p += 1
                    Dim V As Object = Comparison()
                    Expect(")"c)
                    Return V
                End If
                If Ch = """"c Then
                    Dim Sb As New StringBuilder
                    _p += 1
                    Do
                        If _p >= _s.Length Then Throw New FormulaException("#VALUE!")
                        If _s(_p) = """"c Then
                            If _p + 1 < _s.Length AndAlso _s(_p + 1) = """"c Then
                                Sb.Append(""""c) : _p += 2
                            Else
                                _p += 1 : Exit Do
                            End If
                        Else
                            Sb.Append(_s(_p)) : _p += 1
                        End If
                    Loop
                    Return Sb.ToString
                End If
                If Char.IsDigit(Ch) OrElse Ch = "."c Then
                    Dim Start As Integer = _p
                    While _p < _s.Length AndAlso (Char.IsDigit(_s(_p)) OrElse _s(_p) = "."c)
                        _p += 1
                    End While
                    Dim D As Double
                    If Not Double.TryParse(_s.Substring(Start, _p - Start), NumberStyles.Float, CultureInfo.InvariantCulture, D) Then Throw New FormulaException("#VALUE!")
                    Return D
                End If
                If Char.IsLetter(Ch) OrElse Ch = "$"c Then
                    Dim Start As Integer = _p
                    While _p < _s.Length AndAlso (Char.IsLetterOrDigit(_s(_p)) OrElse _s(_p) = "$"c OrElse _s(_p) = "_"c)
                        _p += 1
                    End While
                    Dim Word As String = _s.Substring(Start, _p - Start).ToUpper
                    If Peek() = "("c Then
                        _p += 1
                        Return CallFunction(Word)
                    End If
                    Dim R1, C1 As Integer
                    If ParseRef(Word.Replace("$", ""), R1, C1) Then
                        If Peek() = ":"c Then
                            _p += 1
                            Spaces()
                            Dim Start2 As Integer = _p
                            While _p < _s.Length AndAlso (Char.IsLetterOrDigit(_s(_p)) OrElse _s(_p) = "$"c)
                                _p += 1
                            End While
                            Dim R2, C2 As Integer
                            If Not ParseRef(_s.Substring(Start2, _p - Start2).ToUpper.Replace("$", ""), R2, C2) Then Throw New FormulaException("#REF!")
                            If _skip > 0 Then Return Nothing
                            Dim Range As New RangeValue
                            Dim A As New Area(R1, C1, R2, C2)
                            For R As Integer = A.R1 To A.R2
                                For C As Integer = A.C1 To A.C2
                                    Range.Values.Add(_book.ValueAt(R, C))
                                Next
                            Next
                            Return Range
                        End If
                        Return If(_skip > 0, Nothing, _book.ValueAt(R1, C1))
                    End If
                    If Word = "TRUE" Then Return True
                    If Word = "FALSE" Then Return False
                    Throw New FormulaException("#NAME?")
                End If
                Throw New FormulaException("#VALUE!")
            End Function

            Private Function CallFunction(ByVal name As String) As Object
                If name = "IF" Then
                    Dim Test As Object = Comparison()
                    Dim Yes As Boolean = _skip = 0 AndAlso Truth(Test)
                    Dim Result As Object = False
                    Expect(","c)
                    If Not Yes Then _skip += 1
                    Dim V1 As Object = Comparison()
                    If Not Yes Then _skip -= 1 Else Result = V1
                    If Peek() = ","c Then
                        _p += 1
                        If Yes Then _skip += 1
                        Dim V2 As Object = Comparison()
                        If Yes Then _skip -= 1 Else Result = V2
                    End If
                    Expect(")"c)
                    Return If(_skip > 0, Nothing, Result)
                End If
                Dim Args As New List(Of Object)
                If Peek() <> ")"c Then
                    Do
                        Args.Add(Comparison())
                        If Peek() <> ","c Then Exit Do
                        _p += 1
                    Loop
                End If
                Expect(")"c)
                If _skip > 0 Then Return Nothing
                Select Case name
                    Case "SUM"
                        Return Numbers(Args, True).Sum
                    Case "AVERAGE"
                        Dim L As List(Of Double) = Numbers(Args, True)
                        If L.Count = 0 Then Throw New FormulaException("#DIV/0!")
                        Return L.Average
                    Case "COUNT"
                        Return CDbl(Numbers(Args, False).Count)
                    Case "MAX"
                        Dim L As List(Of Double) = Numbers(Args, True)
                        Return If(L.Count = 0, 0.0, L.Max)
                    Case "MIN"
                        Dim L As List(Of Double) = Numbers(Args, True)
                        Return If(L.Count = 0, 0.0, L.Min)
                    Case "ABS"
                        If Args.Count <> 1 Then Throw New FormulaException("#VALUE!")
                        Return Math.Abs(Num(Args(0)))
                    Case "ROUND"
                        If Args.Count <> 2 Then Throw New FormulaException("#VALUE!")
                        Dim Digits As Integer = CInt(Math.Truncate(Num(Args(1))))
                        Dim Scale As Double = Math.Pow(10, Digits)
                        If Digits >= 0 AndAlso Digits <= 15 Then Return CDbl(Math.Round(CDec(Num(Args(0))), Digits, MidpointRounding.AwayFromZero))
                        Return Math.Round(Num(Args(0)) * Scale, MidpointRounding.AwayFromZero) / Scale
                    Case "TODAY"
                        Return Date.Today
                    Case Else
                        Dim Flat As New List(Of Object)
                        For Each A As Object In Args
                            If TypeOf A Is RangeValue Then Flat.AddRange(CType(A, RangeValue).Values) Else Flat.Add(A)
                        Next
                        Return _book.CallCustom(name, Flat.ToArray)
                End Select
            End Function

            ''' <summary>The numbers of the arguments: ranges give their numeric cells, other arguments are
            ''' converted (an empty cell counts as nothing). strict: a text argument that is no number is an
            ''' error; otherwise it is left out.</summary>
            Private Shared Function Numbers(ByVal args As List(Of Object), ByVal strict As Boolean) As List(Of Double)
                Dim L As New List(Of Double)
                For Each A As Object In args
                    If TypeOf A Is RangeValue Then
                        For Each V As Object In CType(A, RangeValue).Values
                            If TypeOf V Is ErrorValue AndAlso strict Then Throw New FormulaException(V.ToString)
                            If TypeOf V Is Double OrElse TypeOf V Is Date Then L.Add(Num(V))
                        Next
                    ElseIf A IsNot Nothing Then
                        If strict Then
                            L.Add(Num(A))
                        ElseIf TypeOf A Is Double OrElse TypeOf A Is Date Then
                            L.Add(Num(A))
                        End If
                    End If
                Next
                Return L
            End Function

            Private Shared Function Num(ByVal v As Object) As Double
                If v Is Nothing Then Return 0
                If TypeOf v Is Double Then Return CDbl(v)
                If TypeOf v Is Boolean Then Return If(CBool(v), 1, 0)
                If TypeOf v Is Date Then Return CDate(v).ToOADate
                If TypeOf v Is ErrorValue Then Throw New FormulaException(v.ToString)
                If TypeOf v Is String Then
                    Dim D As Double
                    If Double.TryParse(CStr(v), NumberStyles.Float Or NumberStyles.AllowThousands, CultureInfo.InvariantCulture, D) Then Return D
                End If
                Throw New FormulaException("#VALUE!")
            End Function

            Private Shared Function Truth(ByVal v As Object) As Boolean
                If TypeOf v Is Boolean Then Return CBool(v)
                Return Num(v) <> 0
            End Function

            Private Shared Function Compare(ByVal a As Object, ByVal b As Object, ByVal op As String) As Boolean
                If TypeOf a Is ErrorValue Then Throw New FormulaException(a.ToString)
                If TypeOf b Is ErrorValue Then Throw New FormulaException(b.ToString)
                Dim R As Integer
                If TypeOf a Is String OrElse TypeOf b Is String Then
                    R = String.Compare(If(a, "").ToString, If(b, "").ToString, StringComparison.CurrentCultureIgnoreCase)
                Else
                    R = Num(a).CompareTo(Num(b))
                End If
                Select Case op
                    Case "=" : Return R = 0
                    Case "<>" : Return R <> 0
                    Case "<" : Return R < 0
                    Case ">" : Return R > 0
                    Case "<=" : Return R <= 0
                    Case Else : Return R >= 0
                End Select
            End Function
        End Class

        ''' <summary>Shows a value in a number format; m in a format with y or d is the month.</summary>
        Private Shared Function FormatValue(ByVal v As Object, ByVal fmt As String) As String
            If v Is Nothing Then Return ""
            If TypeOf v Is Boolean Then Return If(CBool(v), "TRUE", "FALSE")
            Dim General As Boolean = fmt = "General"
            Dim DateFmt As String = Nothing
            If Not General AndAlso fmt.IndexOfAny("yd".ToCharArray) >= 0 Then
                DateFmt = fmt.Replace("m", "M")
                If DateFmt.Length = 1 Then DateFmt = "%" & DateFmt
            End If
            Try
                If TypeOf v Is Date Then
                    If DateFmt IsNot Nothing Then Return CDate(v).ToString(DateFmt)
                    If General Then Return CDate(v).ToString("yyyy-M-d")
                    Return CDate(v).ToOADate.ToString(fmt)
                End If
                If TypeOf v Is Double Then
                    If General Then Return CDbl(v).ToString("G15")
                    If DateFmt IsNot Nothing Then Return Date.FromOADate(CDbl(v)).ToString(DateFmt)
                    Return CDbl(v).ToString(fmt)
                End If
            Catch ex As Exception
            End Try
            Return v.ToString
        End Function
#End Region

#Region "Formats"
        Private Function FormatOf(ByVal r As Integer, ByVal c As Integer) As TTF160.F1CellFormat
            Dim C1 As Cell = GetCell(r, c, False)
            If C1 Is Nothing OrElse C1.Format Is Nothing Then Return New TTF160.F1CellFormat
            Return C1.Format
        End Function

        Private Function OwnFormat(ByVal r As Integer, ByVal c As Integer) As TTF160.F1CellFormat
            Dim C1 As Cell = GetCell(r, c, True)
            If C1.Format Is Nothing Then C1.Format = New TTF160.F1CellFormat
            Return C1.Format
        End Function

        ''' <summary>The format of the selection: its first cell's format, with the selection's outer sides and
        ''' (when it spans several rows or columns) its first inner lines.</summary>
        Public Function GetCellFormat() As TTF160.F1CellFormat
            CommitEdit()
            Dim F As TTF160.F1CellFormat = FormatOf(_sel.R1, _sel.C1).Clone
            If F.Font Is Nothing Then F.Font = Font
            F.BorderStyle(TTF160.F1BorderConstants.F1BorderTop) = FormatOf(_sel.R1, _sel.C1).BorderStyle(TTF160.F1BorderConstants.F1BorderTop)
            F.BorderStyle(TTF160.F1BorderConstants.F1BorderLeft) = FormatOf(_sel.R1, _sel.C1).BorderStyle(TTF160.F1BorderConstants.F1BorderLeft)
            F.BorderStyle(TTF160.F1BorderConstants.F1BorderBottom) = FormatOf(_sel.R2, _sel.C1).BorderStyle(TTF160.F1BorderConstants.F1BorderBottom)
            F.BorderStyle(TTF160.F1BorderConstants.F1BorderRight) = FormatOf(_sel.R1, _sel.C2).BorderStyle(TTF160.F1BorderConstants.F1BorderRight)
            F.BorderStyle(TTF160.F1BorderConstants.F1BorderMiddleH) = If(_sel.R2 > _sel.R1, FormatOf(_sel.R1, _sel.C1).BorderStyle(TTF160.F1BorderConstants.F1BorderBottom), 0)
            F.BorderStyle(TTF160.F1BorderConstants.F1BorderMiddleV) = If(_sel.C2 > _sel.C1, FormatOf(_sel.R1, _sel.C1).BorderStyle(TTF160.F1BorderConstants.F1BorderRight), 0)
            F.MergeCells = _merges.Exists(Function(M) M.Intersects(_sel))
            Return F
        End Function

        ''' <summary>Gives every selected cell the format; the borders go to the selection's outer sides and
        ''' inner lines; MergeCells merges the selection into one cell (or undoes merges in it).</summary>
        Public Sub SetCellFormat(ByVal format As TTF160.F1CellFormat)
            CommitEdit()
            For R As Integer = _sel.R1 To _sel.R2
                For C As Integer = _sel.C1 To _sel.C2
                    Dim Old As TTF160.F1CellFormat = FormatOf(R, C)
                    Dim F As TTF160.F1CellFormat = format.Clone
                    F.CopyBordersFrom(Old)
                    F.MergeCells = False
                    If F.Font IsNot Nothing AndAlso F.Font.Equals(Font) Then F.Font = Nothing
                    GetCell(R, C, True).Format = F
                Next
            Next
            For R As Integer = _sel.R1 To _sel.R2
                For C As Integer = _sel.C1 To _sel.C2
                    SetEdge(R, C, TTF160.F1BorderConstants.F1BorderTop, format.BorderStyle(If(R = _sel.R1, TTF160.F1BorderConstants.F1BorderTop, TTF160.F1BorderConstants.F1BorderMiddleH)))
                    SetEdge(R, C, TTF160.F1BorderConstants.F1BorderBottom, format.BorderStyle(If(R = _sel.R2, TTF160.F1BorderConstants.F1BorderBottom, TTF160.F1BorderConstants.F1BorderMiddleH)))
                    SetEdge(R, C, TTF160.F1BorderConstants.F1BorderLeft, format.BorderStyle(If(C = _sel.C1, TTF160.F1BorderConstants.F1BorderLeft, TTF160.F1BorderConstants.F1BorderMiddleV)))
                    SetEdge(R, C, TTF160.F1BorderConstants.F1BorderRight, format.BorderStyle(If(C = _sel.C2, TTF160.F1BorderConstants.F1BorderRight, TTF160.F1BorderConstants.F1BorderMiddleV)))
                Next
            Next
            _merges.RemoveAll(Function(M) M.Intersects(_sel))
            If format.MergeCells AndAlso (_sel.R2 > _sel.R1 OrElse _sel.C2 > _sel.C1) Then _merges.Add(_sel)
            Invalidate()
        End Sub

        ''' <summary>A line between two cells belongs to both: the neighbour's side is set with it.</summary>
        Private Sub SetEdge(ByVal r As Integer, ByVal c As Integer, ByVal side As TTF160.F1BorderConstants, ByVal style As Integer)
            OwnFormat(r, c).BorderStyle(side) = style
            Select Case side
                Case TTF160.F1BorderConstants.F1BorderTop
                    SetSide(r - 1, c, TTF160.F1BorderConstants.F1BorderBottom, style)
                Case TTF160.F1BorderConstants.F1BorderBottom
                    SetSide(r + 1, c, TTF160.F1BorderConstants.F1BorderTop, style)
                Case TTF160.F1BorderConstants.F1BorderLeft
                    SetSide(r, c - 1, TTF160.F1BorderConstants.F1BorderRight, style)
                Case TTF160.F1BorderConstants.F1BorderRight
                    SetSide(r, c + 1, TTF160.F1BorderConstants.F1BorderLeft, style)
            End Select
        End Sub

        Private Sub SetSide(ByVal r As Integer, ByVal c As Integer, ByVal side As TTF160.F1BorderConstants, ByVal style As Integer)
            If r < 1 OrElse r > MaxRow OrElse c < 1 OrElse c > MaxCol Then Exit Sub
            If style > 0 OrElse GetCell(r, c, False)?.Format IsNot Nothing Then OwnFormat(r, c).BorderStyle(side) = style
        End Sub

        ''' <summary>The pen of a line style, as the format dialog's preview draws it (style 6 is not offered).</summary>
        Private Shared Function PenOf(ByVal style As Integer) As Pen
            Dim Width As Single = 1
            Dim Dash As DashStyle = DashStyle.Solid
            Select Case style
                Case 2 : Width = 2
                Case 3 : Dash = DashStyle.Dash
                Case 4 : Width = 2 : Dash = DashStyle.Dot
                Case 5 : Width = 3
                Case 7 : Dash = DashStyle.Dot
                Case 8 : Width = 2 : Dash = DashStyle.Dash
                Case 9 : Dash = DashStyle.DashDot
                Case 10 : Width = 2 : Dash = DashStyle.DashDot
                Case 11 : Dash = DashStyle.DashDotDot
                Case 12 : Width = 2 : Dash = DashStyle.DashDotDot
            End Select
            Return New Pen(Color.Black, Width) With {.DashStyle = Dash}
        End Function
#End Region

#Region "Saved form"
        ' One line a record, fields separated by tabs (\t, \n and \\ escaped):
        '   F1BOOK 1                  first line
        '   W col width               a column's width (pixels), when not the default
        '   H row height
        '   C row col entry           a cell's entry
        '   F row col top bottom left right numberformat wrap halign valign fontname fontsize fontstyle argb
        '   M row1 col1 row2 col2     a merged range
        ''' <summary>The whole sheet as text.</summary>
        Public Function SaveToText() As String
            CommitEdit()
            Dim Sb As New StringBuilder("F1BOOK 1" & vbLf)
            Dim Inv As CultureInfo = CultureInfo.InvariantCulture
            For C As Integer = 1 To MaxCol
                If _colW(C) <> DefaultColW Then Sb.Append("W" & vbTab & C & vbTab & _colW(C) & vbLf)
            Next
            For R As Integer = 1 To MaxRow
                If _rowH(R) <> DefaultRowH Then Sb.Append("H" & vbTab & R & vbTab & _rowH(R) & vbLf)
            Next
            For Each P As KeyValuePair(Of Integer, Cell) In _cells.OrderBy(Function(X) X.Key)
                Dim R As Integer = P.Key \ 1000, C As Integer = P.Key Mod 1000
                If P.Value.Entry <> "" Then Sb.Append("C" & vbTab & R & vbTab & C & vbTab & Escape(P.Value.Entry) & vbLf)
                Dim F As TTF160.F1CellFormat = P.Value.Format
                If F IsNot Nothing Then
                    Sb.Append(String.Join(vbTab, New String() {"F", R.ToString, C.ToString,
                        F.BorderStyle(TTF160.F1BorderConstants.F1BorderTop).ToString, F.BorderStyle(TTF160.F1BorderConstants.F1BorderBottom).ToString,
                        F.BorderStyle(TTF160.F1BorderConstants.F1BorderLeft).ToString, F.BorderStyle(TTF160.F1BorderConstants.F1BorderRight).ToString,
                        Escape(F.NumberFormat(0)), If(F.WordWrap, "1", "0"), CInt(F.AlignHorizontal).ToString, CInt(F.AlignVertical).ToString,
                        If(F.Font Is Nothing, "", Escape(F.Font.Name)), If(F.Font Is Nothing, "", F.Font.SizeInPoints.ToString(Inv)),
                        If(F.Font Is Nothing, "", CInt(F.Font.Style).ToString), F.ForeColor.ToArgb.ToString}) & vbLf)
                End If
            Next
            For Each M As Area In _merges
                Sb.Append("M" & vbTab & M.R1 & vbTab & M.C1 & vbTab & M.R2 & vbTab & M.C2 & vbLf)
            Next
            Return Sb.ToString
        End Function

        ''' <summary>Replaces the sheet by one saved with SaveToText ("" gives an empty sheet); call Recalc
        ''' afterwards for the formulas' values.</summary>
        Public Sub LoadFromText(ByVal text As String)
            CancelEdit()
            _cells.Clear()
            _merges.Clear()
            For C As Integer = 1 To MaxCol : _colW(C) = DefaultColW : Next
            For R As Integer = 1 To MaxRow : _rowH(R) = DefaultRowH : Next
            Dim Inv As CultureInfo = CultureInfo.InvariantCulture
            For Each Line As String In If(text, "").Split(ChrW(10))
                Dim P() As String = Line.TrimEnd(ChrW(13)).Split(ChrW(9))
                Select Case P(0)
                    Case "W" : _colW(Clamp(CInt(P(1)), MaxCol)) = CInt(P(2))
                    Case "H" : _rowH(Clamp(CInt(P(1)), MaxRow)) = CInt(P(2))
                    Case "C" : SetEntry(CInt(P(1)), CInt(P(2)), Unescape(P(3)))
                    Case "F"
                        Dim F As New TTF160.F1CellFormat
                        F.BorderStyle(TTF160.F1BorderConstants.F1BorderTop) = CInt(P(3))
                        F.BorderStyle(TTF160.F1BorderConstants.F1BorderBottom) = CInt(P(4))
                        F.BorderStyle(TTF160.F1BorderConstants.F1BorderLeft) = CInt(P(5))
                        F.BorderStyle(TTF160.F1BorderConstants.F1BorderRight) = CInt(P(6))
                        F.NumberFormat(0) = Unescape(P(7))
                        F.WordWrap = P(8) = "1"
                        F.AlignHorizontal = CType(CInt(P(9)), TTF160.F1HAlign)
                        F.AlignVertical = CType(CInt(P(10)), TTF160.F1VAlign)
                        If P(11) <> "" Then F.Font = New Font(Unescape(P(11)), Single.Parse(P(12), Inv), CType(CInt(P(13)), FontStyle))
                        F.ForeColor = Color.FromArgb(CInt(P(14)))
                        GetCell(CInt(P(1)), CInt(P(2)), True).Format = F
                    Case "M" : _merges.Add(New Area(CInt(P(1)), CInt(P(2)), CInt(P(3)), CInt(P(4))))
                End Select
            Next
            Measure()
            _topRow = 1 : _leftCol = 1 : _vs.Value = 1 : _hs.Value = 1
            SetSelection(1, 1, 1, 1)
        End Sub

        Private Shared Function Escape(ByVal s As String) As String
            Return s.Replace("\", "\\").Replace(vbTab, "\t").Replace(vbCr, "").Replace(vbLf, "\n")
        End Function

        Private Shared Function Unescape(ByVal s As String) As String
            Dim Sb As New StringBuilder
            Dim I As Integer = 0
            While I < s.Length
                If s(I) = "\"c AndAlso I + 1 < s.Length Then
                    I += 1
                    Sb.Append(If(s(I) = "t"c, vbTab, If(s(I) = "n"c, vbLf, s(I).ToString)))
                Else
                    Sb.Append(s(I))
                End If
                I += 1
            End While
            Return Sb.ToString
        End Function
#End Region

#Region "Drawing"
        ''' <summary>Sums of the widths and heights before each column and row.</summary>
        Private Sub Measure()
            _xs(1) = 0
            For C As Integer = 1 To MaxCol : _xs(C + 1) = _xs(C) + _colW(C) : Next
            _ys(1) = 0
            For R As Integer = 1 To MaxRow : _ys(R + 1) = _ys(R) + _rowH(R) : Next
        End Sub

        Private ReadOnly Property CellArea As Rectangle
            Get
                Return New Rectangle(HeaderW, HeaderH, Math.Max(0, ClientSize.Width - HeaderW - _vs.Width), Math.Max(0, ClientSize.Height - HeaderH - _hs.Height))
            End Get
        End Property

        ''' <summary>Where a block of cells is on the screen.</summary>
        Private Function ScreenRect(ByVal a As Area) As Rectangle
            Return New Rectangle(HeaderW + _xs(a.C1) - _xs(_leftCol), HeaderH + _ys(a.R1) - _ys(_topRow), _xs(a.C2 + 1) - _xs(a.C1), _ys(a.R2 + 1) - _ys(a.R1))
        End Function

        Private Function LastVisibleRow() As Integer
            Dim R As Integer = _topRow
            While R < MaxRow AndAlso _ys(R + 1) - _ys(_topRow) < CellArea.Height
                R += 1
            End While
            Return R
        End Function

        Private Function LastVisibleCol() As Integer
            Dim C As Integer = _leftCol
            While C < MaxCol AndAlso _xs(C + 1) - _xs(_leftCol) < CellArea.Width
                C += 1
            End While
            Return C
        End Function

        Private Sub ScrollTo(ByVal topRow As Integer, ByVal leftCol As Integer)
            topRow = Clamp(topRow, MaxRow) : leftCol = Clamp(leftCol, MaxCol)
            If topRow = _topRow AndAlso leftCol = _leftCol Then Exit Sub
            CommitEdit()
            _topRow = topRow : _leftCol = leftCol
            If _vs.Value <> topRow Then _vs.Value = topRow
            If _hs.Value <> leftCol Then _hs.Value = leftCol
            Invalidate()
        End Sub

        Private Sub ShowCell(ByVal r As Integer, ByVal c As Integer)
            Dim Top As Integer = _topRow, Left As Integer = _leftCol
            If r < Top Then Top = r
            While Top < r AndAlso _ys(r + 1) - _ys(Top) > CellArea.Height
                Top += 1
            End While
            If c < Left Then Left = c
            While Left < c AndAlso _xs(c + 1) - _xs(Left) > CellArea.Width
                Left += 1
            End While
            ScrollTo(Top, Left)
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Dim G As Graphics = e.Graphics
            Dim Cells As Rectangle = CellArea
            Dim State As GraphicsState = G.Save
            G.SetClip(Cells)
            DrawCells(G, _topRow, LastVisibleRow, _leftCol, LastVisibleCol, HeaderW, HeaderH, True)
            Dim Active As Rectangle = ScreenRect(MergeAt(_row, _col))
            G.DrawRectangle(New Pen(Color.Black, 2), Active.X + 1, Active.Y + 1, Active.Width - 2, Active.Height - 2)
            G.Restore(State)
            ' Headers: column letters, row numbers; the selected ones darker.
            Dim Sf As New StringFormat With {.Alignment = StringAlignment.Center, .LineAlignment = StringAlignment.Center}
            G.FillRectangle(SystemBrushes.Control, 0, 0, ClientSize.Width, HeaderH)
            G.FillRectangle(SystemBrushes.Control, 0, 0, HeaderW, ClientSize.Height)
            For C As Integer = _leftCol To LastVisibleCol()
                Dim X As Integer = HeaderW + _xs(C) - _xs(_leftCol)
                If C >= _sel.C1 AndAlso C <= _sel.C2 Then G.FillRectangle(SystemBrushes.ControlDark, X, 0, _colW(C), HeaderH)
                G.DrawRectangle(SystemPens.ControlDarkDark, X, 0, _colW(C), HeaderH - 1)
                G.DrawString(ChrW(64 + C), Font, Brushes.Black, New RectangleF(X, 0, _colW(C), HeaderH), Sf)
            Next
            For R As Integer = _topRow To LastVisibleRow()
                Dim Y As Integer = HeaderH + _ys(R) - _ys(_topRow)
                If R >= _sel.R1 AndAlso R <= _sel.R2 Then G.FillRectangle(SystemBrushes.ControlDark, 0, Y, HeaderW, _rowH(R))
                G.DrawRectangle(SystemPens.ControlDarkDark, 0, Y, HeaderW - 1, _rowH(R))
                G.DrawString(R.ToString, Font, Brushes.Black, New RectangleF(0, Y, HeaderW, _rowH(R)), Sf)
            Next
            G.FillRectangle(SystemBrushes.Control, 0, 0, HeaderW, HeaderH)
        End Sub

        ''' <summary>Draws rows r1..r2, columns c1..c2 with (x0, y0) the corner of (r1, c1): on the screen with
        ''' grid lines and the selection, on paper without.</summary>
        Private Sub DrawCells(ByVal g As Graphics, ByVal r1 As Integer, ByVal r2 As Integer, ByVal c1 As Integer, ByVal c2 As Integer, ByVal x0 As Integer, ByVal y0 As Integer, ByVal screen As Boolean)
            Dim View As New Area(r1, c1, r2, c2)
            Dim RectOf = Function(a As Area) New Rectangle(x0 + _xs(a.C1) - _xs(c1), y0 + _ys(a.R1) - _ys(r1), _xs(a.C2 + 1) - _xs(a.C1), _ys(a.R2 + 1) - _ys(a.R1))
            Dim Whole As Rectangle = RectOf(View)
            If screen Then
                Dim SelRect As Rectangle = RectOf(_sel)
                g.FillRectangle(New SolidBrush(Color.FromArgb(210, 228, 250)), SelRect)
                Dim Grid As New Pen(Color.FromArgb(218, 220, 221))
                For C As Integer = c1 To c2 + 1
                    g.DrawLine(Grid, x0 + _xs(C) - _xs(c1), Whole.Top, x0 + _xs(C) - _xs(c1), Whole.Bottom)
                Next
                For R As Integer = r1 To r2 + 1
                    g.DrawLine(Grid, Whole.Left, y0 + _ys(R) - _ys(r1), Whole.Right, y0 + _ys(R) - _ys(r1))
                Next
            End If
            ' Merged ranges: one cell, without the grid lines inside.
            For Each M As Area In _merges
                If Not M.Intersects(View) Then Continue For
                Dim Rect As Rectangle = RectOf(M)
                g.FillRectangle(If(screen AndAlso _sel.Intersects(M), New SolidBrush(Color.FromArgb(210, 228, 250)), Brushes.White), Rect.X + 1, Rect.Y + 1, Rect.Width - 1, Rect.Height - 1)
                DrawText(g, M.R1, M.C1, Rect, Rect)
            Next
            For R As Integer = r1 To r2
                For C As Integer = c1 To c2
                    Dim Cell As Cell = GetCell(R, C, False)
                    If Cell Is Nothing OrElse Cell.Value Is Nothing OrElse Merged(R, C) Then Continue For
                    Dim Rect As Rectangle = RectOf(New Area(R, C, R, C))
                    Dim Clip As Rectangle = Rect
                    Dim F As TTF160.F1CellFormat = FormatOf(R, C)
                    ' Text left-aligned and not wrapped runs on over empty cells to its right.
                    If TypeOf Cell.Value Is String AndAlso Not F.WordWrap AndAlso F.AlignHorizontal <= TTF160.F1HAlign.Left Then
                        Dim Last As Integer = C
                        While Last < c2 AndAlso CellEntry(R, Last + 1) = "" AndAlso Not Merged(R, Last + 1)
                            Last += 1
                        End While
                        Clip = RectOf(New Area(R, C, R, Last))
                    End If
                    DrawText(g, R, C, Clip, Clip)
                Next
            Next
            ' Borders; none inside a merged range.
            For R As Integer = r1 To r2
                For C As Integer = c1 To c2
                    Dim Cell As Cell = GetCell(R, C, False)
                    If Cell Is Nothing OrElse Cell.Format Is Nothing Then Continue For
                    Dim F As TTF160.F1CellFormat = Cell.Format
                    Dim Own As Area = MergeAt(R, C)
                    Dim Rect As Rectangle = RectOf(New Area(R, C, R, C))
                    If F.BorderStyle(TTF160.F1BorderConstants.F1BorderTop) > 0 AndAlso R = Own.R1 Then g.DrawLine(PenOf(F.BorderStyle(TTF160.F1BorderConstants.F1BorderTop)), Rect.Left, Rect.Top, Rect.Right, Rect.Top)
                    If F.BorderStyle(TTF160.F1BorderConstants.F1BorderBottom) > 0 AndAlso R = Own.R2 Then g.DrawLine(PenOf(F.BorderStyle(TTF160.F1BorderConstants.F1BorderBottom)), Rect.Left, Rect.Bottom, Rect.Right, Rect.Bottom)
                    If F.BorderStyle(TTF160.F1BorderConstants.F1BorderLeft) > 0 AndAlso C = Own.C1 Then g.DrawLine(PenOf(F.BorderStyle(TTF160.F1BorderConstants.F1BorderLeft)), Rect.Left, Rect.Top, Rect.Left, Rect.Bottom)
                    If F.BorderStyle(TTF160.F1BorderConstants.F1BorderRight) > 0 AndAlso C = Own.C2 Then g.DrawLine(PenOf(F.BorderStyle(TTF160.F1BorderConstants.F1BorderRight)), Rect.Right, Rect.Top, Rect.Right, Rect.Bottom)
                Next
            Next
        End Sub

        Private Sub DrawText(ByVal g As Graphics, ByVal r As Integer, ByVal c As Integer, ByVal rect As Rectangle, ByVal clip As Rectangle)
            Dim V As Object = GetCell(r, c, False)?.Value
            If V Is Nothing Then Exit Sub
            Dim F As TTF160.F1CellFormat = FormatOf(r, c)
            Dim Sf As New StringFormat
            Select Case F.AlignHorizontal
                Case TTF160.F1HAlign.Left : Sf.Alignment = StringAlignment.Near
                Case TTF160.F1HAlign.Center : Sf.Alignment = StringAlignment.Center
                Case TTF160.F1HAlign.Right : Sf.Alignment = StringAlignment.Far
                Case Else
                    Sf.Alignment = If(TypeOf V Is Double OrElse TypeOf V Is Date, StringAlignment.Far, If(TypeOf V Is String, StringAlignment.Near, StringAlignment.Center))
            End Select
            Sf.LineAlignment = If(F.AlignVertical = TTF160.F1VAlign.Top, StringAlignment.Near, If(F.AlignVertical = TTF160.F1VAlign.Bottom, StringAlignment.Far, StringAlignment.Center))
            If Not F.WordWrap Then Sf.FormatFlags = StringFormatFlags.NoWrap
            Dim State As GraphicsState = g.Save
            g.IntersectClip(clip)
            Using B As New SolidBrush(F.ForeColor)
                g.DrawString(FormatValue(V, F.NumberFormat(0)), If(F.Font, Font), B, New RectangleF(rect.X + 2, rect.Y + 1, rect.Width - 4, rect.Height - 2), Sf)
            End Using
            g.Restore(State)
        End Sub

        ''' <summary>Prints the used part of the sheet from row firstRow on, as many rows as fit in bounds
        ''' (narrowed to the page's width when wider); returns the row the next page starts at, 0 when done.</summary>
        Public Function PrintPage(ByVal g As Graphics, ByVal bounds As Rectangle, ByVal firstRow As Integer) As Integer
            CommitEdit()
            Dim LastRow As Integer = 0, LastCol As Integer = 0
            For Each P As KeyValuePair(Of Integer, Cell) In _cells
                If P.Value.Entry <> "" OrElse P.Value.Format IsNot Nothing Then
                    LastRow = Math.Max(LastRow, P.Key \ 1000) : LastCol = Math.Max(LastCol, P.Key Mod 1000)
                End If
            Next
            For Each M As Area In _merges
                LastRow = Math.Max(LastRow, M.R2) : LastCol = Math.Max(LastCol, M.C2)
            Next
            If LastRow = 0 OrElse firstRow > LastRow Then Return 0
            firstRow = Math.Max(firstRow, 1)
            Dim Scale As Single = Math.Min(1.0F, CSng(bounds.Width / (_xs(LastCol + 1) - _xs(1))))
            Dim Rows As Integer = firstRow
            While Rows < LastRow AndAlso (_ys(Rows + 2) - _ys(firstRow)) * Scale <= bounds.Height
                Rows += 1
            End While
            Dim State As GraphicsState = g.Save
            g.TranslateTransform(bounds.X, bounds.Y)
            g.ScaleTransform(Scale, Scale)
            DrawCells(g, firstRow, Rows, 1, LastCol, 0, 0, False)
            g.Restore(State)
            Return If(Rows < LastRow, Rows + 1, 0)
        End Function
#End Region

#Region "Mouse and keys"
        ''' <summary>The cell under a point of the cell area (clamped to the sheet).</summary>
        Private Sub CellAt(ByVal x As Integer, ByVal y As Integer, ByRef r As Integer, ByRef c As Integer)
            r = _topRow
            While r < MaxRow AndAlso HeaderH + _ys(r + 1) - _ys(_topRow) <= y
                r += 1
            End While
            If y < HeaderH Then r = Math.Max(1, _topRow - 1)
            c = _leftCol
            While c < MaxCol AndAlso HeaderW + _xs(c + 1) - _xs(_leftCol) <= x
                c += 1
            End While
            If x < HeaderW Then c = Math.Max(1, _leftCol - 1)
        End Sub

        ''' <summary>The column whose right edge, or the row whose bottom edge, is within 3 pixels in the headers.</summary>
        Private Function EdgeAt(ByVal x As Integer, ByVal y As Integer, ByRef col As Integer, ByRef row As Integer) As Boolean
            col = 0 : row = 0
            If y < HeaderH AndAlso x > HeaderW Then
                For C As Integer = _leftCol To LastVisibleCol()
                    If Math.Abs(HeaderW + _xs(C + 1) - _xs(_leftCol) - x) <= 3 Then col = C
                Next
            ElseIf x < HeaderW AndAlso y > HeaderH Then
                For R As Integer = _topRow To LastVisibleRow()
                    If Math.Abs(HeaderH + _ys(R + 1) - _ys(_topRow) - y) <= 3 Then row = R
                Next
            End If
            Return col > 0 OrElse row > 0
        End Function

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            CommitEdit()
            Focus()
            If e.Button <> MouseButtons.Left Then Exit Sub
            If EdgeAt(e.X, e.Y, _resizeCol, _resizeRow) Then Exit Sub
            If e.X < HeaderW OrElse e.Y < HeaderH Then Exit Sub
            Dim R, C As Integer
            CellAt(e.X, e.Y, R, C)
            If (ModifierKeys And Keys.Shift) = Keys.Shift Then
                SetSelection(_row, _col, R, C)
            Else
                SetSelection(R, C, R, C)
            End If
            _dragging = True
        End Sub

        Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            If _resizeCol > 0 Then
                _colW(_resizeCol) = Math.Max(8, e.X - (HeaderW + _xs(_resizeCol) - _xs(_leftCol)))
                Measure() : Invalidate()
            ElseIf _resizeRow > 0 Then
                _rowH(_resizeRow) = Math.Max(8, e.Y - (HeaderH + _ys(_resizeRow) - _ys(_topRow)))
                Measure() : Invalidate()
            ElseIf _dragging AndAlso e.Button = MouseButtons.Left Then
                Dim R, C As Integer
                CellAt(e.X, e.Y, R, C)
                If R <> _endRow OrElse C <> _endCol Then SetSelection(_row, _col, R, C)
            Else
                Dim EC, ER As Integer
                Cursor = If(EdgeAt(e.X, e.Y, EC, ER), If(EC > 0, Cursors.VSplit, Cursors.HSplit), Cursors.Default)
            End If
        End Sub

        Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            _resizeCol = 0 : _resizeRow = 0 : _dragging = False
        End Sub

        Protected Overrides Sub OnMouseDoubleClick(ByVal e As MouseEventArgs)
            MyBase.OnMouseDoubleClick(e)
            If e.X > HeaderW AndAlso e.Y > HeaderH Then BeginEdit(CellEntry(_row, _col))
        End Sub

        Protected Overrides Sub OnMouseWheel(ByVal e As MouseEventArgs)
            MyBase.OnMouseWheel(e)
            ScrollTo(_topRow - Math.Sign(e.Delta) * 3, _leftCol)
        End Sub

        Protected Overrides Function IsInputKey(ByVal keyData As Keys) As Boolean
            Select Case keyData And Keys.KeyCode
                Case Keys.Up, Keys.Down, Keys.Left, Keys.Right, Keys.Enter, Keys.Tab
                    Return True
            End Select
            Return MyBase.IsInputKey(keyData)
        End Function

        Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            Select Case e.KeyCode
                Case Keys.Up : MoveBy(-1, 0, e.Shift)
                Case Keys.Down, Keys.Enter : MoveBy(1, 0, e.Shift AndAlso e.KeyCode = Keys.Down)
                Case Keys.Left : MoveBy(0, -1, e.Shift)
                Case Keys.Right, Keys.Tab : MoveBy(0, 1, e.Shift AndAlso e.KeyCode = Keys.Right)
                Case Keys.PageDown : MoveBy(LastVisibleRow() - _topRow, 0, e.Shift)
                Case Keys.PageUp : MoveBy(-(LastVisibleRow() - _topRow), 0, e.Shift)
                Case Keys.F2 : BeginEdit(CellEntry(_row, _col))
                Case Keys.Delete
                    For R As Integer = _sel.R1 To _sel.R2
                        For C As Integer = _sel.C1 To _sel.C2
                            SetEntry(R, C, "")
                        Next
                    Next
                    Recalc()
                Case Else : Exit Sub
            End Select
            e.Handled = True
        End Sub

        Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
            MyBase.OnKeyPress(e)
            If Not Char.IsControl(e.KeyChar) Then
                BeginEdit(e.KeyChar.ToString)
                e.Handled = True
            End If
        End Sub

        Private Sub BeginEdit(ByVal text As String)
            Dim Rect As Rectangle = Rectangle.Intersect(ScreenRect(MergeAt(_row, _col)), CellArea)
            If Rect.Width <= 4 OrElse Rect.Height <= 4 Then Exit Sub
            _editor.Font = If(FormatOf(_row, _col).Font, Font)
            _editor.SetBounds(Rect.X + 2, Rect.Y + 2, Rect.Width - 3, Rect.Height - 3)
            _editor.Text = text
            _editor.Tag = New Point(_col, _row)
            _editor.Visible = True
            _editor.Focus()
            _editor.SelectionStart = _editor.Text.Length
        End Sub

        ''' <summary>Ends an edit in progress, keeping what was typed; the sheet takes the focus back unless
        ''' the editor is losing it to another control.</summary>
        Private Sub CommitEdit(Optional ByVal refocus As Boolean = True)
            If Not _editor.Visible Then Exit Sub
            Dim At As Point = CType(_editor.Tag, Point)
            _editor.Visible = False
            CellEntry(At.Y, At.X) = _editor.Text
            If refocus Then Focus()
        End Sub

        Private Sub CancelEdit()
            If _editor.Visible Then _editor.Visible = False : Focus()
        End Sub

        Private Sub _editor_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles _editor.KeyDown
            Select Case e.KeyCode
                Case Keys.Enter : CommitEdit() : MoveBy(1, 0, False)
                Case Keys.Tab : CommitEdit() : MoveBy(0, 1, False)
                Case Keys.Escape : CancelEdit()
                Case Else : Exit Sub
            End Select
            e.Handled = True
            e.SuppressKeyPress = True
        End Sub

        Private Sub _editor_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles _editor.Leave
            CommitEdit(False)
        End Sub
#End Region

    End Class

End Namespace
